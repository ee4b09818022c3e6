''' <summary>
''' The cbc measure elements; each adds nothing to MeasureType1 but its cbc element and type
''' name, and the include lists of MeasureType1 and MeasureType name it.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AltitudeMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AltitudeMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' With no TypeName, each type name here is the class name, such as "ChargeableWeightMeasureType"
''' in Cbc. The root element is the class name without "Type".
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ChargeableWeightMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ChargeableWeightMeasureType
    Inherits MeasureType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("GrossTonnageMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class GrossTonnageMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' GrossWeightMeasureType is written as a GrossWeightMeasure root in Cbc, with only what
''' MeasureType1 carries.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("GrossWeightMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class GrossWeightMeasureType
    Inherits MeasureType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LatitudeDegreesMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LatitudeDegreesMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' LatitudeMinutesMeasureType, like LatitudeDegreesMeasureType, only renames the element; no range
''' is checked here.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LatitudeMinutesMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LatitudeMinutesMeasureType
    Inherits MeasureType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' NetTonnageMeasureType adds no members, so its content is whatever MeasureType1 carries.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("NetTonnageMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class NetTonnageMeasureType
    Inherits MeasureType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("NetWeightMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class NetWeightMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' PostEventNotificationDurationMeasureType is the longest root name in this group and still adds
''' no members.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PostEventNotificationDurationMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PostEventNotificationDurationMeasureType
    Inherits MeasureType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("SourceValueMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class SourceValueMeasureType
    Inherits MeasureType1
End Class

''' <summary>
''' TareWeightMeasureType is written as a TareWeightMeasure root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TareWeightMeasure", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TareWeightMeasureType
    Inherits MeasureType1
End Class
