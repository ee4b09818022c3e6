' Maps UBL measure and quantity values onto classes that XmlSerializer can read and write.
' MeasureType is the only class here with fields: two unit attributes and the decimal element
' text. MeasureType1 adds nothing and re-exposes those fields under the UnqualifiedDataTypes
' namespace. Each element class, such as ValueMeasureType, inherits from MeasureType1 and differs
' only in the element name and namespace its attributes give it. The XmlInclude lists on the two
' bases tell the serializer every derived type up front, so a member declared with a base type can
' carry a derived instance and round-trip it through an xsi:type attribute. QuantityType1 and
' TotalGoodsItemQuantityType follow the same layering for quantities.
Imports System.Xml.Serialization

''' <summary>
''' MeasureType1 is declared with TypeName "MeasureType" so the XML still carries the schema's type
''' name in the UnqualifiedDataTypes namespace, even though the class name has to differ from
''' MeasureType. Without its XmlInclude entries, XmlSerializer throws InvalidOperationException for
''' an unexpected type when a member declared as MeasureType1 holds, say, a GrossWeightMeasureType.
''' The same happens when a document with an xsi:type naming such a class is deserialized.
''' DebuggerStepThrough makes the debugger step over these classes, and DesignerCategory("code")
''' makes Visual Studio open them in the code view.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="MeasureType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseUnitMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ComparedValueMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossTonnageMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossVolumeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeDegreesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeMinutesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LeadTimeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LoadingLengthMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeDegreesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeMinutesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeasureType2)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetNetWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetTonnageMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetVolumeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PostEventNotificationDurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreEventNotificationDurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceValueMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TareWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueMeasureType))> _
Public Class MeasureType1
    Inherits MeasureType
End Class

