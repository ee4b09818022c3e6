''' <summary>
''' The cbc quantity elements; each adds nothing to QuantityType1 but its cbc element and type
''' name, and QuantityType1's XmlInclude list names it.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ActualTemperatureReductionQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ActualTemperatureReductionQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' Each type here is named after its class in Cbc, such as "ChargeableQuantityType". The root
''' element is that name without "Type".
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ChargeableQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ChargeableQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ConsignmentQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ConsignmentQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' CustomsTariffQuantityType adds nothing to QuantityType1, so its content is whatever
''' QuantityType1 carries.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("CustomsTariffQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class CustomsTariffQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DebitedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DebitedQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' DifferenceTemperatureReductionQuantityType is a separate class from
''' ActualTemperatureReductionQuantityType only for its element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("DifferenceTemperatureReductionQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class DifferenceTemperatureReductionQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EmployeeQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EmployeeQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' EstimatedConsumedQuantityType is written as an EstimatedConsumedQuantity root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EstimatedConsumedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EstimatedConsumedQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("EstimatedOverallContractQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class EstimatedOverallContractQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ExpectedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ExpectedQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' InvoicedQuantityType is the type of InvoiceLineType.InvoicedQuantity. That field names this
''' class exactly, so no xsi:type is needed when it is written there.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("InvoicedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class InvoicedQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' LatestMeterQuantityType and PreviousMeterQuantityType are distinct classes that differ only in
''' element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("LatestMeterQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class LatestMeterQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumOperatorQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumOperatorQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumOrderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumOrderQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' MaximumQuantityType and MinimumQuantityType each add only their Cbc element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MaximumVariantQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MaximumVariantQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumBackorderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumBackorderQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' MinimumInventoryQuantityType is written as a MinimumInventoryQuantity root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumInventoryQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumInventoryQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumOrderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumOrderQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MinimumQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MinimumQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' MultipleOrderQuantityType adds nothing to QuantityType1 and sets no rule on its value.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("MultipleOrderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class MultipleOrderQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("NormalTemperatureReductionQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class NormalTemperatureReductionQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' OperatingYearsQuantityType only renames the element; the number's range is not checked here.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("OperatingYearsQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class OperatingYearsQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("OutstandingQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class OutstandingQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("OversupplyQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class OversupplyQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' PackQuantityType is written as a PackQuantity root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PackQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PackQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PassengerQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PassengerQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PerformanceValueQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PerformanceValueQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' PreviousMeterQuantityType has no members, so it cannot hold anything beyond QuantityType1.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("PreviousMeterQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class PreviousMeterQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ReceivedElectronicTenderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ReceivedElectronicTenderQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ReceivedForeignTenderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ReceivedForeignTenderQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' ReceivedQuantityType is one of four Received classes, each separate only for its element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ReceivedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ReceivedQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ReceivedTenderQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ReceivedTenderQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("RejectedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class RejectedQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' ReturnableQuantityType is written as a ReturnableQuantity root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ReturnableQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ReturnableQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("SharesNumberQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class SharesNumberQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ShortQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ShortQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' TargetInventoryQuantityType adds nothing to QuantityType1.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TargetInventoryQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TargetInventoryQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ThresholdQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ThresholdQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' TimeDeltaDaysQuantityType only renames the element; the unit still comes from whatever
''' QuantityType1 carries.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TimeDeltaDaysQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TimeDeltaDaysQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalConsumedQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalConsumedQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalDeliveredQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalDeliveredQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' TotalMeteredQuantityType is one of six Total classes that differ only by element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalMeteredQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalMeteredQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalPackageQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalPackageQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' TotalPackagesQuantityType and TotalPackageQuantityType are separate classes with separate roots,
''' differing by one letter in the element name.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalPackagesQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalPackagesQuantityType
    Inherits QuantityType1
End Class

<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("TotalTransportHandlingUnitQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class TotalTransportHandlingUnitQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' ValueQuantityType is written as a ValueQuantity root in Cbc.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("ValueQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class ValueQuantityType
    Inherits QuantityType1
End Class

''' <summary>
''' VarianceQuantityType, like the rest of this group, carries only what QuantityType1 defines.
''' </summary>
<Serializable(), XmlType([Namespace]:=Cbc), XmlRoot("VarianceQuantity", [Namespace]:=Cbc, IsNullable:=False)> _
Public Class VarianceQuantityType
    Inherits QuantityType1
End Class
