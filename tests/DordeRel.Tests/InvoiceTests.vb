''' <summary>
''' Builds a complete UBL invoice object from small factories (tax category, line, subtotal),
''' serializes it with XmlSerializer, and checks both the XML text and the object read back from it.
''' Fatura and Escrever are Friend Shared so other test code can reuse them. The first test checks
''' the root name, the date format and the embedded attachment, then compares parties, subtotals and
''' lines as colon-joined strings. The second test walks every descendant and checks that elements
''' with children sit in an aggregate namespace and text-only ones in a basic namespace. The third
''' test finds exported subclasses missing from their base's XmlInclude list and builds one
''' serializer over all non-anonymous types.
''' </summary>
Public Class InvoiceTests

    Const Cbc = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"

    Private Shared Function Categoria(id As String, taxa As Decimal) As TaxCategoryType1
        Return New TaxCategoryType1 With {.ID = New IDType With {.Value = id},
            .Percent = New PercentType1 With {.Value = taxa},
            .TaxScheme = New TaxSchemeType1 With {.ID = New IDType With {.Value = "VAT"}}}
    End Function

    Private Shared Function Linha(n As Integer, nome As String, qt As Decimal, preco As Decimal, iva As TaxCategoryType1) As InvoiceLineType
        Return New InvoiceLineType With {.ID = New IDType With {.Value = n.ToString()},
            .InvoicedQuantity = New InvoicedQuantityType With {.unitCode = "C62", .Value = qt},
            .LineExtensionAmount = New LineExtensionAmountType With {.currencyID = "EUR", .Value = qt * preco},
            .Item = New ItemType1 With {.Name = New NameType1 With {.Value = nome}, .ClassifiedTaxCategory = iva},
            .Price = New PriceType With {.PriceAmount = New PriceAmountType With {.currencyID = "EUR", .Value = preco}}}
    End Function

    Private Shared Function Subtotal(base As Decimal, imposto As Decimal, iva As TaxCategoryType1) As TaxTotalTypeTaxSubtotal
        Return New TaxTotalTypeTaxSubtotal With {
            .TaxableAmount = New TaxableAmountType With {.currencyID = "EUR", .Value = base},
            .TaxAmount = New TaxAmountType With {.currencyID = "EUR", .Value = imposto}, .TaxCategory = iva}
    End Function

    ''' <summary>An invoice with two lines at 23% and 6% VAT and an embedded PDF.</summary>
    Friend Shared Function Fatura() As InvoiceType
        Dim pais = New CountryType1 With {.IdentificationCode = New IdentificationCodeType With {.Value = "PT"}}
        Return New InvoiceType With {
            .UBLVersionID = "2.1", .CustomizationID = "urn:cen.eu:en16931:2017#compliant#urn:feap.gov.pt:CIUS-PT:2.1.1",
            .ID = New IDType With {.Value = "FT A/7"}, .IssueDate = New Date(2024, 3, 15),
            .DueDate = New Date(2024, 4, 14), .DueDateSpecified = True, .InvoiceTypeCode = "380",
            .DocumentCurrencyCode = "EUR",
            .AdditionalDocumentReference = {New DocumentReferenceType With {.ID = New IDType With {.Value = "FT A/7"},
                .Attachment = New AttachmentType With {.EmbeddedDocumentBinaryObject = New EmbeddedDocumentBinaryObjectType With {
                    .mimeCode = "application/pdf", .filename = "FT_A_000007.pdf", .Value = {1, 2, 3}}}}},
            .AccountingSupplierParty = New SupplierPartyType1 With {.Party = New PartySupplierType With {
                .PartyName = New PartyNameType With {.Name = New NameType1 With {.Value = "Empresa, Lda"}},
                .PostalAddress = New AddressType1 With {.StreetName = "Rua A 1", .CityName = "Porto", .PostalZone = "4000-001", .Country = pais},
                .PartyTaxScheme = New PartyTaxSchemeType1 With {.CompanyID = New CompanyIDType With {.Value = "PT500000000"},
                    .TaxScheme = New TaxSchemeType1 With {.ID = New IDType With {.Value = "VAT"}}},
                .PartyLegalEntity = New PartyLegalEntityType With {.RegistrationName = "Empresa, Lda"}}},
            .AccountingCustomerParty = New ASSupplierType With {.Party = New ASPartySupplierType With {
                .PartyName = New PartyNameType With {.Name = New NameType1 With {.Value = "Cliente SA"}},
                .PostalAddress = New AddressType With {.CityName = "Lisboa", .Country = pais}}},
            .TaxTotal = New TaxTotalType1 With {.TaxAmount = New TaxAmountType With {.currencyID = "EUR", .Value = 23.6D},
                .TaxSubtotal = {Subtotal(100D, 23D, Categoria("S", 23D)), Subtotal(10D, 0.6D, Categoria("AA", 6D))}},
            .LegalMonetaryTotal = New MonetaryTotalType With {
                .LineExtensionAmount = New LineExtensionAmountType With {.currencyID = "EUR", .Value = 110D},
                .TaxExclusiveAmount = New TaxExclusiveAmountType With {.currencyID = "EUR", .Value = 110D},
                .TaxInclusiveAmount = New TaxInclusiveAmountType With {.currencyID = "EUR", .Value = 133.6D},
                .PayableAmount = New PayableAmountType With {.currencyID = "EUR", .Value = 133.6D}},
            .InvoiceLine = {Linha(1, "Artigo A", 2D, 50D, Categoria("S", 23D)), Linha(2, "Artigo B", 4D, 2.5D, Categoria("AA", 6D))}}
    End Function

    Friend Shared Function Escrever(f As InvoiceType) As String
        Dim w As New IO.StringWriter()
        Dim ser As New XmlSerializer(GetType(InvoiceType))
        ser.Serialize(w, f)
        Return w.ToString()
    End Function

    <Fact>
    Public Sub FaturaComDuasTaxasEscreveUblELeDeVolta()
        Dim xml = Escrever(Fatura())
        Dim raiz = XDocument.Parse(xml).Root
        Assert.Equal(XName.Get("Invoice", "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"), raiz.Name)
        Assert.Equal("2024-03-15", raiz.Element(XName.Get("IssueDate", Cbc)).Value)
        Dim pdf = raiz.Descendants(XName.Get("EmbeddedDocumentBinaryObject", Cbc)).Single()
        Assert.Equal("AQID", pdf.Value)
        Assert.Equal("application/pdf", pdf.Attribute("mimeCode").Value)

        Dim f As InvoiceType = New XmlSerializer(GetType(InvoiceType)).Deserialize(New IO.StringReader(xml))
        Assert.Equal("FT A/7", f.ID.Value)
        Assert.Equal(New Date(2024, 4, 14), f.DueDate)
        Assert.Equal(New Byte() {1, 2, 3}, f.AdditionalDocumentReference(0).Attachment.EmbeddedDocumentBinaryObject.Value)
        Assert.Equal("FT_A_000007.pdf", f.AdditionalDocumentReference(0).Attachment.EmbeddedDocumentBinaryObject.filename)
        Assert.Equal("Empresa, Lda", f.AccountingSupplierParty.Party.PartyName.Name.Value)
        Assert.Equal("PT", f.AccountingSupplierParty.Party.PostalAddress.Country.IdentificationCode.Value)
        Assert.Equal("PT500000000", f.AccountingSupplierParty.Party.PartyTaxScheme.CompanyID.Value)
        Assert.Equal("Lisboa", f.AccountingCustomerParty.Party.PostalAddress.CityName)
        Assert.Equal({"S:23:100:23", "AA:6:10:0.6"}, f.TaxTotal.TaxSubtotal.Select(Function(s) String.Join(":",
            s.TaxCategory.ID.Value, s.TaxCategory.Percent.Value, s.TaxableAmount.Value, s.TaxAmount.Value)))
        Assert.Equal(23.6D, f.TaxTotal.TaxAmount.Value)
        Assert.Equal(133.6D, f.LegalMonetaryTotal.PayableAmount.Value)
        Assert.Equal("EUR", f.LegalMonetaryTotal.TaxInclusiveAmount.currencyID)
        Assert.Equal({"1:Artigo A:2:C62:100:50:23", "2:Artigo B:4:C62:10.0:2.5:6"}, f.InvoiceLine.Select(Function(l) String.Join(":",
            l.ID.Value, l.Item.Name.Value, l.InvoicedQuantity.Value, l.InvoicedQuantity.unitCode, l.LineExtensionAmount.Value,
            l.Price.PriceAmount.Value, l.Item.ClassifiedTaxCategory.Percent.Value)))
    End Sub

    ''' <summary>
    ''' UBL writes every element that holds only text (a basic component) in a BasicComponents
    ''' namespace and every element with child elements in an AggregateComponents one; a member
    ''' left without its Namespace lands in its class's namespace and is not read back by UBL readers.
    ''' </summary>
    <Fact>
    Public Sub CadaElementoNoSeuNamespace()
        For Each e In XDocument.Parse(Escrever(Fatura())).Root.Descendants()
            Dim ns = e.Name.NamespaceName
            If e.HasElements Then
                Assert.True(ns.EndsWith(":AggregateComponents-2") OrElse ns.EndsWith(":CommonAggregateComponents-2"), e.Name.ToString())
            Else
                Assert.True(ns.EndsWith(":BasicComponents-2") OrElse ns.EndsWith(":CommonBasicComponents-2"), e.Name.ToString())
            End If
        Next
    End Sub

    ''' <summary>
    ''' XmlSerializer finds a subclass only through its base's XmlInclude list, and fails when two
    ''' classes claim one XML type name and namespace.
    ''' </summary>
    <Fact>
    Public Sub CadaSubclasseIncluidaENomesXmlUnicos()
        Dim tipos = GetType(InvoiceType).Assembly.GetExportedTypes().Where(Function(t) t.IsClass).ToArray()
        Dim falta = tipos.Where(Function(t) t.BaseType.Assembly Is t.Assembly AndAlso Not t.BaseType.GetCustomAttributes(GetType(XmlIncludeAttribute), False).
            Cast(Of XmlIncludeAttribute)().Any(Function(i) i.Type Is t)).Select(Function(t) t.Name).ToArray()
        Assert.Empty(falta)

        Dim comTipoXml = tipos.Where(Function(t) Not If(CType(Attribute.GetCustomAttribute(t, GetType(XmlTypeAttribute)), XmlTypeAttribute)?.AnonymousType, False)).ToArray()
        Dim ser As New XmlSerializer(GetType(InvoiceType), comTipoXml)
    End Sub

End Class
