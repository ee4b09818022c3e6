''' <summary>
''' Maps the jallanor TaxExchangeRate element under the schema type name ExchangeRateType. It holds
''' a source currency code and a calculation rate, both from CommonBasicComponents. XmlSerializer
''' writes fields in declaration order, so SourceCurrencyCode comes before CalculationRate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ExchangeRateType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="TaxExchangeRate", IsNullable:=False)> _
Public Class ExchangeRateType1

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public SourceCurrencyCode As SourceCurrencyCodeType

    ''' <summary>
    ''' If the rate is null, this element is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public CalculationRate As CalculationRateType
End Class
