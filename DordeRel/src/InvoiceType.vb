''' <summary>
''' The UBL 2.1 Invoice root as a CIUS-PT export fills it. Basic components are written in the
''' OASIS cbc namespace and aggregates in cac; the parties and the tax total reuse the jallanor
''' classes and are written in the jallanor namespace of their own XmlRoot. Fields are written in
''' declaration order, which follows the UBL Invoice sequence; null fields are omitted.
''' </summary>
<Serializable(), _
 XmlType([Namespace]:=Inv), _
 XmlRoot("Invoice", [Namespace]:=Inv, IsNullable:=False)> _
Public Class InvoiceType

    <XmlElement([Namespace]:=Cbc)> Public UBLVersionID As String
    <XmlElement([Namespace]:=Cbc)> Public CustomizationID As String
    <XmlElement([Namespace]:=Cbc)> Public ID As IDType

    ''' <summary>
    ''' Written as xs:date (yyyy-MM-dd); the time of day is dropped.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc, DataType:="date")> Public IssueDate As Date

    ''' <summary>
    ''' DueDate is written only while DueDateSpecified is True; reading sets the flag.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc, DataType:="date")> Public DueDate As Date
    <XmlIgnore()> Public DueDateSpecified As Boolean

    <XmlElement([Namespace]:=Cbc)> Public InvoiceTypeCode As String
    <XmlElement([Namespace]:=Cbc)> Public Note As String
    <XmlElement([Namespace]:=Cbc)> Public DocumentCurrencyCode As String
    <XmlElement([Namespace]:=Cbc)> Public TaxCurrencyCode As String
    <XmlElement([Namespace]:=Cbc)> Public BuyerReference As String

    ''' <summary>
    ''' One element per item, e.g. the document's PDF in Attachment/EmbeddedDocumentBinaryObject.
    ''' </summary>
    <XmlElement("AdditionalDocumentReference", [Namespace]:=Cac)> Public AdditionalDocumentReference() As DocumentReferenceType

    <XmlElement([Namespace]:=JAc)> Public AccountingSupplierParty As SupplierPartyType1
    <XmlElement([Namespace]:=JAc)> Public AccountingCustomerParty As ASSupplierType
    <XmlElement([Namespace]:=JAc)> Public TaxTotal As TaxTotalType1
    <XmlElement([Namespace]:=Cac)> Public LegalMonetaryTotal As MonetaryTotalType
    <XmlElement("InvoiceLine", [Namespace]:=Cac)> Public InvoiceLine() As InvoiceLineType

End Class
