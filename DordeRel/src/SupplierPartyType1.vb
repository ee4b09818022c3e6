' Represents an accounting supplier party. Serialized as a root, it is AccountingSupplierParty in
' the jallanor namespace, with XML type name SupplierPartyType. Its layout mirrors ASSupplierType,
' an OASIS account ID followed by a jallanor Party, but its party type differs.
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
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="SupplierPartyType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("AccountingSupplierParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class SupplierPartyType1

    ''' <summary>
    ''' Written first, and a Nothing value drops the element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public CustomerAssignedAccountID As CustomerAssignedAccountIDType

    ''' <summary>
    ''' Jallanor namespace, from the class; holds PartySupplierType, not PartyType1.
    ''' </summary>
    Public Party As PartySupplierType

End Class
