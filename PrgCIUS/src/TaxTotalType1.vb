''' <summary>
''' Maps the jallanor TaxTotal element under the schema type name TaxTotalType: one total tax amount
''' followed by any number of subtotals.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="TaxTotalType", [Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2", ElementName:="TaxTotal", IsNullable:=False)> _
Public Class TaxTotalType1

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public TaxAmount As TaxAmountType

    ''' <summary>
    ''' Each array item becomes its own TaxSubtotal element in the jallanor namespace, with no
    ''' wrapper. A null or empty array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxSubtotal")> _
    Public TaxSubtotal() As TaxTotalTypeTaxSubtotal
End Class
