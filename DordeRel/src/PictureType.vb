' An empty subclass with the base's attributes and base64 text. Its own XML type name becomes the
' xsi:type when it fills a BinaryObjectType member.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")>  _
Public Class PictureType
    Inherits BinaryObjectType

End Class
