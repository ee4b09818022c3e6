''' <summary>
''' The aggregate classes the invoice and the other classes here name. Members with no Namespace
''' take the class's own namespace; every other member says its namespace.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("InvoiceLine", [Namespace]:=Cac, IsNullable:=False)> _
Public Class InvoiceLineType
    ''' <summary>
    ''' ID, InvoicedQuantity and LineExtensionAmount are written in Cbc, Item in JAc, and Price in
    ''' Cac, the class namespace, because Price has no XmlElement attribute. The serializer writes
    ''' fields in declaration order, so reordering these fields reorders the children of
    ''' InvoiceLine.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public ID As IDType
    ''' <summary>
    ''' The field is declared as InvoicedQuantityType itself, so a plain instance is written as an
    ''' InvoicedQuantity element in Cbc with no xsi:type attribute. A Nothing value leaves the
    ''' element out.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public InvoicedQuantity As InvoicedQuantityType
    <XmlElement([Namespace]:=Cbc)> Public LineExtensionAmount As LineExtensionAmountType
    ''' <summary>
    ''' ItemType1 is the jallanor ItemType, written in its namespace as its XmlRoot says.
    ''' </summary>
    <XmlElement([Namespace]:=JAc)> Public Item As ItemType1
    ''' <summary>
    ''' With no attribute, the element name is the field name, "Price", in Cac. PriceType's own
    ''' XmlRoot name is used only when a PriceType is serialized as the document root.
    ''' </summary>
    Public Price As PriceType
End Class

''' <summary>
''' PriceType holds one Cbc PriceAmount. If PriceAmount is Nothing, the Price element is written
''' empty.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("Price", [Namespace]:=Cac, IsNullable:=False)> _
Public Class PriceType
    <XmlElement([Namespace]:=Cbc)> Public PriceAmount As PriceAmountType
End Class

''' <summary>
''' The root name LegalMonetaryTotal is not the class name. When this class is a field of another
''' class, the element name comes from that field and not from this XmlRoot.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("LegalMonetaryTotal", [Namespace]:=Cac, IsNullable:=False)> _
Public Class MonetaryTotalType
    ''' <summary>
    ''' Each total has its own amount type and is written under its own Cbc element, in this order.
    ''' The class only holds the four values; it neither computes them nor checks one against
    ''' another.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public LineExtensionAmount As LineExtensionAmountType
    <XmlElement([Namespace]:=Cbc)> Public TaxExclusiveAmount As TaxExclusiveAmountType
    <XmlElement([Namespace]:=Cbc)> Public TaxInclusiveAmount As TaxInclusiveAmountType
    <XmlElement([Namespace]:=Cbc)> Public PayableAmount As PayableAmountType
End Class

''' <summary>
''' As a root this class is written as AdditionalDocumentReference. ID goes to Cbc, and the
''' undecorated Attachment field is written as an Attachment element in Cac.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("AdditionalDocumentReference", [Namespace]:=Cac, IsNullable:=False)> _
Public Class DocumentReferenceType
    <XmlElement([Namespace]:=Cbc)> Public ID As IDType
    Public Attachment As AttachmentType
End Class

<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("Attachment", [Namespace]:=Cac, IsNullable:=False)> _
Public Class AttachmentType
    ''' <summary>
    ''' The file's bytes, written base64 with the mimeCode and filename attributes.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public EmbeddedDocumentBinaryObject As EmbeddedDocumentBinaryObjectType
End Class

''' <summary>
''' The type name is "DocumentReferenceType" in JAc. That name matches DocumentReferenceType in Cac,
''' but the namespaces differ, so the qualified names stay unique for the serializer. The 1 suffix
''' exists only on the .NET class name.
''' </summary>
<Serializable(), XmlType(TypeName:="DocumentReferenceType", [Namespace]:=JAc), XmlRoot("InvoiceDocumentReference", [Namespace]:=JAc, IsNullable:=False)> _
Public Class DocumentReferenceType1
End Class

''' <summary>
''' With no members, an instance is written as an empty BillingReferenceLine element, and child
''' elements found on reading are not stored.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("BillingReferenceLine", [Namespace]:=Cac, IsNullable:=False)> _
Public Class BillingReferenceLineType
End Class

''' <summary>
''' Name is typed NameType1, whose type name is "NameType" in Cbc, so the child is a Cbc Name
''' element carrying only text.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("PartyName", [Namespace]:=Cac, IsNullable:=False)> _
Public Class PartyNameType
    <XmlElement([Namespace]:=Cbc)> Public Name As NameType1
End Class

''' <summary>
''' The OASIS address (customer party). AddressType1 is the jallanor one with the same members.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("PostalAddress", [Namespace]:=Cac, IsNullable:=False)> _
Public Class AddressType
    ''' <summary>
    ''' A Nothing string leaves its element out. The three strings are written in Cbc, in this
    ''' order.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public StreetName As String
    <XmlElement([Namespace]:=Cbc)> Public CityName As String
    <XmlElement([Namespace]:=Cbc)> Public PostalZone As String
    ''' <summary>
    ''' The undecorated Country field is written in Cac here but in JAc in AddressType1. That is the
    ''' only namespace difference between the two classes' members.
    ''' </summary>
    Public Country As CountryType1
End Class

