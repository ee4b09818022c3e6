' Pairs a company tax ID with its tax scheme, and every party type here refers to it. Serialized
' as a root, it is PartyTaxScheme in the jallanor namespace with XML type name PartyTaxSchemeType.
' CompanyID is written before TaxScheme.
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
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyTaxSchemeType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PartyTaxScheme", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class PartyTaxSchemeType1

    ''' <summary>
    ''' Comes from the OASIS basic namespace and is left out entirely when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public CompanyID As CompanyIDType

    ''' <summary>
    ''' Takes the jallanor namespace of this class.
    ''' </summary>
    Public TaxScheme As TaxSchemeType1

End Class
