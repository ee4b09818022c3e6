''' <summary>
''' Reads one document (header, lines, customer, issuing company) from the tables in
''' PrgCIUS_Schema.sql and fills a CIUS-PT invoice with it.
''' </summary>
Public Class ClsDocExp
    ''' <summary>
    ''' Connection for every query in Ler. SqlDataAdapter.Fill opens it itself if it is closed and
    ''' closes it again afterwards.
    ''' </summary>
    Private m_Cn As SqlClient.SqlConnection
    Private m_Info As ClsRead
    ''' <summary>
    ''' Row set by GetInfoDocumento. LoadDocumento reads ID, ClienteID, Data and DataVencimento from
    ''' it, so GetInfoDocumento must succeed first; if it has not, the access throws, and the
    ''' message ends up in Mensagem.
    ''' </summary>
    Private m_Doc As DataRow

    ''' <summary>
    ''' Text of the last failure from either public method. A later successful call does not clear
    ''' it.
    ''' </summary>
    Public Mensagem As String = ""
    Public DadosXML As String = ""
    Public NumeroTxt As String = ""
    Public Tipo As String = ""
    Public DocSigla As String = ""
    Public DocSerie As String = ""
    Public DocNumero As Integer

    Public Sub New(ByVal Cn As SqlClient.SqlConnection, ByVal Info As ClsRead)
        Me.m_Cn = Cn
        Me.m_Info = Info
    End Sub

    Private Function Ler(ByVal sql As String, Optional ByVal ID As Object = Nothing) As DataTable
        Dim t As New DataTable()
        Using cmd As New SqlClient.SqlCommand(sql, Me.m_Cn)
            If ID IsNot Nothing Then cmd.Parameters.AddWithValue("@ID", ID)
            Using da As New SqlClient.SqlDataAdapter(cmd)
                da.Fill(t)
            End Using
        End Using
        Return t
    End Function

    Public Function GetInfoDocumento(ByVal DocID As Integer) As Boolean
        Try
            Dim t As DataTable = Me.Ler("SELECT ID, Tipo, Sigla, Serie, Numero, Data, DataVencimento, ClienteID FROM Documentos WHERE ID = @ID", DocID)
            If t.Rows.Count = 0 Then
                Me.Mensagem = "Documento não encontrado (ID " & DocID & ")..."
                Return False
            End If
            Me.m_Doc = t.Rows(0)
            ' The Object-to-String and Object-to-Integer conversions throw on DBNull or an
            ' unconvertible value. The Catch below turns that into a False result with the message
            ' in Mensagem.
            Me.Tipo = Me.m_Doc("Tipo")
            Me.DocSigla = Me.m_Doc("Sigla")
            Me.DocSerie = Me.m_Doc("Serie")
            Me.DocNumero = Me.m_Doc("Numero")
            ' For example, Sigla "FT", Serie "A" and Numero 12 give "FT A/12". LoadDocumento uses
            ' this text as the invoice ID and as the ID of the attached PDF reference.
            Me.NumeroTxt = Me.DocSigla & " " & Me.DocSerie & "/" & Me.DocNumero
            Return True
        Catch ex As Exception
            Me.Mensagem = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills Dados from the document read by GetInfoDocumento and sets DadosXML to it as XML.
    ''' Tax subtotals are per VAT rate: the rate applies to the sum of that rate's line amounts.
    ''' </summary>
    Public Function LoadDocumento(ByVal Dados As InvoiceType) As Boolean
        Try
            ' The ORDER BY decides the order of InvoiceLine in the XML.
            Dim Linhas As DataTable = Me.Ler("SELECT Linha, Artigo, Descricao, Quantidade, Unidade, Preco, TaxaIVA FROM DocLinhas WHERE DocID = @ID ORDER BY Linha", Me.m_Doc("ID"))
            Dim Cli As DataTable = Me.Ler("SELECT Nome, NIF, Morada, Localidade, CodigoPostal, Pais, Email FROM Clientes WHERE ID = @ID", Me.m_Doc("ClienteID"))
            ' The issuing company is the Empresa row with the lowest ID.
            Dim Emp As DataTable = Me.Ler("SELECT TOP 1 Nome, NIF, Morada, Localidade, CodigoPostal, Pais, Email FROM Empresa ORDER BY ID")
            ' If any of the three tables is empty, the whole export fails before Dados is touched.
            If Linhas.Rows.Count = 0 Or Cli.Rows.Count = 0 Or Emp.Rows.Count = 0 Then
                Me.Mensagem = "Documento sem linhas, cliente ou empresa..."
                Return False
            End If

            Dados.UBLVersionID = "2.1"
            Dados.CustomizationID = "urn:cen.eu:en16931:2017#compliant#urn:feap.gov.pt:CIUS-PT:2.1.1"
            Dados.ID = New IDType With {.Value = Me.NumeroTxt}
            ' CDate throws on a DBNull date, and the Catch turns that into a False result. The due
            ' date below is optional instead.
            Dados.IssueDate = CDate(Me.m_Doc("Data"))
            If Not IsDBNull(Me.m_Doc("DataVencimento")) Then
                Dados.DueDate = CDate(Me.m_Doc("DataVencimento"))
                ' XmlSerializer writes DueDate only when this Specified flag is True.
                Dados.DueDateSpecified = True
            End If
            Dados.InvoiceTypeCode = "380"
            Dados.DocumentCurrencyCode = "EUR"
            ' The PDF is embedded only when a path is set and the file exists. The whole file is
            ' read into memory, and a read error fails the export through the Catch.
            If Me.m_Info.FilePDFExiste Then
                Dim Anexo As New EmbeddedDocumentBinaryObjectType With {.mimeCode = "application/pdf", .filename = IO.Path.GetFileName(Me.m_Info.FilePDF), .Value = IO.File.ReadAllBytes(Me.m_Info.FilePDF)}
                Dados.AdditionalDocumentReference = {New DocumentReferenceType With {.ID = New IDType With {.Value = Me.NumeroTxt}, .Attachment = New AttachmentType With {.EmbeddedDocumentBinaryObject = Anexo}}}
            End If

            Dim e As DataRow = Emp.Rows(0)
            ' The supplier's NIF goes unprefixed into PartyLegalEntity. The country-prefixed form
            ' goes into PartyTaxScheme through Contribuinte.
            Dados.AccountingSupplierParty = New DordeRel.SupplierPartyType1 With {.Party = New DordeRel.PartySupplierType With {
                .PartyName = New PartyNameType With {.Name = New NameType1 With {.Value = e("Nome")}},
                .PostalAddress = New AddressType1 With {.StreetName = Texto(e("Morada")), .CityName = Texto(e("Localidade")), .PostalZone = Texto(e("CodigoPostal")), .Country = Pais(e("Pais"))},
                .PartyTaxScheme = Contribuinte(e),
                .PartyLegalEntity = New PartyLegalEntityType With {.RegistrationName = e("Nome"), .CompanyID = New CompanyIDType With {.Value = e("NIF")}},
                .Contact = Contacto(e("Email"))}}
            Dim c As DataRow = Cli.Rows(0)
            ' The customer gets no PartyLegalEntity, unlike the supplier.
            Dados.AccountingCustomerParty = New DordeRel.ASSupplierType With {.Party = New DordeRel.ASPartySupplierType With {
                .PartyName = New PartyNameType With {.Name = New NameType1 With {.Value = c("Nome")}},
                .PostalAddress = New AddressType With {.StreetName = Texto(c("Morada")), .CityName = Texto(c("Localidade")), .PostalZone = Texto(c("CodigoPostal")), .Country = Pais(c("Pais"))},
                .PartyTaxScheme = Contribuinte(c),
                .Contact = Contacto(c("Email"))}}

            Dim Lst As New List(Of InvoiceLineType)
            ' Maps each VAT rate to the sum of its rounded line amounts. Being sorted, it yields
            ' the tax subtotals in ascending rate order.
            Dim Bases As New SortedDictionary(Of Decimal, Decimal)
            For Each r As DataRow In Linhas.Rows
                Dim Taxa As Decimal = CDec(r("TaxaIVA"))
                ' Each line amount is rounded to cents before summing, with halves going away from
                ' zero. For example, 3 × 1.335 = 4.005 becomes 4.01.
                Dim Valor As Decimal = Math.Round(CDec(r("Quantidade")) * CDec(r("Preco")), 2, MidpointRounding.AwayFromZero)
                If Not Bases.ContainsKey(Taxa) Then Bases(Taxa) = 0D
                Bases(Taxa) += Valor
                Lst.Add(New InvoiceLineType With {.ID = New IDType With {.Value = CStr(r("Linha"))},
                    .InvoicedQuantity = New InvoicedQuantityType With {.unitCode = r("Unidade"), .Value = CDec(r("Quantidade"))},
                    .LineExtensionAmount = New LineExtensionAmountType With {.currencyID = "EUR", .Value = Valor},
                    .Item = New DordeRel.ItemType1 With {.Name = New NameType1 With {.Value = r("Descricao")},
                        .SellersItemIdentification = New ItemIdentificationType With {.ID = New IDType With {.Value = r("Artigo")}},
                        .ClassifiedTaxCategory = Categoria(Taxa)},
                    .Price = New PriceType With {.PriceAmount = New PriceAmountType With {.currencyID = "EUR", .Value = CDec(r("Preco"))}}})
            Next
            Dados.InvoiceLine = Lst.ToArray()

            Dim Subtotais As New List(Of TaxTotalTypeTaxSubtotal)
            Dim Liquido As Decimal = 0D, Imposto As Decimal = 0D
            For Each b As KeyValuePair(Of Decimal, Decimal) In Bases
                ' Tax is rounded once per rate, not per line. For example, lines of 10.01 and 5.02
                ' at rate 23 give a base of 15.03, and 15.03 × 23 / 100 = 3.4569 rounds to 3.46.
                ' Summing per-line taxes could give a different cent.
                Dim Iva As Decimal = Math.Round(b.Value * b.Key / 100D, 2, MidpointRounding.AwayFromZero)
                Subtotais.Add(New TaxTotalTypeTaxSubtotal With {.TaxableAmount = New TaxableAmountType With {.currencyID = "EUR", .Value = b.Value},
                    .TaxAmount = New TaxAmountType With {.currencyID = "EUR", .Value = Iva}, .TaxCategory = Categoria(b.Key)})
                ' Liquido ends up equal to the sum of all rounded line amounts, because every line
                ' lands in exactly one rate.
                Liquido += b.Value
                Imposto += Iva
            Next
            ' The total tax is the sum of the already rounded subtotals, so it matches them
            ' exactly.
            Dados.TaxTotal = New DordeRel.TaxTotalType1 With {.TaxAmount = New TaxAmountType With {.currencyID = "EUR", .Value = Imposto}, .TaxSubtotal = Subtotais.ToArray()}
            ' No allowances, charges or prepayments are added. So TaxExclusiveAmount equals the
            ' line total, and PayableAmount equals TaxInclusiveAmount.
            Dados.LegalMonetaryTotal = New MonetaryTotalType With {
                .LineExtensionAmount = New LineExtensionAmountType With {.currencyID = "EUR", .Value = Liquido},
                .TaxExclusiveAmount = New TaxExclusiveAmountType With {.currencyID = "EUR", .Value = Liquido},
                .TaxInclusiveAmount = New TaxInclusiveAmountType With {.currencyID = "EUR", .Value = Liquido + Imposto},
                .PayableAmount = New PayableAmountType With {.currencyID = "EUR", .Value = Liquido + Imposto}}

            ' DadosXML changes only on success; a failure leaves its earlier value.
            Me.DadosXML = UBL_Invoice.Serializar(Dados)
            Return True
        Catch ex As Exception
            Me.Mensagem = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returning Nothing for DBNull leaves the property unset, so XmlSerializer omits the element
    ''' instead of failing on the conversion.
    ''' </summary>
    Private Shared Function Texto(ByVal v As Object) As String
        If IsDBNull(v) Then Return Nothing
        Return CStr(v)
    End Function

    ''' <summary>
    ''' A customer or company without an email gets no Contact element at all.
    ''' </summary>
    Private Shared Function Contacto(ByVal Email As Object) As ContactType
        If IsDBNull(Email) Then Return Nothing
        Return New ContactType With {.ElectronicMail = New ElectronicMailType With {.Value = Email}}
    End Function

    Private Shared Function Pais(ByVal v As Object) As DordeRel.CountryType1
        Return New DordeRel.CountryType1 With {.IdentificationCode = New IdentificationCodeType With {.Value = v}}
    End Function

    Private Shared Function Contribuinte(ByVal r As DataRow) As DordeRel.PartyTaxSchemeType1
        ' The country code is glued in front of the NIF. For example, "PT" and "123456789" give
        ' "PT123456789".
        Return New DordeRel.PartyTaxSchemeType1 With {.CompanyID = New CompanyIDType With {.Value = r("Pais") & r("NIF")}, .TaxScheme = IVA()}
    End Function

    Private Shared Function IVA() As DordeRel.TaxSchemeType1
        Return New DordeRel.TaxSchemeType1 With {.ID = New IDType With {.Value = "VAT"}}
    End Function

    ''' <summary>
    ''' VAT category S (standard) for a positive rate, E (exempt) for rate 0.
    ''' </summary>
    Private Shared Function Categoria(ByVal Taxa As Decimal) As TaxCategoryType1
        ' Any rate that is not above zero, including a negative one, gets "E". Percent carries the
        ' rate as stored, such as 23 rather than 0.23.
        Return New TaxCategoryType1 With {.ID = New IDType With {.Value = If(Taxa > 0, "S", "E")}, .Percent = New PercentType1 With {.Value = Taxa}, .TaxScheme = IVA()}
    End Function
End Class
