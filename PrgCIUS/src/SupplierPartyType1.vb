' Maps the jallanor AccountingSupplierParty element, under the schema type name SupplierPartyType,
' as an account ID followed by a party.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' ASSupplierType has the root name AccountingCustomerParty and holds an ASPartySupplierType. This
''' type instead holds a PartySupplierType, which adds PartyLegalEntity.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute(TypeName:="SupplierPartyType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="AccountingSupplierParty", IsNullable:=False)> _
Public Class SupplierPartyType1

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public CustomerAssignedAccountID As CustomerAssignedAccountIDType

    ''' <summary>
    ''' Has no namespace, so Party is written in the jallanor namespace of this type.
    ''' </summary>
    Public Party As PartySupplierType
End Class
