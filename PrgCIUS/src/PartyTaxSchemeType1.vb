''' <summary>
''' Maps the jallanor PartyTaxScheme element under the schema type name PartyTaxSchemeType, pairing
''' a company ID from CommonBasicComponents with a tax scheme. Each party type here holds it as its
''' PartyTaxScheme field.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="PartyTaxSchemeType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="PartyTaxScheme", IsNullable:=False)> _
Public Class PartyTaxSchemeType1

    ''' <summary>
    ''' Declared before TaxScheme, so CompanyID is written first.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public CompanyID As CompanyIDType

    ''' <summary>
    ''' Has no namespace, so it is written in the jallanor namespace rather than CommonBasicComponents.
    ''' </summary>
    Public TaxScheme As TaxSchemeType1
End Class
