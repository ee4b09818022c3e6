' Maps a binary payload for XmlSerializer. Format, MIME, encoding, character set, URI and file
' name are written as XML attributes, and the bytes are written as base64 element text. The
' XmlInclude list on the class lets a member declared as this type hold any listed subclass, which
' the serializer then marks with an xsi:type.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SoundType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GraphicType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbeddedDocumentBinaryObjectType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PictureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryObjectType1))>  _
Public Class BinaryObjectType

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public format As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
    Public mimeCode As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
    Public encodingCode As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
    Public characterSetCode As String

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
    Public uri As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public filename As String

    ''' <summary>
    ''' XmlText makes the bytes the element's own content. A string field left Nothing produces no
    ''' attribute at all.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
    Public Value() As Byte
End Class
