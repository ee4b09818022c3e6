''' <summary>
''' Writes an invoice (Dados) as a UBL 2.1 Invoice XML file.
''' </summary>
Public Class UBL_Invoice
    Public Dados As InvoiceType
    Public Mensagem As String = ""

    Public Function WriteXML(ByVal FileName As String) As Boolean
        Try
            IO.File.WriteAllText(FileName, Serializar(Me.Dados), New Text.UTF8Encoding(False))
            Return True
        Catch ex As Exception
            Me.Mensagem = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The invoice as UTF-8 XML text, with the cac and cbc prefixes for the OASIS components.
    ''' </summary>
    Friend Shared Function Serializar(ByVal Dados As InvoiceType) As String
        Dim ns As New Xml.Serialization.XmlSerializerNamespaces()
        ns.Add("", "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2")
        ns.Add("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")
        ns.Add("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")
        ns.Add("jac", "urn:jallanor:names:specification:ubl:schema:xsd:AggregateComponents-2")
        Using ms As New IO.MemoryStream()
            Using w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, New Xml.XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False), .Indent = True})
                Dim s As New Xml.Serialization.XmlSerializer(GetType(InvoiceType))
                s.Serialize(w, Dados, ns)
            End Using
            Return Text.Encoding.UTF8.GetString(ms.ToArray())
        End Using
    End Function
End Class