''' <summary>
''' The root of the measure hierarchy, placed in the core component type namespace. Its include list
''' names MeasureType1 as well as each concrete measure class, so a member declared as MeasureType
''' accepts any of them. When you add a new measure element class, list it here and on MeasureType1,
''' or serializing it through a base-typed member fails at run time.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeasureType1)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AltitudeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseUnitMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ComparedValueMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossTonnageMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossVolumeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrossWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeDegreesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatitudeMinutesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LeadTimeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LoadingLengthMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeDegreesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LongitudeMinutesMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeasureType2)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetNetWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetTonnageMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetVolumeMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NetWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PostEventNotificationDurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreEventNotificationDurationMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceValueMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TareWeightMeasureType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueMeasureType))> _
Public Class MeasureType

    ''' <summary>
    ''' Written as an unitCode attribute on the measure element. A Nothing value leaves the
    ''' attribute out of the output. The normalizedString data type maps it to the schema type, so
    ''' keep tabs and line breaks out of the value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public unitCode As String

    ''' <summary>
    ''' Also written as an attribute and left out when Nothing. It is independent of unitCode:
    ''' nothing here requires the two to be set together.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="normalizedString")> _
    Public unitCodeListVersionID As String

    ''' <summary>
    ''' XmlText makes the number the element's character content, formatted by XmlConvert in
    ''' invariant culture. For example, Value 12.5 with unitCode "KGM" as the root ValueMeasureType
    ''' gives &lt;ValueMeasure unitCode="KGM"&gt;12.5&lt;/ValueMeasure&gt; in the
    ''' CommonBasicComponents namespace, whatever the thread culture. Decimal is a value type, so an
    ''' unset instance writes 0 and reading cannot tell an absent value from zero. Non-numeric text
    ''' fails deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlTextAttribute()> _
    Public Value As Decimal
End Class

''' <summary>
''' The ValueMeasure element. XmlRoot only applies when an instance is passed directly to
''' XmlSerializer; as a member of another class, the member's own attributes choose the element
''' name. IsNullable False means no xsi:nil form is produced for the root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class ValueMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The PreEventNotificationDurationMeasure element. The unit and number pass through unchanged;
''' nothing checks that unitCode names a time unit or that Value is positive.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("PreEventNotificationDurationMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class PreEventNotificationDurationMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The NetVolumeMeasure element. Because its XmlType namespace is CommonBasicComponents, an
''' xsi:type written for it, when it is held in a base-typed member, names NetVolumeMeasureType in
''' that namespace rather than in the base's namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("NetVolumeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class NetVolumeMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The NetNetWeightMeasure element. It appears in the include lists of both MeasureType and
''' MeasureType1, so a member typed as either base can hold it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("NetNetWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class NetNetWeightMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The MinimumMeasure element. Any decimal is accepted, including negatives. No link to
''' MaximumMeasureType enforces that a minimum stays below a maximum; callers pairing the two must
''' check that themselves.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("MinimumMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class MinimumMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The LongitudeMinutesMeasure element. Because Value is Decimal, fractional minutes such as 30.25
''' are stored and written exactly, with no binary rounding. The class itself applies no 0 to 60
''' range check.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("LongitudeMinutesMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class LongitudeMinutesMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The LongitudeDegreesMeasure element. The sign of Value is kept as given, so any east/west
''' convention rests entirely on the sender and receiver.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("LongitudeDegreesMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class LongitudeDegreesMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The LoadingLengthMeasure element. For example, Value 13.6 with unitCode "MTR" serializes as the
''' element text 13.6 with that attribute. Conversion between units is left to callers.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("LoadingLengthMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class LoadingLengthMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The LeadTimeMeasure element. Like the other measure elements, it shares its three fields with
''' every sibling class, so a value can be copied field by field from one measure class to another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("LeadTimeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class LeadTimeMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The GrossVolumeMeasure element. It is distinguished from NetVolumeMeasureType only by its
''' element name; the two have identical fields and serialization.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("GrossVolumeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class GrossVolumeMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The DurationMeasure element. The duration is a plain decimal plus unit code, not a TimeSpan, so
''' no conversion to time arithmetic happens here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("DurationMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class DurationMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The ComparedValueMeasure element. Comparing it with another measure is meaningful only when both
''' carry the same unitCode, since the class does no unit normalization.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ComparedValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class ComparedValueMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The BaseUnitMeasure element. It behaves like the other measure classes: the element name comes
''' from XmlRoot when it is serialized at top level, and the three fields come from MeasureType.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BaseUnitMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class BaseUnitMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' The TotalGoodsItemQuantity element. It declares no members, so its attributes and text come
''' entirely from QuantityType through QuantityType1. It is listed in QuantityType1's include list
''' so that a member declared as QuantityType1 can hold it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("TotalGoodsItemQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class TotalGoodsItemQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' Mirrors MeasureType1 for quantities. TypeName "QuantityType" keeps the schema type name in the
''' UnqualifiedDataTypes namespace while the class name stays unique. It adds no members, so every
''' class in its include list serializes with QuantityType's fields. A new quantity element class
''' must be added to this list, or serializing it through a member typed QuantityType1 fails with an
''' unexpected-type error.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="QuantityType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualTemperatureReductionQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BackorderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BasicConsumedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BatchQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChildConsignmentQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsignmentQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumerUnitQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionEnergyQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionWaterQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentUnitQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CreditedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CrewQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomsTariffQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeliveredQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DifferenceTemperatureReductionQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmployeeQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedConsumedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedOverallContractQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedOperatorQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GasPressureQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoicedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestMeterQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumBackorderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOperatorQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOrderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumVariantQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumBackorderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumInventoryQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumOrderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultipleOrderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NormalTemperatureReductionQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OperatingYearsQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OutstandingQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OversupplyQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PassengerQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PerformanceValueQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreviousMeterQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(QuantityType2)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedElectronicTenderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedForeignTenderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedTenderQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RejectedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReturnableQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SharesNumberQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShortQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetInventoryQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ThresholdQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeDeltaDaysQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalConsumedQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalDeliveredQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalGoodsItemQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalMeteredQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackageQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackagesQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTransportHandlingUnitQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueQuantityType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VarianceQuantityType))> _
Public Class QuantityType1
    Inherits QuantityType
End Class
