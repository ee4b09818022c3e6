''' <summary>
''' Declares XML-serializable element classes for counts and percentages, each an empty subclass
''' that adds no members and takes all its content from NumericType1 or PercentType. Each class
''' binds that inherited content to one root element name through XmlRoot, and puts both the type
''' and the element in the UBL CommonBasicComponents-2 namespace. XmlSerializer therefore reads and
''' writes the same base data under different element names. The classes share no state and need no
''' call order, and the order of attributes within each list has no effect.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Xml.Serialization.XmlRoot("OrderIntervalDaysNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class OrderIntervalDaysNumericType
    Inherits NumericType1
End Class
''' <summary>
''' MultiplierFactorNumeric adds nothing to NumericType1, so its content and any handling of it live
''' in the base, and a change there affects every numeric element in this file.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("MultiplierFactorNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class MultiplierFactorNumericType
    Inherits NumericType1
End Class
''' <summary>
''' Deserializing a MinimumNumberNumeric root yields exactly the base's content, because the class
''' declares nothing of its own.
''' </summary>
<System.Serializable(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("MinimumNumberNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class MinimumNumberNumericType
    Inherits NumericType1
End Class
''' <summary>
''' XmlType sets only the namespace, so the schema type name comes from the class name; renaming the
''' class changes that type name but not the LineCountNumeric element name.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("LineCountNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class LineCountNumericType
    Inherits NumericType1
End Class
''' <summary>
''' The attributes here are listed in a different order from its neighbours, which has no effect on
''' serialization. Only the XmlRoot name sets this element apart.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Xml.Serialization.XmlRoot("FrozenPeriodDaysNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1")> _
Public Class FrozenPeriodDaysNumericType
    Inherits NumericType1
End Class
''' <summary>
''' DesignerCategory("code") makes Visual Studio open the file as code rather than in a designer.
''' The class still carries only NumericType1's data.
''' </summary>
<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("CalculationSequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class CalculationSequenceNumericType
    Inherits NumericType1
End Class
''' <summary>
''' Serializable permits runtime serialization separately from XmlSerializer. XmlSerializer itself
''' needs the public parameterless constructor that Visual Basic supplies for this empty class.
''' </summary>
<System.Serializable(), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Xml.Serialization.XmlRoot("BudgetYearNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Diagnostics.DebuggerStepThrough()> _
Public Class BudgetYearNumericType
    Inherits NumericType1
End Class
''' <summary>
''' TierRatePercent is the first PercentType subclass. Like the numeric ones it adds no members, so
''' its content is whatever PercentType defines.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("TierRatePercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1")> _
Public Class TierRatePercentType
    Inherits PercentType
End Class
''' <summary>
''' XmlRoot applies only when an instance is the document root. When it is held in another class's
''' property, that property's attributes decide the element name.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("TargetServicePercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class TargetServicePercentType
    Inherits PercentType
End Class
''' <summary>
''' SettlementDiscountPercent narrows only the element name and not the content, so an instance fits
''' anywhere a PercentType is expected.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("SettlementDiscountPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class SettlementDiscountPercentType
    Inherits PercentType
End Class
''' <summary>
''' A serializer built for this type expects a ReliabilityPercent root in this namespace. Giving it
''' any other percent element makes Deserialize throw InvalidOperationException.
''' </summary>
<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("ReliabilityPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class ReliabilityPercentType
    Inherits PercentType
End Class
''' <summary>
''' GeneratedCode marks the class as produced by the xsd tool, so analysis tools treat it as
''' generated. Hand edits may be lost if the classes are produced again.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("PenaltySurchargePercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class PenaltySurchargePercentType
    Inherits PercentType
End Class
''' <summary>
''' Two percent subclasses holding the same base content serialize differently only in their root
''' element name.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlRoot("PaymentPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1")> _
Public Class PaymentPercentType
    Inherits PercentType
End Class
''' <summary>
''' The schema type name follows the class name, while the element name MaximumPercent comes from
''' XmlRoot. Each must be kept in step with the schema on its own.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.Xml.Serialization.XmlRoot("MaximumPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1")> _
Public Class MaximumPercentType
    Inherits PercentType
End Class
''' <summary>
''' With IsNullable:=False, the serializer emits no xsi:nil attribute on a HumidityPercent root.
''' </summary>
<System.Serializable(), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code"), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("HumidityPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False)> _
Public Class HumidityPercentType
    Inherits PercentType
End Class
''' <summary>
''' Any further percent element follows the same pattern: an empty PercentType subclass with its own
''' XmlRoot name in the shared namespace.
''' </summary>
<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.CodeDom.Compiler.GeneratedCode("xsd", "4.0.30319.1"), _
 System.Xml.Serialization.XmlRoot("AirFlowPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=False), _
 System.Xml.Serialization.XmlType([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), _
 System.ComponentModel.DesignerCategory("code")> _
Public Class AirFlowPercentType
    Inherits PercentType
End Class
