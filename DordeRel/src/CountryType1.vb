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
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="CountryType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlRootAttribute("Country", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
Partial Public Class CountryType1

    ''' <summary>
    ''' Written as Country in the jallanor namespace, but the single code inside it is an OASIS basic
    ''' component. A null IdentificationCode gives an empty Country element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public IdentificationCode As IdentificationCodeType

End Class