''' <summary>
''' AddressType1 uses the type name "AddressType" in JAc. Because AddressType in Cac has the same
''' local name, the different namespace is what keeps the two types apart.
''' </summary>
<Serializable(), XmlType(TypeName:="AddressType", [Namespace]:=JAc), XmlRoot("PostalAddress", [Namespace]:=JAc, IsNullable:=False)> _
Public Class AddressType1
    <XmlElement([Namespace]:=Cbc)> Public StreetName As String
    <XmlElement([Namespace]:=Cbc)> Public CityName As String
    <XmlElement([Namespace]:=Cbc)> Public PostalZone As String
    Public Country As CountryType1
End Class

''' <summary>
''' Telephone is a bare string, while ElectronicMail is wrapped in ElectronicMailType, which writes
''' only text. Both come out as Cbc elements with text content.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("Contact", [Namespace]:=Cac, IsNullable:=False)> _
Public Class ContactType
    <XmlElement([Namespace]:=Cbc)> Public Telephone As String
    <XmlElement([Namespace]:=Cbc)> Public ElectronicMail As ElectronicMailType
End Class

<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("PartyLegalEntity", [Namespace]:=Cac, IsNullable:=False)> _
Public Class PartyLegalEntityType
    ''' <summary>
    ''' RegistrationName is a bare string and CompanyID a text-only type. In both cases a Nothing
    ''' value omits the element.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public RegistrationName As String
    <XmlElement([Namespace]:=Cbc)> Public CompanyID As CompanyIDType
End Class

''' <summary>
''' A VAT category (e.g. ID "S", Percent 23, TaxScheme ID "VAT"), as TaxSubtotal/TaxCategory and
''' Item/ClassifiedTaxCategory.
''' </summary>
<Serializable(), XmlType(TypeName:="TaxCategoryType", [Namespace]:=JAc), XmlRoot("TaxCategory", [Namespace]:=JAc, IsNullable:=False)> _
Public Class TaxCategoryType1
    ''' <summary>
    ''' Percent is PercentType1, whose type name is "PercentType" in Cbc. The undecorated TaxScheme
    ''' is written as a TaxScheme element in JAc, the class namespace.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public ID As IDType
    <XmlElement([Namespace]:=Cbc)> Public Percent As PercentType1
    Public TaxScheme As TaxSchemeType1
End Class

''' <summary>
''' One TaxSubtotal of TaxTotalType1: the taxable base and tax of one VAT category.
''' </summary>
<Serializable(), XmlType(AnonymousType:=True, [Namespace]:=JAc)> _
Public Class TaxTotalTypeTaxSubtotal
    ''' <summary>
    ''' Both amounts are stored as given. For example, a TaxableAmount of 100.00 beside a 23 Percent
    ''' category pairs with a TaxAmount of 23.00 only if the caller sets it; nothing here derives
    ''' it. TaxCategory is written in JAc after the two Cbc amounts.
    ''' </summary>
    <XmlElement([Namespace]:=Cbc)> Public TaxableAmount As TaxableAmountType
    <XmlElement([Namespace]:=Cbc)> Public TaxAmount As TaxAmountType
    Public TaxCategory As TaxCategoryType1
End Class

''' <summary>
''' AnonymousType:=True gives the class no schema type name of its own in JAc. It therefore appears
''' only as the declared type of a field and is never written with an xsi:type attribute.
''' </summary>
<Serializable(), XmlType(AnonymousType:=True, [Namespace]:=JAc)> _
Public Class WTTaxTotalTypeTaxSubtotal
End Class

''' <summary>
''' This TaxTotalType lives in Cac and has no members, so it is written as an empty TaxTotal
''' element.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("TaxTotal", [Namespace]:=Cac, IsNullable:=False)> _
Public Class TaxTotalType
End Class

''' <summary>
''' As a root this class is written as SellersItemIdentification and holds one Cbc ID.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("SellersItemIdentification", [Namespace]:=Cac, IsNullable:=False)> _
Public Class ItemIdentificationType
    <XmlElement([Namespace]:=Cbc)> Public ID As IDType
End Class

<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("CommodityClassification", [Namespace]:=Cac, IsNullable:=False)> _
Public Class CommodityClassificationType
End Class

''' <summary>
''' The type name is "ItemPropertyType" in JAc, and the 1 suffix exists only on the .NET name. As a
''' root it is written as an empty AdditionalItemProperty element.
''' </summary>
<Serializable(), XmlType(TypeName:="ItemPropertyType", [Namespace]:=JAc), XmlRoot("AdditionalItemProperty", [Namespace]:=JAc, IsNullable:=False)> _
Public Class ItemPropertyType1
End Class

''' <summary>
''' ConsumptionReportType, EnergyTaxReportType and ConsumptionAverageType have no members, so each
''' is written as an empty element named by its XmlRoot.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("ConsumptionReport", [Namespace]:=Cac, IsNullable:=False)> _
Public Class ConsumptionReportType
End Class

<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("EnergyTaxReport", [Namespace]:=Cac, IsNullable:=False)> _
Public Class EnergyTaxReportType
End Class

<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("ConsumptionAverage", [Namespace]:=Cac, IsNullable:=False)> _
Public Class ConsumptionAverageType
End Class

''' <summary>
''' The root name EnergyWaterConsumptionCorrection differs from the class name
''' ConsumptionCorrectionType. With no members, the element is written empty.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cac), XmlRoot("EnergyWaterConsumptionCorrection", [Namespace]:=Cac, IsNullable:=False)> _
Public Class ConsumptionCorrectionType
End Class
