' Maps the jallanor WithholdingTaxTotal element: a total tax amount from CommonBasicComponents
' followed by its subtotals.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Shaped like TaxTotalType1, but with its own root name and WTTaxTotalTypeTaxSubtotal entries. It
''' sets no TypeName, so its schema type name is the class name.
''' </summary>
<GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
SerializableAttribute(), _
DebuggerStepThroughAttribute(), _
DesignerCategoryAttribute("code"), _
XmlTypeAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="WithholdingTaxTotal", IsNullable:=False)> _
Public Class WTTaxTotalType

    <XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public TaxAmount As TaxAmountType

    ''' <summary>
    ''' The entries repeat without a wrapper, in the jallanor namespace. A null array writes none.
    ''' </summary>
    <XmlElement("TaxSubtotal")> _
    Public TaxSubtotal() As WTTaxTotalTypeTaxSubtotal
End Class
