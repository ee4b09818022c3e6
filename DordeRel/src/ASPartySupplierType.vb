' Describes a supplier party for XmlSerializer. Its four public fields become child elements, and
' a field left Nothing is left out of the output. The type sits in the jallanor aggregate
' namespace, but most of its children carry OASIS namespaces that are set field by field.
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
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2")>  _
Partial Public Class ASPartySupplierType

    ''' <summary>
    ''' Written as PartyName in the OASIS aggregate namespace, not in the class's own namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PartyName As PartyNameType

    ''' <summary>
    ''' Uses AddressType, whereas PartySupplierType uses AddressType1 for the same element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PostalAddress As AddressType

    ''' <summary>
    ''' The only field here in the jallanor namespace; the rest are OASIS aggregate components. Field
    ''' order sets element order.
    ''' </summary>
    Public PartyTaxScheme As PartyTaxSchemeType1

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public Contact As ContactType

End Class
