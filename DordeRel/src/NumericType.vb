' Maps UBL and UN/CEFACT numeric values onto classes that XmlSerializer reads and writes, all
' sharing one decimal value and one optional format attribute declared on NumericType. The
' subclasses add no members: each one differs only in the XML namespace, the type name and, for
' leaf types, the root element name its attributes give it. XmlInclude lists on the base and
' intermediate classes let the serializer accept a subclass wherever a field is declared as the
' wider type. A leaf class then travels as that base type's element carrying an xsi:type marker,
' or as its own named root element.
Imports System.Xml.Serialization

#Region "Numeric"

''' <summary>
''' Root of every numeric type here, mapped to the UN/CEFACT CoreComponentTypeSchemaModule namespace
''' rather than a UBL one. Its XmlInclude list names the intermediate classes and also the leaf
''' classes directly, so a serializer built for NumericType can handle any of them without first
''' being told about PercentType, RateType or NumericType1. For example, if a field declared as
''' NumericType holds a WeightNumericType, the element is written with xsi:type="WeightNumericType"
''' qualified by the CommonBasicComponents namespace. If a runtime subclass is missing from this
''' list, XmlSerializer throws InvalidOperationException saying the type was not expected. The
''' GeneratedCode, DebuggerStepThrough and DesignerCategory attributes do not change the XML and
''' serve only tooling and the debugger.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetCurrencyBaseRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceCurrencyBaseRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BudgetYearNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationSequenceNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FrozenPeriodDaysNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineCountNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumCopiesNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPaymentInstructionsNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultiplierFactorNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderIntervalDaysNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderQuantityIncrementNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackSizeNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReminderSequenceNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResidentOccupantsNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SequenceNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WeightNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NumericType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AirFlowPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HumidityPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartecipationPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ParticipationPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltySurchargePercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PercentType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProgressPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReliabilityPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SettlementDiscountPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetServicePercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TierRatePercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderableUnitFactorRateType))>
Public Class NumericType

#Region "attributes"

    ''' <summary>
    ''' Written as an unqualified XML attribute named format on the value's element. When the field
    ''' is Nothing, XmlSerializer omits the attribute entirely instead of writing an empty one, and
    ''' reading an element without it leaves the field Nothing. No code here checks the string or
    ''' applies it to Value, so the two fields are carried independently.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public format As String

#End Region

#Region "value"

    ''' <summary>
    ''' Becomes the element's text content, so the element has no child elements and the number sits
    ''' directly between its tags. The serializer converts it with XmlConvert, which is
    ''' culture-invariant: 12.5 is written as 12.5 under any locale, and a comma is not read as a
    ''' decimal separator. Decimal keeps its scale, so 12.50 read in comes back out as 12.50 rather
    ''' than 12.5. Because Decimal is a value type, a new instance that has not been assigned holds
    ''' 0 and is written as 0.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Value As Decimal

#End Region

End Class

#End Region

#Region "percent"

#Region "partecipation"

''' <summary>
''' QUALIFIED
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="PartecipationPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class PartecipationPercentType
    Inherits PercentType

End Class

#End Region

''' <summary>
''' Intermediate class for percent values, in the UBL UnqualifiedDataTypes namespace. It adds
''' nothing to NumericType, so its instances still carry only format and Value. Its own XmlInclude
''' list lets a serializer built for PercentType resolve the percent subclasses.
''' PartecipationPercentType, in the region above, inherits from this class and gives its root
''' element the name PartecipationPercent in the CommonBasicComponents namespace.
''' ParticipationPercentType is listed as well, and the two are separate CLR types with separate XML
''' names, so neither is read in place of the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SettlementDiscountPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartecipationPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProgressPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TierRatePercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AirFlowPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ParticipationPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HumidityPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PercentType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltySurchargePercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReliabilityPercentType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetServicePercentType))>
Public Class PercentType
    Inherits NumericType

End Class

#End Region

#Region "amount"

''' <summary>
''' Intermediate class for rate values in the UnqualifiedDataTypes namespace, registering the rate
''' subclasses, including RateType1, for serializers built on RateType. It has the same XML type
''' name as the class it maps, and NumericType also registers it by name. A field declared as
''' NumericType that holds a RateType is therefore written with xsi:type RateType in the
''' UnqualifiedDataTypes namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderableUnitFactorRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetCurrencyBaseRateType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceCurrencyBaseRateType))>
Public Class RateType
    Inherits NumericType

End Class

''' <summary>
''' The TypeName override makes the XML type name ValueType while the CLR class is ValueType1, so
''' xsi:type markers read ValueType. No XmlInclude list appears here, so nothing is registered
''' beneath it at this level, and it is reachable polymorphically because NumericType lists it.
''' Renaming the class is safe for the XML only while the TypeName override stays in place.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ValueType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2")>
Public Class ValueType1
    Inherits NumericType

End Class

#End Region

#Region "package"

''' <summary>
''' Maps to the XML type name NumericType in the UBL UnqualifiedDataTypes namespace, whereas the CLR
''' root NumericType maps to the CoreComponentTypeSchemaModule namespace. The two XML names
''' therefore stay distinct because their namespaces differ. Changing either namespace or dropping
''' this TypeName override would give both types the same qualified name, and XmlSerializer would
''' then be unable to tell them apart. Six classes below (WeightNumericType, SequenceNumericType,
''' ResidentOccupantsNumericType, ReminderSequenceNumericType, PackSizeNumericType and
''' OrderQuantityIncrementNumericType) inherit from it. Each places its XML type in the
''' CommonBasicComponents namespace and sets a root element name, for example WeightNumeric.
''' Serialized as a document root, a WeightNumericType with Value 12.5 and no format becomes a
''' WeightNumeric element in that namespace whose text is 12.5. With IsNullable set to False, that
''' root is written without xsi:nil handling.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="NumericType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderQuantityIncrementNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPaymentInstructionsNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineCountNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackSizeNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReminderSequenceNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultiplierFactorNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderIntervalDaysNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResidentOccupantsNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SequenceNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FrozenPeriodDaysNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WeightNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumCopiesNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumNumberNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BudgetYearNumericType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationSequenceNumericType))>
Public Class NumericType1
    Inherits NumericType

End Class

#End Region

#Region "common components"

#Region "weight"

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="WeightNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class WeightNumericType
    Inherits NumericType1

End Class

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="SequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class SequenceNumericType
    Inherits NumericType1

End Class

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="ResidentOccupantsNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class ResidentOccupantsNumericType
    Inherits NumericType1

End Class

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="ReminderSequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class ReminderSequenceNumericType
    Inherits NumericType1

End Class

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="PackSizeNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class PackSizeNumericType
    Inherits NumericType1

End Class

''' <summary>
''' QUALIFIED
''' </summary>
<System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute(ElementName:="OrderQuantityIncrementNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)>
Public Class OrderQuantityIncrementNumericType
    Inherits NumericType1

End Class

#End Region

#End Region
