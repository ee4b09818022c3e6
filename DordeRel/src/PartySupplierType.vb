' Holds the party that SupplierPartyType1 uses, with a PartyLegalEntity element that
' ASPartySupplierType and PartyType1 lack. XmlSerializer emits its five fields in declaration
' order, and each field sets its own namespace, OASIS or jallanor.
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
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class PartySupplierType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PartyName As PartyNameType

    ''' <summary>
    ''' PostalAddress and PartyTaxScheme take the jallanor namespace; the other three fields are OASIS
    ''' aggregate components.
    ''' </summary>
    Public PostalAddress As AddressType1

    ''' <summary>
    ''' Sits between the address and the legal entity, so moving this field changes the element
    ''' order in the output.
    ''' </summary>
    Public PartyTaxScheme As PartyTaxSchemeType1

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public PartyLegalEntity As PartyLegalEntityType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public Contact As ContactType

End Class
