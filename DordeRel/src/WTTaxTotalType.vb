' Models a withholding tax total, written as WithholdingTaxTotal in the jallanor namespace when
' serialized as a root. It has the same shape as TaxTotalType1: one OASIS tax amount, followed by
' repeated TaxSubtotal items of a withholding subtotal type.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Data.SqlTypes

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("WithholdingTaxTotal", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class WTTaxTotalType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public TaxAmount As TaxAmountType

    ''' <summary>
    ''' No wrapper element: each item becomes its own TaxSubtotal in the jallanor namespace, and
    ''' Nothing or an empty array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxSubtotal")>  _
    Public TaxSubtotal() As WTTaxTotalTypeTaxSubtotal

End Class
