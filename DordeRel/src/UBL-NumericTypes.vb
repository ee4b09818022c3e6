''' <summary>
''' The cbc numeric, rate and percent elements; each adds nothing to its base but its cbc
''' element and type name, and the include lists of its base and of NumericType name it.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LineNumberNumeric", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LineNumberNumericType
    Inherits NumericType1
End Class

''' <summary>
''' Each numeric type's name is the class name in Cbc, such as "MaximumCopiesNumericType". The root
''' element drops "Type".
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumCopiesNumeric", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumCopiesNumericType
    Inherits NumericType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumNumberNumeric", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumNumberNumericType
    Inherits NumericType1
End Class

''' <summary>
''' MaximumPaymentInstructionsNumericType adds nothing to NumericType1.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumPaymentInstructionsNumeric", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumPaymentInstructionsNumericType
    Inherits NumericType1
End Class

''' <summary>
''' The rate types inherit RateType directly rather than RateType1. Each adds only a Cbc element
''' name, for example AmountRate.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("AmountRate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class AmountRateType
    Inherits RateType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CalculationRate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CalculationRateType
    Inherits RateType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("OrderableUnitFactorRate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class OrderableUnitFactorRateType
    Inherits RateType
End Class

''' <summary>
''' SourceCurrencyBaseRateType and TargetCurrencyBaseRateType are separate classes only so that each
''' gets its own element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("SourceCurrencyBaseRate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class SourceCurrencyBaseRateType
    Inherits RateType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TargetCurrencyBaseRate", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TargetCurrencyBaseRateType
    Inherits RateType
End Class

''' <summary>
''' The percent types inherit PercentType directly, not PercentType1, and each adds only its Cbc
''' element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumPercent", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumPercentType
    Inherits PercentType
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ParticipationPercent", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ParticipationPercentType
    Inherits PercentType
End Class

''' <summary>
''' ProgressPercentType is written as a ProgressPercent root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ProgressPercent", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ProgressPercentType
    Inherits PercentType
End Class
