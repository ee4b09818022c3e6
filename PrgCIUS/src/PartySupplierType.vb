Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' This type has no XmlRoot, so it is only written nested, as the Party element.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2")> _
Public Class PartySupplierType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PartyName As PartyNameType

    ''' <summary>
    ''' This uses AddressType1, unlike the other parties' AddressType. It has no namespace, so it is
    ''' written in the jallanor namespace.
    ''' </summary>
    Public PostalAddress As AddressType1

    Public PartyTaxScheme As PartyTaxSchemeType1

    ''' <summary>
    ''' Written between PartyTaxScheme and Contact because fields serialize in declaration order.
    ''' </summary>
    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PartyLegalEntity As PartyLegalEntityType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public Contact As ContactType
End Class
