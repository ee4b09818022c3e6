''' <summary>
''' Maps the jallanor PayeeParty element under the schema type name PartyType, with name, address,
''' tax scheme and contact children. It has the same fields and namespaces as ASPartySupplierType.
''' PartySupplierType differs by using AddressType1 and adding PartyLegalEntity.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="PayeeParty", IsNullable:=false)> _
Public Class PartyType1

    ''' <summary>
    ''' Declaration order sets the output order: PartyName, PostalAddress, PartyTaxScheme, then
    ''' Contact. Any field that is null is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PartyName As PartyNameType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PostalAddress As AddressType

    ''' <summary>
    ''' Has no namespace of its own, so it takes the jallanor namespace of this type.
    ''' </summary>
    Public PartyTaxScheme As PartyTaxSchemeType1

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public Contact As ContactType
End Class
