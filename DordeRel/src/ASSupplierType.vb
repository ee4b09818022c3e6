' Wraps a supplier party together with the account ID its customer assigned. When serialized as a
' root element it is written as AccountingCustomerParty in the jallanor namespace. XmlSerializer
' writes CustomerAssignedAccountID first and Party second, and skips either one if it is Nothing.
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
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AccountingCustomerParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
Partial Public Class ASSupplierType

    ''' <summary>
    ''' This is a basic component, so the element goes into the OASIS basic namespace rather than
    ''' the aggregate one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public CustomerAssignedAccountID As CustomerAssignedAccountIDType

    ''' <summary>
    ''' Takes the jallanor namespace of the class and holds ASPartySupplierType.
    ''' </summary>
    Public Party As ASPartySupplierType

End Class
