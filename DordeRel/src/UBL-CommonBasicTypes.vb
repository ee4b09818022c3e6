''' <summary>
''' Core component base of every amount: the number as element text and its currency as the
''' currencyID attribute (left out when Nothing). Decimal keeps its scale, so 12.50 is written
''' "12.50".
''' </summary>
<Serializable(), XmlType([Namespace]:=Cct), XmlInclude(GetType(AmountType1))> _
Public Class AmountType
    ''' <summary>
    ''' The string is written as given; DataType normalizedString only labels its schema type. A
    ''' Nothing value omits the currencyID attribute.
    ''' </summary>
    <XmlAttribute(DataType:="normalizedString")> Public currencyID As String
    ''' <summary>
    ''' A Decimal cannot be Nothing, so an amount always has text: an unset amount is written as
    ''' "0". On reading, text that is not a decimal number, or that falls outside Decimal's range,
    ''' makes deserialization fail.
    ''' </summary>
    <XmlText()> Public Value As Decimal
End Class

''' <summary>
''' Core component base of every quantity: the number as element text and its unit (e.g. "C62",
''' "H87") as the unitCode attribute.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cct), XmlInclude(GetType(QuantityType1))> _
Public Class QuantityType
    ''' <summary>
    ''' A Nothing unitCode omits the attribute. The string is not trimmed or checked.
    ''' </summary>
    <XmlAttribute(DataType:="normalizedString")> Public unitCode As String
    ''' <summary>
    ''' For example, Value 3 with unitCode "C62" is written as element text "3" with unitCode="C62".
    ''' An unset quantity is written as "0".
    ''' </summary>
    <XmlText()> Public Value As Decimal
End Class

''' <summary>
''' AmountType2 uses the type name "AmountType" in Cbc, while AmountType uses the same local name in
''' Cct. The different namespaces let one serializer reflect both classes.
''' </summary>
<Serializable(), XmlType(TypeName:="AmountType", [Namespace]:=Cbc), XmlRoot("Amount", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AmountType2
    Inherits AmountType1
End Class

''' <summary>
''' QuantityType2 uses the type name "QuantityType" in Cbc, so it does not clash with QuantityType
''' in Cct. It adds no members.
''' </summary>
<Serializable(), XmlType(TypeName:="QuantityType", [Namespace]:=Cbc), XmlRoot("Quantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class QuantityType2
    Inherits QuantityType1
End Class

''' <summary>
''' MeasureType2 follows the same pattern under "MeasureType" in Cbc, as a root Measure element.
''' </summary>
<Serializable(), XmlType(TypeName:="MeasureType", [Namespace]:=Cbc), XmlRoot("Measure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MeasureType2
    Inherits MeasureType1
End Class

''' <summary>
''' PercentType1 is "PercentType" in Cbc, and it is the type of TaxCategoryType1.Percent.
''' </summary>
<Serializable(), XmlType(TypeName:="PercentType", [Namespace]:=Cbc), XmlRoot("Percent", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PercentType1
    Inherits PercentType
End Class

''' <summary>
''' RateType1 is "RateType" in Cbc and adds nothing to RateType.
''' </summary>
<Serializable(), XmlType(TypeName:="RateType", [Namespace]:=Cbc), XmlRoot("Rate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class RateType1
    Inherits RateType
End Class

''' <summary>
''' EmbeddedDocumentBinaryObjectType adds no members to BinaryObjectType1; it supplies only the Cbc
''' root name and type.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EmbeddedDocumentBinaryObject", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EmbeddedDocumentBinaryObjectType
    Inherits BinaryObjectType1
End Class

''' <summary>
''' An identifier: the text plus an optional schemeID attribute.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ID", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class IDType
    ''' <summary>
    ''' A Nothing schemeID leaves the attribute out.
    ''' </summary>
    <XmlAttribute(DataType:="normalizedString")> Public schemeID As String
    ''' <summary>
    ''' A Nothing Value is written as an element with no text.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CompanyID", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CompanyIDType
    ''' <summary>
    ''' CompanyIDType has no attribute fields. A schemeID attribute met on reading is raised through
    ''' the serializer's UnknownAttribute event and not stored.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CustomerAssignedAccountID", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CustomerAssignedAccountIDType
    ''' <summary>
    ''' CustomerAssignedAccountIDType writes only text, with no attributes.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

<Serializable(), XmlType(TypeName:="NameType", [Namespace]:=Cbc), XmlRoot("Name", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class NameType1
    ''' <summary>
    ''' NameType1's type name is "NameType" in Cbc, and PartyNameType.Name uses it.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("Description", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DescriptionType
    ''' <summary>
    ''' DescriptionType writes only text, with no attributes.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ElectronicMail", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ElectronicMailType
    ''' <summary>
    ''' ElectronicMailType writes only text. The address is not checked.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

''' <summary>
''' A country code such as "PT".
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("IdentificationCode", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class IdentificationCodeType
    ''' <summary>
    ''' IdentificationCodeType writes only text. No format is enforced.
    ''' </summary>
    <XmlText()> Public Value As String
End Class

''' <summary>
''' LineIDType, ResponseCodeType and SourceCurrencyCodeType have no members, so each is written as
''' an empty Cbc element.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LineID", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LineIDType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ResponseCode", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ResponseCodeType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("SourceCurrencyCode", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class SourceCurrencyCodeType
End Class

''' <summary>
''' ActionIndicatorType and the JBc classes after it have no members. Each is written as an empty
''' element in JBc named by its XmlRoot.
''' </summary>
<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ActionIndicator", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ActionIndicatorType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ActionReason", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ActionReasonType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ConsentIndicator", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ConsentIndicatorType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ConsentDisclaimerText", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ConsentDisclaimerTextType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("GoodsIndicator", [Namespace]:=JBc, IsNullable:=False)> _
Public Class GoodsIndicatorType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ServiceConfirmation", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ServiceConfirmationType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("InputType", [Namespace]:=JBc, IsNullable:=False)> _
Public Class InputType
End Class

<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("ReceivedDate", [Namespace]:=JBc, IsNullable:=False)> _
Public Class ReceivedDateType
End Class

''' <summary>
''' DestinationEmailType is empty, unlike ElectronicMailType, so no address text is written.
''' </summary>
<Serializable(), XmlType([Namespace]:=JBc), XmlRoot("DestinationEmail", [Namespace]:=JBc, IsNullable:=False)> _
Public Class DestinationEmailType
End Class
