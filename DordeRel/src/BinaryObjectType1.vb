' Serializes like its base, but under the XML type name BinaryObjectType in the UBL namespace, so
' its CLR name must differ from the base class that already uses that name.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BinaryObjectType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbeddedDocumentBinaryObjectType))>  _
Public Class BinaryObjectType1
    Inherits BinaryObjectType

End Class
