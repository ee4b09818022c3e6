' Describes the UBL EnergyWaterSupply aggregate as a class that XmlSerializer can read and write.
' Each public array field becomes a run of sibling elements, written in the order the fields are
' declared.
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("EnergyWaterSupply", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2", IsNullable:=False)> _
Public Class EnergyWaterSupplyType

    ''' <summary>
    ''' XmlElementAttribute on an array writes one ConsumptionReport element per item with no
    ''' wrapping element; a Nothing array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionReport")> _
    Public ConsumptionReport() As ConsumptionReportType

    <System.Xml.Serialization.XmlElementAttribute("EnergyTaxReport")> _
    Public EnergyTaxReport() As EnergyTaxReportType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionAverage")> _
    Public ConsumptionAverage() As ConsumptionAverageType

    ''' <summary>
    ''' The element is named EnergyWaterConsumptionCorrection, although its items are
    ''' ConsumptionCorrectionType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EnergyWaterConsumptionCorrection")> _
    Public EnergyWaterConsumptionCorrection() As ConsumptionCorrectionType
End Class
