Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' As a root this is written as AccountingCustomerParty, not as a supplier element.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="AccountingCustomerParty", IsNullable:=False)> _
Public Class ASSupplierType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public CustomerAssignedAccountID As CustomerAssignedAccountIDType

    ''' <summary>
    ''' Has no namespace, so it is written in the jallanor namespace. A null Party omits the element.
    ''' </summary>
    Public Party As ASPartySupplierType
End Class
