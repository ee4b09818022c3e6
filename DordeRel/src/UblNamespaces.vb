''' <summary>
''' The XML namespaces that InvoiceType and the UBL-*Types.vb classes name in their XmlType, XmlRoot
''' and XmlElement attributes; each must match its schema URN character for character.
''' </summary>
Friend Module UblNamespaces
    Friend Const Inv As String = "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"
    Friend Const Cac As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
    Friend Const Cbc As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
    Friend Const Cct As String = "urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"
    Friend Const JAc As String = "urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2"
    Friend Const JBc As String = "urn:jallanor:names:specification:ubl:schema:xsd:BasicComponents-2"
End Module
