''' <summary>
''' Drives PrgCIUS's export form and ClsDocExp against a freshly seeded database and checks the UBL
''' XML they produce. NovaBase loads the schema, then one company, one customer, one invoice and one
''' credit note through the parameterised Exec and Linha. Abrir shows frmExport non-modally, with a
''' timer that closes any modal window it opens, so button clicks never block the test. The form
''' tests check labels and buttons for an invoice, an unsupported type, an unknown ID and a failed
''' connection. The last test calls ClsDocExp directly to check VAT per rate and a missing PDF.
''' </summary>
Public Class ExportTests
    Private Const Cbc As String = "{urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2}"

    ''' <summary>
    ''' A new database with the part's schema, the issuing company, one customer, invoice 1
    ''' (FT A/7: 2 x 10.00 at 23% and 3 x 5.55 at 6%) and credit note 2 (NC A/3).
    ''' </summary>
    Private Shared Function NovaBase() As String
        ' A GUID-based database name per call; the full connection string is returned so callers
        ' can open it or hand it to the form.
        Dim sConn As String = "SERVER=127.0.0.1,14330;DATABASE=cius" & Guid.NewGuid().ToString("N") & ";UID=sa;PWD=x"
        Using cn As New SqlClient.SqlConnection(sConn)
            cn.Open()
            Exec(cn, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PrgCIUS_Schema.sql")))
            Exec(cn, "INSERT INTO Empresa (ID, Nome, NIF, Morada, Localidade, CodigoPostal, Pais, Email) VALUES (1, @p0, @p1, @p2, @p3, @p4, @p5, @p6)", "Empresa Lda", "500000000", "Rua A", "Lisboa", "1000-001", "PT", "a@a.pt")
            Exec(cn, "INSERT INTO Clientes (ID, Nome, NIF, Morada, Localidade, CodigoPostal, Pais, Email) VALUES (5, @p0, @p1, @p2, @p3, @p4, @p5, NULL)", "Cliente SA", "501000000", "Rua B", "Porto", "4000-001", "PT")
            ' @p1 appears twice, so Tipo and Sigla both hold "FT". Document 1 has a due date;
            ' document 2 has none.
            Exec(cn, "INSERT INTO Documentos (ID, Tipo, Sigla, Serie, Numero, Data, DataVencimento, ClienteID) VALUES (@p0, @p1, @p1, 'A', @p2, @p3, @p3, 5)", 1, "FT", 7, New Date(2024, 3, 1))
            Exec(cn, "INSERT INTO Documentos (ID, Tipo, Sigla, Serie, Numero, Data, DataVencimento, ClienteID) VALUES (@p0, @p1, @p1, 'A', @p2, @p3, NULL, 5)", 2, "NC", 3, New Date(2024, 3, 2))
            ' Only invoice 1 gets lines: 2 x 10.00 = 20.00 at 23% and 3 x 5.55 = 16.65 at 6%.
            Linha(cn, 1, 1, 2D, 10D, 23D)
            Linha(cn, 1, 2, 3D, 5.55D, 6D)
        End Using
        Return sConn
    End Function

    Private Shared Sub Exec(ByVal cn As SqlClient.SqlConnection, ByVal sql As String, ByVal ParamArray v() As Object)
        Using cmd As New SqlClient.SqlCommand(sql, cn)
            For i As Integer = 0 To v.Length - 1
                ' Values bind in order as @p0, @p1 and so on, and AddWithValue takes each SQL type
                ' from the .NET value.
                cmd.Parameters.AddWithValue("@p" & i, v(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub Linha(ByVal cn As SqlClient.SqlConnection, ByVal Doc As Integer, ByVal n As Integer, ByVal q As Decimal, ByVal p As Decimal, ByVal iva As Decimal)
        ' Every line uses unit H87, and its article code and description are built from the line
        ' number.
        Exec(cn, "INSERT INTO DocLinhas (DocID, Linha, Artigo, Descricao, Quantidade, Unidade, Preco, TaxaIVA) VALUES (@p0, @p1, @p2, @p3, @p4, 'H87', @p5, @p6)", Doc, n, "ART" & n, "Artigo " & n, q, p, iva)
    End Sub

    ''' <summary>
    ''' Shows the form and closes any other window (message box, file dialog) it opens modally.
    ''' </summary>
    Private Shared Function Abrir(ByVal sConn As String, ByVal info As PrgCIUS.ClsRead) As PrgCIUS.frmExport
        Dim f As New PrgCIUS.frmExport(sConn, info)
        ' A WinForms timer ticks on the UI thread. Every 200 ms it closes each modal form in
        ' OpenForms, looping over a copied list because closing changes the collection.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If o.Modal Then o.Close()
                               Next
                           End Sub
        ' Disposing the form disposes the timer, so it stops ticking once the form is gone.
        AddHandler f.Disposed, Sub() t.Dispose()
        t.Start()
        f.Show()
        ' DoEvents lets the form finish its startup work before the caller reads its controls.
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub FaturaExportaComPdf()
        Dim pdf As String = IO.Path.GetTempFileName()
        ' A fixed short byte sequence stands as the PDF, so the embedded attachment can be
        ' compared byte for byte.
        IO.File.WriteAllBytes(pdf, {37, 80, 68, 70, 1, 2, 3})
        Dim xml As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")
        Dim f = Abrir(NovaBase(), New PrgCIUS.ClsRead With {.DocID = 1, .FilePDF = pdf})
        Assert.Equal("FT A/7", f.Controls("lblDoc").Text)
        Dim btFile As Button = f.Controls("bt_File")
        Assert.True(btFile.Enabled)
        ' The click opens the save dialog, which the timer closes. Its proposed name, read through
        ' the non-public oSave property, is sigla_serie_number padded to six digits:
        ' "FT_A_000007.xml".
        btFile.PerformClick()
        Dim oSave As SaveFileDialog = f.GetType().GetProperty("oSave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        Assert.Equal("FT_A_000007.xml", IO.Path.GetFileName(oSave.FileName))

        ' The form holds the chosen path in lblNome, as the save dialog leaves it.
        f.Controls("lblNome").Text = xml
        ' bt_Export is enabled by hand because the dialog was closed by the timer, not confirmed.
        f.Controls("bt_Export").Enabled = True
        CType(f.Controls("bt_Export"), Button).PerformClick()
        ' A finished export closes and disposes the form.
        Assert.True(f.IsDisposed)

        Dim d As XDocument = XDocument.Load(xml)
        ' v returns the decimal value of every descendant with the given CBC name, in document
        ' order.
        Dim v = Function(e As XElement, n As String) e.Descendants(Cbc & n).Select(Function(x) CDec(x)).ToArray()
        Assert.Equal("FT A/7", d.Root.Element(Cbc & "ID").Value)
        ' The line totals are 2 x 10.00 = 20.00 and 3 x 5.55 = 16.65.
        Assert.Equal({20D, 16.65D}, d.Root.Elements().Where(Function(e) e.Name.LocalName = "InvoiceLine").Select(Function(e) v(e, "LineExtensionAmount")(0)))
        Dim tt As XElement = d.Root.Elements().Single(Function(e) e.Name.LocalName = "TaxTotal")
        ' Subtotals come 6% first. The tax amounts list the total first, then 16.65 x 6% = 0.999,
        ' which rounds to 1.00, then 20.00 x 23% = 4.60, giving the total 5.60.
        Assert.Equal({16.65D, 20D}, v(tt, "TaxableAmount"))
        Assert.Equal({5.6D, 1D, 4.6D}, v(tt, "TaxAmount"))
        Assert.Equal({6D, 23D}, v(tt, "Percent"))
        ' In order: line total 36.65, tax-exclusive 36.65, tax-inclusive 36.65 + 5.60 = 42.25,
        ' payable 42.25.
        Assert.Equal({36.65D, 36.65D, 42.25D, 42.25D}, d.Root.Elements().Single(Function(e) e.Name.LocalName = "LegalMonetaryTotal").Elements().Select(Function(x) CDec(x)))
        Dim anexo = d.Descendants(Cbc & "EmbeddedDocumentBinaryObject").Single()
        Assert.Equal("application/pdf", anexo.Attribute("mimeCode").Value)
        Assert.Equal(IO.File.ReadAllBytes(pdf), Convert.FromBase64String(anexo.Value))
    End Sub

    <Fact>
    Public Sub OutroTipoRecusado()
        Dim f = Abrir(NovaBase(), New PrgCIUS.ClsRead With {.DocID = 2})
        ' A credit note is refused with its type in the message, and no file can be chosen.
        Assert.Equal("NC tipo de exportação não disponível...", f.Controls("lblInfo").Text)
        Assert.False(f.Controls("bt_File").Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub DocumentoDesconhecidoEmVermelho()
        Dim f = Abrir(NovaBase(), New PrgCIUS.ClsRead With {.DocID = 99})
        Assert.Equal("Documento não encontrado (ID 99)...", f.Controls("lblInfo").Text)
        Assert.Equal(Drawing.Color.Red, f.Controls("lblInfo").BackColor)
        Assert.False(f.Controls("bt_File").Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub LigacaoFalhadaEmVermelho()
        ' Port 1 with a 2-second timeout makes the connection fail quickly; the text only has to
        ' differ from the initial "...".
        Dim f = Abrir("SERVER=127.0.0.1,1;DATABASE=x;UID=sa;PWD=x;Connect Timeout=2", New PrgCIUS.ClsRead With {.DocID = 1})
        Assert.Equal(Drawing.Color.Red, f.Controls("lblInfo").BackColor)
        Assert.NotEqual("...", f.Controls("lblInfo").Text)
        Assert.False(f.Controls("bt_File").Enabled Or f.Controls("bt_Export").Enabled)
        f.Close()
    End Sub

    ''' <summary>
    ''' VAT is rounded once per rate on the sum of its lines (0.10 + 0.10 at 23% gives 0.05, not
    ''' 0.02 + 0.02); lines of one rate join one subtotal even when not adjacent; a PDF path that
    ''' does not exist embeds nothing.
    ''' </summary>
    <Fact>
    Public Sub IvaPorTaxaESemPdf()
        Using cn As New SqlClient.SqlConnection(NovaBase())
            cn.Open()
            Linha(cn, 1, 3, 1D, 0.1D, 23D)
            Linha(cn, 1, 4, 1D, 0.1D, 23D)
            Dim o As New PrgCIUS.ClsDocExp(cn, New PrgCIUS.ClsRead With {.DocID = 1, .FilePDF = "/nao/existe.pdf"})
            Assert.True(o.GetInfoDocumento(1))
            Dim inv As New DordeRel.InvoiceType()
            Assert.True(o.LoadDocumento(inv), o.Mensagem)
            ' A PDF path that does not exist leaves AdditionalDocumentReference unset rather than
            ' empty.
            Assert.Null(inv.AdditionalDocumentReference)
            Assert.Equal(2, inv.TaxTotal.TaxSubtotal.Length)
            Dim s23 = inv.TaxTotal.TaxSubtotal.Single(Function(s) s.TaxCategory.Percent.Value = 23D)
            Assert.Equal(20.2D, s23.TaxableAmount.Value)
            Assert.Equal(4.65D, s23.TaxAmount.Value)
            ' Total VAT is 4.65 + 1.00 = 5.65, and payable is 36.85 + 5.65 = 42.50.
            Assert.Equal(5.65D, inv.TaxTotal.TaxAmount.Value)
            Assert.Equal(42.5D, inv.LegalMonetaryTotal.PayableAmount.Value)
        End Using
    End Sub
End Class
