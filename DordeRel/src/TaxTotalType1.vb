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
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxTotalType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxTotal", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
Partial Public Class TaxTotalType1

    ''' <summary>
    ''' The overall amount precedes the subtotals in the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public TaxAmount As TaxAmountType

    ''' <summary>
    ''' Each array item is written as its own TaxSubtotal element with no wrapper, in the jallanor
    ''' namespace; a null or empty array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxSubtotal")>  _
    Public TaxSubtotal() As TaxTotalTypeTaxSubtotal

End Class
