' Maps a party element in the jallanor AggregateComponents namespace for XmlSerializer, mixing in
' child elements from the OASIS CommonAggregateComponents namespace. Fields are written in
' declaration order, so moving a field changes the order of elements in the output.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' This type has no XmlRoot, so it is meant to be written as a nested element, such as
''' ASSupplierType.Party.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2")> _
Public Class ASPartySupplierType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PartyName As PartyNameType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PostalAddress As AddressType

    ''' <summary>
    ''' Only this field uses the jallanor namespace, because it has no namespace attribute.
    ''' </summary>
    Public PartyTaxScheme As PartyTaxSchemeType1

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public Contact As ContactType
End Class
