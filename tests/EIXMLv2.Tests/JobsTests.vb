' The jobs as the calling program runs them: EIXMLv2.exe v2.1 /ID: /NOME: /NUMERO: /TEMPO: /TIPO: /CNS: /VISTO:
Public Class JobsTests
    ''' <summary>
    ''' Joins the row counts of XML_File, XML_Doc and XML_Linha with "/", so "1/2/3" means one file,
    ''' two documents and three lines in one check.
    ''' </summary>
    Private Shared Function Contar(db As String) As String
        Return String.Join("/", {"XML_File", "XML_Doc", "XML_Linha"}.Select(Function(t) Valor(db, "SELECT COUNT(*) FROM " & t).ToString()))
    End Function

    Private Shared Function Producao(emissor As String, numero As Integer, tipo As String, Optional semLinhas As Boolean = False) As XDocument
        ' The same element is embedded several times; LINQ to XML copies an element that already
        ' has a parent, so document 1 gets two lines. The apostrophe in ProdutoREF comes back as
        ' "´" after import.
        Dim linha = <Linhas xmlns="http://tempuri.org/XSDSchema1.xsd"><LinhaID>1</LinhaID><LinhaProcID>5</LinhaProcID><StatusLinProc>1</StatusLinProc>
                        <ProdutoREF>P'1</ProdutoREF><Qt>2.5</Qt><CustoU>1.25</CustoU><CustoPUC>0</CustoPUC>
                        <Unidade>UN</Unidade><DataEntrega>2024-05-06</DataEntrega><QtE>0</QtE></Linhas>
        ' Document 1 is always "producao" with two lines. Document 2 takes the given tipo and one
        ' line unless semLinhas drops it, while TotalLinhas still says 1.
        Return <?xml version="1.0" encoding="utf-8"?>
               <Ficheiro xmlns="http://tempuri.org/XSDSchema1.xsd">
                   <Data>2024-05-03</Data><Numero><%= numero %></Numero><Emissor><%= emissor %></Emissor>
                   <Documentos><DocumentoID>1</DocumentoID><Tipo>producao</Tipo><DataRegisto>2024-05-01</DataRegisto>
                       <RefExterna>OF 1</RefExterna><%= linha %><%= linha %><TotalLinhas>2</TotalLinhas></Documentos>
                   <Documentos><DocumentoID>2</DocumentoID><Tipo><%= tipo %></Tipo><DataRegisto>2024-05-02</DataRegisto>
                       <RefExterna>OF 2</RefExterna><%= If(semLinhas, Nothing, linha) %><TotalLinhas>1</TotalLinhas></Documentos>
                   <TotalDocumentos>2</TotalDocumentos>
               </Ficheiro>
    End Function

    Private Shared Function Importar(db As String, cns As String, numero As Integer, xml As Object) As String()
        ' The file is named after the test's database, so tests do not overwrite each other's
        ' input.
        Dim f = Path.Combine(Path.GetTempPath(), db & ".xml")
        ' A string is written unchanged, which lets the "ilegivel" case pass text that is not XML.
        If TypeOf xml Is XDocument Then xml.Save(f) Else File.WriteAllText(f, xml)
        ' Import is /ID:0 with /TIPO:0; /NUMERO must match the file's Numero, as the "numero" case
        ' shows.
        Return Correr("v2.1", "/ID:0", "/NOME:" & f, "/NUMERO:" & numero, "/TEMPO:30", "/TIPO:0", "/CNS:" & cns, "/VISTO:0")
    End Function

    <Fact>
    Public Sub ImportarGravaAsTresTabelas()
        Dim db = NovaBase()
        ' Here the connection goes as an "[SS]" line; the refusal test passes it plainly, so both
        ' forms are read.
        Dim mr = Importar(db, LinhaSS(Cns(db)), 7, Producao("PRODUCAO", 7, "Producao"))
        ' On success MR.TXT holds "FIM-OK" and then an empty second line.
        Assert.Equal({"FIM-OK", ""}, mr)
        Assert.Equal("1/2/3", Contar(db))
        ' The header keeps the number, the issuer as sent and the document total, with StatusFile
        ' -1 and ControloUser IMPXML.
        Assert.Equal("7|PRODUCAO|2|-1|IMPXML", Valor(db, "SELECT CAST(NumeroFile AS NVARCHAR(9)) + '|' + EmissorFile + '|' + CAST(TotalDocFile AS NVARCHAR(9)) + '|' + CAST(StatusFile AS NVARCHAR(9)) + '|' + ControloUser FROM XML_File"))
        ' The newest document is the second one, stored with TipoDoc 2 for "Producao" and DocIdDoc
        ' 0.
        Assert.Equal("OF 2|2024-05-02|2|0", Valor(db, "SELECT RefExtDoc + '|' + DataDoc + '|' + CAST(TipoDoc AS NVARCHAR(9)) + '|' + CAST(DocIdDoc AS NVARCHAR(9)) FROM XML_Doc WHERE IdDoc = (SELECT MAX(IdDoc) FROM XML_Doc)"))
        Assert.Equal(1, CInt(Valor(db, "SELECT COUNT(*) FROM XML_Linha L INNER JOIN XML_Doc D ON D.IdDoc = L.IdDoc WHERE D.RefExtDoc = 'OF 2'")))
        Assert.Equal("P´1|UN|2.5|1.25|5", Valor(db, "SELECT TOP 1 RefProdLinha + '|' + UnidadeLinha + '|' + CAST(CAST(QtLinha AS FLOAT) AS NVARCHAR(20)) + '|' + CAST(CAST(CustoULinha AS FLOAT) AS NVARCHAR(20)) + '|' + CAST(ProcIdLinha AS NVARCHAR(9)) FROM XML_Linha"))
    End Sub

    <Theory>
    <InlineData("emissor", "Valor inválido no emissor do ficheiro(Gestao)!")>
    <InlineData("numero", "Nº do ficheiro não corresponde ao esperado(7)!")>
    <InlineData("tipo", "Valor inválido no tipo de documento(Compra)!")>
    <InlineData("ilegivel", "Erro Geral:")>
    <InlineData("semlinhas", "Registar Documento:")>
    Public Sub ImportarRecusadoNaoGravaNada(caso As String, razao As String)
        Dim db = NovaBase()
        ' Each case changes one thing in an otherwise valid file: the issuer, the tipo of document
        ' 2, document 2's lines, or the whole text; the "numero" case keeps 7 in the file and
        ' passes 8.
        Dim xml As Object = Producao(If(caso = "emissor", "Gestao", "Producao"), 7, If(caso = "tipo", "Compra", "producao"), caso = "semlinhas")
        If caso = "ilegivel" Then xml = "isto não é XML"
        Dim mr = Importar(db, Cns(db), If(caso = "numero", 8, 7), xml)
        Assert.Equal("FIM-ERRO", mr(0))
        Assert.StartsWith(razao, mr(1))
        ' A refused file leaves all three tables empty, so no partial import stays behind.
        Assert.Equal("0/0/0", Contar(db))
    End Sub

    ' One XML_File record (IdFile 1) with documents 101 (2 lines) and 102 (1 line), as the invoicing side writes it.
    Private Shared Function RegistoGestao() As String
        Dim db = NovaBase()
        ' The inserts reference IdFile 1 and IdDoc 1 and 2, so they rely on the fresh tables
        ' numbering rows from 1.
        Valor(db, "INSERT INTO XML_File (NumeroFile, DataFile, EmissorFile, TotalDocFile, NomeFile, StatusFile) VALUES (12, '2024-05-03', 'GC', 2, 'x', -1)")
        Valor(db, "INSERT INTO XML_Doc (IdFile, DocIdDoc, TipoDoc, DataDoc, RefExtDoc, NLinhasDoc) VALUES (1, 101, 1, '2024-05-01', 'ENC 1', 2), (1, 102, 3, '2024-05-02', 'CMP 2', 1)")
        Valor(db, "INSERT INTO XML_Linha (IdDoc, LinIdLinha, ProcIdLinha, StatusProcLinha, RefProdLinha, QtLinha, QtELinha, UnidadeLinha, CustoULinha, CustoPUCLinha, DataEntrega) VALUES " &
              "(1, 1, 7, 3, 'A', 2.5, 1, 'UN', 1.5, 2, '2024-06-01'), (1, 2, 8, 3, 'B', 1, 0, 'KG', 3, 4, '2024-06-02'), (2, 1, 9, 3, 'C', 4, 0, 'UN', 5, 6, '2024-06-03')")
        Return db
    End Function

    <Fact>
    Public Sub ExportarEscreveFicheiroEMarcaStatus()
        Dim db = RegistoGestao()
        Dim f = Path.Combine(Path.GetTempPath(), db & ".xml")
        ' Export is /ID:1 with /TIPO:1, and the connection is an OLE DB style line with Provider,
        ' as the calling program sends it.
        Dim mr = Correr("v2.1", "/ID:1", "/NOME:" & f, "/NUMERO:12", "/TEMPO:30", "/TIPO:1",
                        "/CNS:Provider=SQLOLEDB;SERVER=127.0.0.1,14330;UID=sa;Database=" & db & ";Pwd=x", "/VISTO:0")
        Assert.Equal("FIM-OK", mr(0))
        ' A successful export moves StatusFile from -1 to 0.
        Assert.Equal(0, CInt(Valor(db, "SELECT StatusFile FROM XML_File WHERE IdFile = 1")))
        Dim x = XDocument.Load(f).Root, ns As XNamespace = "http://tempuri.org/XSDSchema1.xsd"
        ' Emissor "GC" in the table is written as "Gestao" in the file.
        Assert.Equal("2024-05-03|12|Gestao|2", String.Join("|", {"Data", "Numero", "Emissor", "TotalDocumentos"}.Select(Function(n) x.Element(ns + n).Value)))
        Dim docs = x.Elements(ns + "Documentos").ToList()
        ' TipoDoc 1 and 3 are written as "Encomenda" and "Compra", and each document carries only
        ' its own lines: 2 and 1.
        Assert.Equal("101 Encomenda ENC 1 2|102 Compra CMP 2 1", String.Join("|", docs.Select(Function(d) d.Element(ns + "DocumentoID").Value & " " & d.Element(ns + "Tipo").Value & " " & d.Element(ns + "RefExterna").Value & " " & d.Elements(ns + "Linhas").Count())))
        Dim l = docs(0).Element(ns + "Linhas")
        ' StatusProcLinha 3 in the table is written as StatusLinProc 0.
        Assert.Equal("7|A|2.5|1|1.5|2|0|2024-06-01", String.Join("|", {"LinhaProcID", "ProdutoREF", "Qt", "QtE", "CustoU", "CustoPUC", "StatusLinProc", "DataEntrega"}.Select(Function(n) l.Element(ns + n).Value)))
    End Sub

    ' A file that cannot be written answers with the write error and leaves the record unexported.
    <Fact>
    Public Sub ExportarFalhadoNaoMarcaStatus()
        Dim db = RegistoGestao()
        ' The path runs through a folder named after the database that is never created, so
        ' writing the file fails.
        Dim mr = Correr("v2.1", "/ID:1", "/NOME:" & Path.Combine(Path.GetTempPath(), db, "x.xml"), "/NUMERO:12", "/TEMPO:30", "/TIPO:1", "/CNS:" & Cns(db), "/VISTO:0")
        Assert.Equal("FIM-ERRO", mr(0))
        Assert.StartsWith("Erro de Serialização:", mr(1))
        ' StatusFile stays -1 because the export did not complete.
        Assert.Equal(-1, CInt(Valor(db, "SELECT StatusFile FROM XML_File WHERE IdFile = 1")))
    End Sub

    <Theory>
    <InlineData("v2.1", 7, "Chamada com argumentos inválidos!")>
    <InlineData("v2.0", 8, "Versão da aplicação de chamada é incorrecta!")>
    Public Sub ChamadaErradaResponde(versao As String, n As Integer, mensagem As String)
        ' Take(7) drops /VISTO:, which gives the wrong-arguments answer. All 8 arguments with
        ' "v2.0" reach the version check instead.
        Dim mr = Correr({versao, "/ID:1", "/NOME:x.xml", "/NUMERO:1", "/TEMPO:0", "/TIPO:0", "/CNS:x", "/VISTO:0"}.Take(n).ToArray())
        Assert.Equal({"FIM-ERRO", mensagem}, mr)
    End Sub
End Class
