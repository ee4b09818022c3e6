' Carries a tax exchange rate. Serialized as a root, it becomes TaxExchangeRate in the jallanor
' namespace, and its XML type name is ExchangeRateType, not the class name. Its two children are
' OASIS basic components written in field order, source currency before rate.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Data.SqlTypes

<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"),  _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="ExchangeRateType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"),  _
 System.Xml.Serialization.XmlRootAttribute("TaxExchangeRate", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", IsNullable:=false),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class ExchangeRateType1

    ''' <summary>
    ''' Omitted from the XML when Nothing, because the attribute does not set IsNullable.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public SourceCurrencyCode As SourceCurrencyCodeType

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public CalculationRate As CalculationRateType

End Class
