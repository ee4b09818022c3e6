''' <summary>
''' Defines five XML-serializable classes for aggregate elements in the jallanor
''' aggregate-components namespace. Each class is a set of public fields that XmlSerializer maps to
''' child elements, and each can also be a document root under its own element name.
''' CommitmentLineReferenceType nests a CommitmentReferenceType, so its ID sits two levels down. A
''' child's namespace comes from its XmlElementAttribute and otherwise falls back to the jallanor
''' aggregate namespace. Fields are written in declaration order, a field left Nothing is omitted on
''' write, and a child absent on read leaves its field Nothing.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CommitmentReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class CommitmentReferenceType

    ''' <summary>
    ''' ID sits in the OASIS basic-components namespace, not the jallanor one. An ID element read under
    ''' any other namespace is skipped, and ID stays Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public ID As IDType
End Class

''' <summary>
''' Pairs a commitment reference with a line ID: the XML runs CommitmentLineReference, then
''' CommitmentReference, then ID, with LineID as a sibling of CommitmentReference rather than inside
''' it.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CommitmentLineReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class CommitmentLineReferenceType

    ''' <summary>
    ''' With no XmlElementAttribute, this element takes the declaring type's jallanor aggregate
    ''' namespace.
    ''' </summary>
    Public CommitmentReference As CommitmentReferenceType

    ''' <summary>
    ''' LineID is written after CommitmentReference and, like the ID inside it, uses the OASIS
    ''' basic-components namespace, so a LineID read under the jallanor namespace is not matched and
    ''' stays Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public LineID As LineIDType
End Class

''' <summary>
''' Both children are optional on read, so a disclaimer that carries only text leaves
''' ConsentIndicator Nothing.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ConsentDisclaimer", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class ConsentDisclaimerType

    ''' <summary>
    ''' Both consent fields use the jallanor basic-components namespace, unlike the OASIS ID fields
    ''' elsewhere in this file.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public ConsentIndicator As ConsentIndicatorType

    ''' <summary>
    ''' Written after ConsentIndicator; a Nothing value drops the element instead of writing an
    ''' empty one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public ConsentDisclaimerText As ConsentDisclaimerTextType
End Class

''' <summary>
''' Has the same single-ID shape as CommitmentReferenceType but its own root name, so a serializer
''' built for one of the two types rejects the other's root element.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("FrameworkAgreementReference", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class FrameworkAgreementReferenceType

    ''' <summary>
    ''' ID is matched only in the OASIS basic-components namespace, as in the commitment reference.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public ID As IDType
End Class

<System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("GoodsService", Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute()>  _
Public Class GoodsServiceType

    ''' <summary>
    ''' GoodsIndicator is written before ServiceConfirmation. Both are in the jallanor basic-components
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public GoodsIndicator As GoodsIndicatorType

    ''' <summary>
    ''' Either field may be Nothing, and then only the other is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
    Public ServiceConfirmation As ServiceConfirmationType
End Class
