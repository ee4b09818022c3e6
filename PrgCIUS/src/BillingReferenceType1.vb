' Defines data classes that XmlSerializer maps to and from the XML elements of a UBL-based billing
' and document-response schema. The classes hold no logic, and all behaviour comes from their
' attributes. Each class is written in its own AggregateComponents namespace, while field
' attributes move some child elements into the oasis common aggregate or basic component
' namespaces, so each field's namespace must match the schema or the element will not be read
' back. Classes nest through field types; for example, DocResposePartyType holds a ContactType1,
' which holds an ElectronicMailType. Option Strict Off allows late binding and implicit narrowing
' conversions here.
Option Strict Off
Option Explicit On

''' <summary>
''' The XML type is named BillingReferenceType whatever the .NET class is called, so renaming the
''' class leaves the XML unchanged. IsNullable false on the root means a Nothing instance serialized
''' as the root is not written with xsi:nil.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BillingReferenceType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BillingReference", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
Public Class BillingReferenceType1
    
    ''' <summary>
    ''' With no XmlElementAttribute, this element takes the class's own jallanor namespace. The
    ''' SelfBilled and Reminder references below are written in the oasis CommonAggregateComponents
    ''' namespace instead.
    ''' </summary>
    Public InvoiceDocumentReference As DocumentReferenceType1
    
    ''' <summary>
    ''' Typed as DocumentReferenceType, while the unattributed references use
    ''' DocumentReferenceType1, so each field's type stays paired with the namespace its element is
    ''' written in.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public SelfBilledInvoiceDocumentReference As DocumentReferenceType
    
    ''' <summary>
    ''' The element name comes from the field name, and a Nothing value is simply left out of the
    ''' output.
    ''' </summary>
    Public CreditNoteDocumentReference As DocumentReferenceType1
    
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public SelfBilledCreditNoteDocumentReference As DocumentReferenceType
    
    Public DebitNoteDocumentReference As DocumentReferenceType1
    
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public ReminderDocumentReference As DocumentReferenceType
    
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public AdditionalDocumentReference As DocumentReferenceType
    
    ''' <summary>
    ''' Each array item is written as its own BillingReferenceLine sibling element, with no wrapping
    ''' element. A Nothing or empty array writes no element, and on reading the serializer builds
    ''' the array from every matching element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("BillingReferenceLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
    Public BillingReferenceLine() As BillingReferenceLineType
End Class


    ''' <summary>
    ''' Without TypeName, the XML type name is the class name DocResposePartyType, spelled as
    ''' written. When the class is serialized alone, the root element is SenderParty rather than a
    ''' name taken from the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("SenderParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class DocResposePartyType
        
        ''' <summary>
        ''' With no Order attributes, elements are written in declaration order: PartyName, then
        ''' PartyTaxScheme, then Contact.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
        Public PartyName As PartyNameType
        
        ''' <summary>
        ''' No namespace is given here, so PartyTaxScheme is written in the jallanor namespace, while
        ''' PartyName uses the oasis namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PartyTaxScheme")>  _
        Public PartyTaxScheme() As PartyTaxSchemeType1
        
        ''' <summary>
        ''' The type is qualified with PrgCIUS so that the jallanor ContactType1 is used for this
        ''' member.
        ''' </summary>
        Public Contact As PrgCIUS.ContactType1
    End Class
    
    ''' <summary>
    ''' Maps to the XML type ContactType in this class's namespace and carries only ElectronicMail.
    ''' The serializer skips any other child elements of an incoming Contact instead of failing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ContactType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("Contact", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class ContactType1
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
        Public ElectronicMail As ElectronicMailType
    End Class


    ''' <summary>
    ''' Pairs one Response with any number of DocumentReference elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DocumentResponseType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("DocumentResponse", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class DocumentResponseType1
        
        ''' <summary>
        ''' Response has no attribute, so it is written in this class's own namespace using
        ''' ResponseType1.
        ''' </summary>
        Public Response As ResponseType1
        
        ''' <summary>
        ''' Written as repeated DocumentReference siblings in the oasis aggregate namespace. Nothing
        ''' writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DocumentReference", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>  _
        Public DocumentReference() As DocumentReferenceType
    End Class


    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ResponseType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("Response", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class ResponseType1
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
        Public ResponseCode As ResponseCodeType
        
        ''' <summary>
        ''' Description is an array, so several Description elements may follow the single
        ''' ResponseCode.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
        Public Description() As DescriptionType
    End Class

    ''' <summary>
    ''' Every serialized member carries an explicit Order. XmlSerializer rejects a class where some
    ''' members have Order and others do not, so any field added here needs an Order too. Elements
    ''' are written in Order 0 through 6, whatever their declaration position.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("BrokerParty", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class BrokerPartyType
        
        ''' <summary>
        ''' Order 0 makes RepositoryID the first element. A Nothing string is omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=0)>  _
        Public RepositoryID As String
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=1)>  _
        Public TransactionID As String
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=2)>  _
        Public InputType As InputType
        
        ''' <summary>
        ''' ReceivedDate and OCRReceivedDate share ReceivedDateType but are separate elements at
        ''' positions 3 and 4.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=3)>  _
        Public ReceivedDate As ReceivedDateType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=4)>  _
        Public OCRReceivedDate As ReceivedDateType
        
        ''' <summary>
        ''' This is a second InputType element written at position 5, separate from the one at
        ''' position 2. The field name differs only because two fields cannot share a name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("InputType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=5)>  _
        Public InputType1 As InputType
        
        ''' <summary>
        ''' XmlSerializer pairs this flag with InputType1 by name. InputType1 is written only when
        ''' the flag is True, and on reading the flag is set True when the second InputType element
        ''' is present. Leaving it False drops the element even if InputType1 holds a value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public InputType1Specified As Boolean
        
        ''' <summary>
        ''' Order 6 makes DestinationEmail the last element written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2", Order:=6)>  _
        Public DestinationEmail As DestinationEmailType
    End Class


    ''' <summary>
    ''' Members have no Order, so elements follow declaration order: Entity, Reference, Amount,
    ''' Description.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("ATMPayment", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class ATMPaymentType
        
        ''' <summary>
        ''' Entity and Reference are plain strings. Nothing here checks their length or pattern, so
        ''' values are written exactly as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Entity As String
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Reference As String
        
        ''' <summary>
        ''' Amount is written in the oasis CommonBasicComponents namespace, while the other members
        ''' of this class use the jallanor BasicComponents namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
        Public Amount As AmountType2
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Description As String
    End Class

    ''' <summary>
    ''' Uses the same Amount type and namespace as ATMPaymentType. Elements are written as
    ''' Reference, Amount, then OpticalLine.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("DUCPayment", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class DUCPaymentType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Reference As String
        
        ''' <summary>
        ''' Amount uses the oasis basic-components namespace, while Reference and OpticalLine use
        ''' this schema's BasicComponents namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
        Public Amount As AmountType2
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public OpticalLine As String
    End Class

    ''' <summary>
    ''' Three string elements are written in declaration order, and Nothing values are omitted. An
    ''' instance with every field Nothing serializes to an empty ATCertifiedProgram element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
     System.Xml.Serialization.XmlRootAttribute("ATCertifiedProgram", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false)>  _
    Public Class ATCertifiedProgramType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Number As String
        
        ''' <summary>
        ''' HashCode is stored as text exactly as assigned. Nothing in this class computes or
        ''' verifies it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public HashCode As String
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2")>  _
        Public Description As String
    End Class
