' Maps a set of XML elements in the jallanor AggregateComponents namespace onto plain classes for
' XmlSerializer, with many children drawn from the oasis UBL CommonAggregateComponents and
' CommonBasicComponents namespaces. The classes nest into one another: a DocumentResponse holds a
' Response and DocumentReference items, and a SenderParty holds a jallanor Contact. The other
' classes cover billing references, broker data, two payment kinds and a certified program. Each
' class also carries an XmlRoot, so it can be read or written as a document of its own. No member
' has logic; the attributes alone decide element names, namespaces and order.
Imports System.Xml.Serialization

''' <summary>
''' The schema type name is set to BillingReferenceType, so the class name carries a 1 suffix
''' without changing the XML. Serialized on its own, the root element is BillingReference.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BillingReferenceType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("BillingReference", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class BillingReferenceType1

    ''' <summary>
    ''' Members with no Namespace take the class namespace, the jallanor AggregateComponents one.
    ''' The oasis-typed references below sit in a different namespace. An element read in the
    ''' wrong namespace is skipped as unknown, and its member stays Nothing.
    ''' </summary>
    Public InvoiceDocumentReference As DocumentReferenceType1

    ''' <summary>
    ''' The self-billed, reminder and additional references use the oasis DocumentReferenceType in
    ''' the oasis namespace. The invoice, credit note and debit note references use
    ''' DocumentReferenceType1 in the jallanor namespace, so the two groups are not interchangeable.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public SelfBilledInvoiceDocumentReference As DocumentReferenceType

    Public CreditNoteDocumentReference As DocumentReferenceType1

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public SelfBilledCreditNoteDocumentReference As DocumentReferenceType

    Public DebitNoteDocumentReference As DocumentReferenceType1

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public ReminderDocumentReference As DocumentReferenceType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public AdditionalDocumentReference As DocumentReferenceType

    ''' <summary>
    ''' Each array item becomes a sibling BillingReferenceLine element with no wrapper element
    ''' around them. An array that is Nothing or empty writes no element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BillingReferenceLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public BillingReferenceLine() As BillingReferenceLineType
End Class

''' <summary>
''' No TypeName is given, so the XML type name is the class name as spelled here. The root element
''' is named SenderParty instead.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("SenderParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class DocResposePartyType

    ''' <summary>
    ''' PartyName takes the oasis aggregate type and namespace, unlike PartyTaxScheme and Contact
    ''' below.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public PartyName As PartyNameType

    ''' <summary>
    ''' Only the element name is set, so PartyTaxScheme stays in the jallanor namespace. Items
    ''' repeat as sibling elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartyTaxScheme")> _
    Public PartyTaxScheme() As PartyTaxSchemeType1

    ''' <summary>
    ''' Contact uses the jallanor ContactType, which carries only ElectronicMail.
    ''' </summary>
    Public Contact As ContactType1
End Class

''' <summary>
''' Serialized alone, the root element is a jallanor Contact, distinct from an oasis Contact element
''' of the same local name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ContactType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Contact", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class ContactType1

    ''' <summary>
    ''' The element is in oasis CommonBasicComponents even though the containing Contact is a
    ''' jallanor element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ElectronicMail As ElectronicMailType
End Class

''' <summary>
''' The XML type name is DocumentResponseType in the jallanor namespace. It is serialized as a
''' DocumentResponse root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="DocumentResponseType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("DocumentResponse", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class DocumentResponseType1

    ''' <summary>
    ''' Response has no explicit Namespace, so it inherits the jallanor namespace of the class.
    ''' </summary>
    Public Response As ResponseType1

    ''' <summary>
    ''' Each reference is written as its own DocumentReference element in the oasis namespace,
    ''' following Response.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
    Public DocumentReference() As DocumentReferenceType
End Class

''' <summary>
''' The class maps the jallanor Response element, whose two children both come from oasis
''' CommonBasicComponents.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ResponseType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("Response", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class ResponseType1

    ''' <summary>
    ''' ResponseCode is written once, before the Description elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ResponseCode As ResponseCodeType

    ''' <summary>
    ''' Description repeats, one element per array item, with no wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Description() As DescriptionType
End Class


''' <summary>
''' Every member carries an explicit Order. XmlSerializer requires Order on all members once any
''' member uses it, so a new field here also needs an Order value, or serialization fails. Elements
''' are written in Order sequence 0 to 6.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("BrokerParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class BrokerPartyType

    ''' <summary>
    ''' All of the class's members sit in the jallanor BasicComponents namespace. A null string is
    ''' left out when written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=0)> _
    Public RepositoryID As String

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=1)> _
    Public TransactionID As String

    ''' <summary>
    ''' This first InputType, at position 2, has no Specified flag.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=2)> _
    Public InputType As InputType

    ''' <summary>
    ''' ReceivedDate and OCRReceivedDate share one type and differ only in element name and
    ''' position.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=3)> _
    Public ReceivedDate As ReceivedDateType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=4)> _
    Public OCRReceivedDate As ReceivedDateType

    ''' <summary>
    ''' InputType1 is written as a second element also named InputType, at position 5 after
    ''' OCRReceivedDate. The field name differs only because two members cannot share one name; in
    ''' the XML, the two are told apart by position alone.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("InputType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=5)> _
    Public InputType1 As InputType
    ''' <summary>
    ''' XmlSerializer reads this flag by its name pattern. When it is False, InputType1 is not
    ''' written, so it must be set to True after InputType1 is assigned. On read, it becomes True
    ''' when the second InputType element is present.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> Public InputType1Specified As Boolean

    ''' <summary>
    ''' DestinationEmail comes last, at Order 6.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=6)> _
    Public DestinationEmail As DestinationEmailType
End Class

''' <summary>
''' The class maps an ATMPayment element. Its string fields are omitted from the output when they
''' are Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ATMPayment", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class ATMPaymentType

    ''' <summary>
    ''' Entity and Reference are held as plain strings with no format or length check.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Entity As String

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Reference As String

    ''' <summary>
    ''' Amount is the one oasis CommonBasicComponents element here. The other fields are in the
    ''' jallanor BasicComponents namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Amount As AmountType2

    ''' <summary>
    ''' Description is a plain string in jallanor BasicComponents. It is not the oasis
    ''' DescriptionType used in ResponseType1.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Description As String
End Class

''' <summary>
''' The class maps a DUCPayment element, which holds Reference, Amount and OpticalLine.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("DUCPayment", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class DUCPaymentType

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Reference As String

    ''' <summary>
    ''' As with ATMPayment, Amount uses the oasis namespace while Reference and OpticalLine use
    ''' the jallanor one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Amount As AmountType2

    ''' <summary>
    ''' OpticalLine is kept as free text in the jallanor BasicComponents namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public OpticalLine As String
End Class

''' <summary>
''' The class maps an ATCertifiedProgram element with three string children, all in jallanor
''' BasicComponents.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ATCertifiedProgram", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=False)> _
Public Class ATCertifiedProgramType

    ''' <summary>
    ''' Number is a string, so any leading zeros are kept as written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Number As String

    ''' <summary>
    ''' HashCode is carried as text only. This class neither computes nor checks it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public HashCode As String

    ''' <summary>
    ''' A Description that is Nothing is left out when written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")> _
    Public Description As String
End Class
