' Maps the jallanor Country element, whose only child is an identification code from the
' CommonBasicComponents namespace.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' TypeName makes the schema type name CountryType even though the class is named CountryType1. The
''' root name Country applies only when an instance is serialized on its own.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute(TypeName:="CountryType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="Country", IsNullable:=False)> _
Public Class CountryType1

    ''' <summary>
    ''' The code goes in the CommonBasicComponents namespace, not the jallanor namespace of Country.
    ''' </summary>
    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public IdentificationCode As IdentificationCodeType
End Class
