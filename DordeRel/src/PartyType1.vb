' Describes a payee party. As a root it is written as PayeeParty in the jallanor namespace, with
' XML type name PartyType. Its fields match ASPartySupplierType: the same four types in the same
' order and namespaces, so both produce the same child elements.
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
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PayeeParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class PartyType1

    ''' <summary>
    ''' OASIS aggregate namespace, like PostalAddress and Contact.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PartyName As PartyNameType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PostalAddress As AddressType

    ''' <summary>
    ''' Without a namespace this element takes the class's jallanor namespace, not the OASIS one.
    ''' </summary>
    Public PartyTaxScheme As PartyTaxSchemeType1

    ''' <summary>
    ''' Last child element, and omitted when Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public Contact As ContactType

End Class
