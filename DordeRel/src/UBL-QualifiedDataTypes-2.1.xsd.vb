' Maps elements from the UBL CommonBasicComponents-2 namespace onto .NET classes for
' System.Xml.Serialization.XmlSerializer, with Option Explicit On making any undeclared variable a
' compile error. No class here declares members of its own. Each one derives from QuantityType1 or
' AmountType1 and exists so the serializer can tie a distinct element name and type name to it.
' AmountType1 sits between AmountType and its many amount subtypes and lists them in XmlInclude
' attributes, which is how the serializer learns which derived classes may stand in for it.
' Attributes, not code, decide element names, namespaces and null handling throughout.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization


''' <summary>
''' The class adds nothing to QuantityType1, so its XML content comes wholly from that base. XmlType
''' gives no TypeName, so the schema type name defaults to the class name,
''' MaximumBackorderQuantityType, in the CommonBasicComponents-2 namespace. XmlRoot names the
''' element MaximumBackorderQuantity, so serializing an instance directly yields a root element of
''' that name in that namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("MaximumBackorderQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class MaximumBackorderQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' XmlRoot applies only when an instance is the top object given to XmlSerializer. Where the class
''' is reached as a member of another class, that member's own attributes choose the element name
''' instead. IsNullable false means no xsi:nil marker is written for a null root.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("GasPressureQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class GasPressureQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' SerializableAttribute opts the type into runtime formatter serialization, separately from
''' XmlSerializer. XmlSerializer needs a public parameterless constructor, and VB supplies one
''' implicitly for this empty class only if QuantityType1 has an accessible parameterless
''' constructor.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ExpectedOperatorQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ExpectedOperatorQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' DebuggerStepThroughAttribute makes the debugger step over this class's code, including its
''' implicit constructor, so breakpoints for quantity handling belong in the base or in the calling
''' code.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("DeliveredQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class DeliveredQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' DesignerCategoryAttribute with "code" makes the IDE open this file in the code editor rather
''' than a component designer.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CrewQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class CrewQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' XmlSerializer compares the namespace URI as an exact string. A root element of this name under a
''' namespace that differs in case or by a trailing slash is not matched, and deserialization throws
''' InvalidOperationException.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("CreditedQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class CreditedQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' Element names also match case-sensitively, so a serializer built for this type rejects a root
''' named contentUnitQuantity even though the letters are the same.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ContentUnitQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ContentUnitQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' Serializers are built per root type. For example, New
''' XmlSerializer(GetType(ConsumptionWaterQuantityType)) reads and writes only
''' ConsumptionWaterQuantity roots, and a ConsumptionEnergyQuantity document needs a serializer
''' built for the next class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionWaterQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ConsumptionWaterQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' XmlSerializer builds its mapping by reflection when first constructed for a type. The plain Type
''' constructor caches the result, so reusing that constructor for this class avoids repeated
''' generation cost.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionEnergyQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ConsumptionEnergyQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' Any member added here would be written after the inherited QuantityType1 members, because
''' XmlSerializer emits base-class members before those declared in a derived class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ConsumerUnitQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ConsumerUnitQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' A public read/write field or property added here would become a child element by default unless
''' marked XmlAttribute or XmlIgnore. Leaving the body empty keeps this element's content identical
''' to its base's.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("ChildConsignmentQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class ChildConsignmentQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' On deserialization the serializer creates the instance through its parameterless constructor and
''' then assigns inherited members. With no constructor logic here, the object holds only what the
''' XML supplied plus base defaults.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BatchQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class BatchQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' Because XmlType omits TypeName, renaming this .NET class changes its XML type name. The element
''' name stays BasicConsumedQuantity, because XmlRoot fixes it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BasicConsumedQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class BasicConsumedQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' This quantity type is unrelated by inheritance to BaseAmountType, which is listed under
''' AmountType1 below. The two share only the Base prefix of their names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BaseQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class BaseQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' MaximumBackorderQuantityType at the top of the file is a sibling, not a subclass, of this class.
''' Both derive directly from QuantityType1, so TypeOf x Is BackorderQuantityType is False for a
''' MaximumBackorderQuantityType instance.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("BackorderQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class BackorderQuantityType
    Inherits QuantityType1
    
End Class

''' <summary>
''' Unlike the quantity classes, this class derives from AmountType1 and appears in that class's
''' XmlInclude list. A serializer working through an AmountType1 reference can therefore write an
''' instance with an xsi:type of InsuranceValueAmountType in the CommonBasicComponents-2 namespace
''' and read it back as this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("InsuranceValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2", IsNullable:=false)>  _
Public Class InsuranceValueAmountType
    Inherits AmountType1
    
End Class

''' <summary>
''' TypeName makes the XML type name AmountType in the UnqualifiedDataTypes-2 namespace, so the name
''' AmountType1 never appears in documents. Renaming the .NET class leaves XML unchanged, but
''' editing TypeName or the namespace breaks matching against existing xsi:type values. Each
''' XmlInclude registers one derived class. Serializing a subclass that is not registered through an
''' AmountType1 reference throws InvalidOperationException, so every new amount subtype needs its
''' own entry here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="AmountType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdvertisementAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AllowanceTotalAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountType2)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AnnualAverageAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AverageAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AverageSubsequentContractAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BalanceAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PerUnitAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HigherTenderAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CallExtensionAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeTotalAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CorporateStockAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CorrectionAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CorrectionUnitAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CreditLineAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitLineAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredCarriageValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredCustomsValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InsurancePremiumAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InsuranceValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InventoryValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LiabilityAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineExtensionAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LowerTenderAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PenaltyAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CallBaseAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PrepaidAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredForCarriageValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MarketValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeclaredStatisticsValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumAdvertisementAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumPaidAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaidAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartyCapacityAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTaxAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RequiredFeeAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RoundingAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FeeAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FreeOnBoardValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxExclusiveAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxInclusiveAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxableAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyOnAccountAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableAlternativeAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ThresholdAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalBalanceAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalCreditAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalDebitAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalInvoiceAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPaymentAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTaskAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedOverallContractAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentationFeeAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FaceValueAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PayableRoundingAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SettlementDiscountAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxEnergyBalanceAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransactionCurrencyTaxAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueAmountType))>  _
Public Class AmountType1
    Inherits AmountType
    
End Class
