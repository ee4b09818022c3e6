Imports System.Xml.Serialization

''' <summary>
''' Un objet binaire représenté en base 64. Deux attributs sont optionnels ; ceux-ci doivent être utilisés lorsqu'on ne sait pas quel type d'objet binaire sera véhiculé par l'instance XML. Par exemple, lorsqu'une tierce partie met des objets binaires à disposition pour un téléchargement, l'attribut "fichier" peut contenir le nom du fichier et l'attribut "format" peut contenir le type de fichier.
'''<Para> BinaryObjectType. Type</Para> 
'''<Para> Use: optional If the format attribute is used, then the attribute SHOULD have a value that is included in the allowed facet.</Para> 
'''<Para> format</Para> 
'''<Para> Binary content file signature</Para> 
'''<Para> Binary object encoding format. Code values are taken from UN/ECE code list 1THE UN/ECE recommendation number 20 conversion of the codes specified in EDI code list 1.21 of ISO 8613. For the OB type the U.N. Location Code maintenance agency SHOULD be UN and the list identifier SHOULD be LOCODE. For the SP type the ISO 3166-1 maintenance agency SHOULD be ISO, the list identifier SHOULD be 3166-1 and the list version SHOULD be Alpha-3.</Para> 
'''<Para> THE UN/ECE recommendation number 20 conversion of the codes specified in EDI code list 1.21 of ISO 8613.</Para> 
'''<Para> mimeCode. Type</Para> 
'''<Para> Use: optional</Para> 
'''<Para> Definition: Binary content file signature</Para> 
'''<Para> Binary object encoding format. Code values are taken from IANA: A Media Type (also MIME type and content type) is a two-part identifier for file formats on the Internet.</Para> 
'''<Para> A Media Type (also MIME type and content type) is a two-part identifier for file formats on the Internet. Media types were originally defined in Request for Comments 2045 in November 1996 as a part of MIME (Multipurpose Internet Mail Extensions) specifications.</Para> 
'''<Para> Primary type applications Mime type for binary or application-specific data. Examples: application/rtf application/msword application/vnd.ms-excel application/vnd.ms-powerpoint application/vnd.oasis.opendocument.text application/vnd.oasis.opendocument.spreadsheet application/pdf application/zip application/x-rar-compressed Other examples: application/EDIFACT application/EDI-X12 application/EDI-Consent application/octet-stream application/ogg application/postscript</Para> 
'''<Para> encodingCode. Type</Para> 
'''<Para> Use: optional. If the encodingCode is used, the attribute MUST have a value that is selected from the allowed facet.</Para> 
'''<Para> Definition: Character encoding scheme.</Para> 
'''<Para> Character encoding scheme of the text string. Examples: Base64 or Hexadecimal</Para> 
'''<Para> characterSetCode. Type</Para> 
'''<Para> Use: optional. If the characterSetCode is used, then the attribute SHOULD have a value that is included in the allowed facet.</Para> 
'''<Para> Definition: The specific character set code.</Para> 
'''<Para> The coded character set, as defined in ISO/IEC 10646 (Unicode). Examples: UTF-8, UTF-16, ASCII, ISO 8859-1 to ISO 8859-15. Note: These values are the same as those defined in IANA's list of character set names.</Para> 
'''<Para> uri. Type</Para> 
'''<Para> Use: optional</Para> 
'''<Para> Definition: Uniform Resource Identifier of BinaryObjectType</Para> 
'''<Para> Uniform resource identifier of the Binary object.</Para> 
'''<Para> filename. Type</Para> 
'''<Para> Use: optional. If the filename attribute is used, then the attribute SHOULD have a value that is included in the allowed facet.</Para> 
'''<Para> Definition: Indicates the name of the binary object.</Para> 
'''<Para> Name of the binary object Indicates the name of the binary object, including any extension.</Para> 
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryObjectType1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GraphicType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PictureType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SoundType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbeddedDocumentBinaryObjectType)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BinaryObjectType

    ''' <summary>
    ''' Each attribute left as Nothing is omitted from the output, and an absent attribute reads
    ''' back as Nothing, so all six stay optional.
    ''' </summary>
    <Xml.Serialization.XmlAttributeAttribute()>  _
        Public format As String

    ''' <summary>
    ''' The schema types this as normalizedString. The format and filename attributes have no
    ''' DataType and map to plain strings.
    ''' </summary>
    <Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public mimeCode As String

    <Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public encodingCode As String

    <Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")>  _
        Public characterSetCode As String

    ''' <summary>
    ''' The schema types this as anyURI, but it is held as a String rather than a Uri.
    ''' </summary>
    <Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public uri As String

    <Xml.Serialization.XmlAttributeAttribute()>  _
        Public filename As String

    ''' <summary>
    ''' The byte array is the element's text content. It is written as Base64 and decoded back on
    ''' reading, and text that is not valid Base64 makes deserialization fail. This is the only
    ''' member mapped to content, so every other field becomes an attribute of the same element.
    ''' </summary>
    <Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Value() As Byte

End Class

''' <summary>
''' This type has the same XML type name as the base class but sits in the UBL unqualified
''' namespace, so the "1" suffix only keeps the .NET names apart. Its own include of
''' EmbeddedDocumentBinaryObjectType lets a field declared as this type hold that subtype.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BinaryObjectType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmbeddedDocumentBinaryObjectType)),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class BinaryObjectType1
    Inherits BinaryObjectType
End Class

''' <summary>
''' This class adds no members and only carries its own XML type name in the UBL namespace. The base
''' class lists it in XmlInclude, which lets a field declared as BinaryObjectType hold an instance
''' of it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class VideoType
    Inherits BinaryObjectType
End Class

''' <summary>
''' This class adds no members; its XML type name is what sets it apart from the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class PictureType
    Inherits BinaryObjectType
End Class

''' <summary>
''' This class adds no members; its XML type name is what sets it apart from the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GraphicType
    Inherits BinaryObjectType
End Class
