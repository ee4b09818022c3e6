' Exports one stored file, chosen by m_arg.FileID, from XML_File, XML_Doc and XML_Linha to an XML
' document, then reports the outcome in a text file. Loading only enables the Arranque timer. Its
' tick runs GerarFicheiroXML, then EscreverMensagem, and then closes the form. GerarFicheiroXML
' rebuilds the Ficheiro, Documento and Linha hierarchy from joined rows and WriteXML serializes
' it. Both report failures through m_arg.Erro and m_arg.Mensagem, which EscreverMensagem writes
' out.
Option Strict Off
Option Explicit On 

Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.IO
Imports EIXMLv2.Cyraren.Rotinas.ModBase



Partial Public Class frmExportar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arg supplies the file ID, output path and command timeout, and receives the error state.
    ''' oConn must already be open, since GerarFicheiroXML runs commands on it directly.
    ''' </summary>
    Public Sub New(ByVal Arg As ClsArgumentos, ByVal oConn As SqlConnection)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        m_arg = Arg
        m_Conn = oConn

    End Sub

    Private m_arg As ClsArgumentos
    Private m_Conn As SqlConnection
    Private m_file As Ficheiro

    ''' <summary>
    ''' The timer is switched off first so the export runs only once. Running the work from a tick
    ''' rather than from Load lets the form appear before the synchronous export starts.
    ''' </summary>
    Private Sub Arranque_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Arranque.Tick
        Arranque.Enabled = False
        GerarFicheiroXML()
        EscreverMensagem()
        Me.Close()

    End Sub

    Private Sub frmExportar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Arranque.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds m_file from the rows of one XML_File record, writes it as XML and, once written, sets
    ''' StatusFile = 0 on that record. Errors are reported through m_arg.Erro and m_arg.Mensagem and are not
    ''' rethrown.
    ''' </summary>
    Private Sub GerarFicheiroXML()
        Const ProcName As String = "GerarFicheiroXML"
        Dim fileID As Integer = m_arg.FileID
        ' These variables are compared late-bound under Option Strict Off. The -1 starting values
        ' differ from the IDs read, so the first row always opens a new file and a new document.
        Dim lastFile As Object
        Dim lastDoc As Object
        Dim IdFile As Object
        Dim IdDoc As Object
        Dim SqlQuery As String = ""
        Dim oCmd As SqlCommand
        Dim oRs As SqlDataReader

        Dim ODoc As Documento = Nothing
        Dim oLin As Linha = Nothing

        'Inicializações
        lastFile = -1
        lastDoc = -1
        IdFile = -1
        IdDoc = -1

        Try
            'Iniciar processo
            m_arg.Erro = False

            'Obter dados
            oRs = Nothing
            oCmd = m_Conn.CreateCommand()


            ' The INNER JOINs drop documents without lines, so such documents are not exported. If
            ' nothing matches, the loop never runs, and an empty Ficheiro is still written and
            ' marked. The ORDER BY keeps each document's rows together, which the IdDoc change
            ' check below depends on.
            SqlQuery = "SELECT F.IdFile, D.IdDoc, L.IdLinha, NumeroFile, DataFile, EmissorFile, TotalDocFile, " & _
            " DocIDDoc, DataDoc, REfExtDoc, NLinhasDoc, TipoDoc, DataEntrega, " & _
            " LinIDLinha, ProcIdLinha, StatusProcLinha, RefProdLinha, UnidadeLinha, QtLinha, QtELinha, CustoULinha, CustoPUCLinha " & _
            " FROM XML_File AS F " & _
            " INNER JOIN XML_Doc AS D ON F.IdFile = D.IdFile " & _
            " INNER JOIN XML_Linha AS L ON D.IdDoc = L.IdDoc " & _
            " WHERE F.IdFile = " & fileID.ToString() & _
            " ORDER BY F.IdFile, D.IdDoc, L.IdLinha "

            With oCmd
                .CommandText = SqlQuery
                .CommandType = Data.CommandType.Text
                .CommandTimeout = m_arg.Tempo
                oRs = .ExecuteReader()
            End With

            'Criar objecto ficheiro
            m_file = New Ficheiro
            With Barra
                .Visible = True
                .Maximum = 4
                .Minimum = 0
            End With
            LblInfo.Text = "Criar Ficheiro:" & m_arg.Ficheiro
            Me.Refresh()
            'Percorrer ficheiros
            While oRs.Read()
                If Barra.Value = 4 Then Barra.Value = 0
                Barra.Value = Barra.Value + 1
                IdFile = CInt("" & oRs.GetValue(oRs.GetOrdinal("IdFile")))
                IdDoc = CInt("" & oRs.GetValue(oRs.GetOrdinal("IdDoc")))


                'Novo ficheiro
                If IdFile <> lastFile Then
                    'Ficheiro
                    With m_file
                        ' The WHERE clause selects a single IdFile, so this block runs only for
                        ' the first row. Emissor is fixed to "Gestao" rather than read from
                        ' EmissorFile. TotalDocumentos restarts at 0 to count the documents added
                        ' below.
                        .Data = CVTextoData("" & oRs.GetValue(oRs.GetOrdinal("DataFile")))
                        .Numero = CInt("" & oRs.GetValue(oRs.GetOrdinal("NumeroFile")))
                        .Emissor = "Gestao"
                        .TotalDocumentos = 0
                    End With
                    lastFile = IdFile
                End If
                'Novo doc
                If lastDoc <> IdDoc Then
                    With m_file
                        ' The array grows by one per new document, and TotalDocumentos stays equal
                        ' to its length. For a third document, the count goes from 2 to 3, the
                        ' array is resized to indices 0 to 2, and the new Documento goes into
                        ' index 2.
                        If .Documentos Is Nothing Then
                            ReDim .Documentos(0)
                            .TotalDocumentos += 1
                        Else
                            .TotalDocumentos += 1
                            ReDim Preserve .Documentos(.TotalDocumentos - 1)
                        End If

                        .Documentos(.TotalDocumentos - 1) = New Documento
                        ODoc = .Documentos(.TotalDocumentos - 1)

                    End With

                    lastDoc = IdDoc
                    With ODoc
                        'Tipo de documento 1-Encomenda Gestao
                        If CInt("" & oRs.GetValue(oRs.GetOrdinal("TipoDoc"))) = 1 Then
                            .Tipo = "Encomenda"
                        Else
                            .Tipo = "Compra"
                        End If
                        .DataRegisto = CVTextoData("" & oRs.GetValue(oRs.GetOrdinal("DataDoc")))
                        .DocumentoID = CInt("" & oRs.GetValue(oRs.GetOrdinal("DocIdDoc")))
                        .RefExterna = "" & oRs.GetValue(oRs.GetOrdinal("RefExtDoc"))
                        .TotalLinhas = 0
                    End With

                End If
                'Novo Linha
                With ODoc
                    ' Every row adds exactly one line to the current document with the same
                    ' grow-by-one scheme. TotalLinhas therefore ends equal to the number of rows
                    ' read for that document.
                    If .Linhas Is Nothing Then
                        ReDim .Linhas(0)
                        .TotalLinhas += 1
                    Else
                        .TotalLinhas += 1
                        ReDim Preserve .Linhas(.TotalLinhas - 1)
                    End If

                    .Linhas(.TotalLinhas - 1) = New Linha
                    oLin = .Linhas(.TotalLinhas - 1)
                End With
                With oLin
                    .LinhaID = CInt("" & oRs.GetValue(oRs.GetOrdinal("LinIDLinha")))
                    .LinhaProcID = CInt("" & oRs.GetValue(oRs.GetOrdinal("ProcIDLinha")))
                    .ProdutoREF = "" & oRs.GetValue(oRs.GetOrdinal("RefProdLinha"))
                    ' Numeric columns are read as text and converted with CDec. A NULL becomes an
                    ' empty string, which CDec rejects, and the export ends in the general Catch.
                    .Qt = CDec("" & oRs.GetValue(oRs.GetOrdinal("QtLinha")))
                    .QtE = CDec("" & oRs.GetValue(oRs.GetOrdinal("QtELinha")))
                    .StatusLinProc = 0
                    .Unidade = "" & oRs.GetValue(oRs.GetOrdinal("UnidadeLinha"))
                    .CustoPUC = CDec("" & oRs.GetValue(oRs.GetOrdinal("CustoPUCLinha")))
                    .CustoU = CDec("" & oRs.GetValue(oRs.GetOrdinal("CustoULinha")))
                    .DataEntrega = CVTextoData("" & oRs.GetValue(oRs.GetOrdinal("DataEntrega")))

                End With
            End While
            'fechar cursor
            oRs.Close()

            'escrever ficheiro XML
            If Not WriteXML(m_arg.Ficheiro, m_file) Then Exit Sub

            'actualizar flag do ficheiro
            SqlQuery = "UPDATE XML_file SET StatusFile = 0 " & _
                " WHERE IdFile = " & m_arg.FileID.ToString()
            ' Reached only when WriteXML returned True. When it returns False, it has already set
            ' m_arg.Erro, and the Exit Sub leaves StatusFile unchanged. The reader was closed
            ' above, which lets oCmd run again, with the same timeout, on this connection.
            With oCmd
                .CommandText = SqlQuery
                .CommandType = Data.CommandType.Text
                .ExecuteNonQuery()
            End With
        Catch ex As SqlException
            ' Each exception category gets its own prefix. Every branch sets Erro, which
            ' EscreverMensagem turns into FIM-ERRO.
            m_arg.Mensagem = "ERRO SQL:" & ex.Message
            m_arg.Erro = True
        Catch ex As DataException
            m_arg.Mensagem = "ERRO DADOS:" & ex.Message
            m_arg.Erro = True
        Catch ex As Exception
            m_arg.Mensagem = "ERRO GERAL:" & ex.Message
            m_arg.Erro = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns False and sets m_arg.Erro on failure. The inner Try covers serialization, where the
    ''' writer exists and must be closed. The outer Try catches failures in creating the serializer
    ''' or opening the path, where there is no writer to close. StreamWriter creates the file or
    ''' overwrites an existing one.
    ''' </summary>
    Private Function WriteXML(ByVal FullNameXml As String, ByVal Dados As Ficheiro) As Boolean
        Const ProcName As String = "WriteXML"
        Dim Resultado As Boolean = True
        Dim Serializer As XmlSerializer
        Dim writer As StreamWriter

        Try

            Serializer = New XmlSerializer(GetType(Ficheiro))
            writer = New StreamWriter(FullNameXml)
            Try
                Serializer.Serialize(writer, Dados)
                writer.Close()
            Catch ex As IOException
                m_arg.Mensagem = "Erro IO:" & ex.Message

                m_arg.Erro = True
                writer.Close()
                Resultado = False
            Catch ex As XmlException
                m_arg.Mensagem = "Erro XML:" & ex.Message
                m_arg.Erro = True
                writer.Close()
                Resultado = False
            Catch ex As XmlSchemaValidationException
                m_arg.Mensagem = "Erro Esquema:" & ex.Message
                m_arg.Erro = True
                writer.Close()
                Resultado = False
            Catch ex As Exception
                m_arg.Mensagem = "Erro Geral:" & ex.Message
                m_arg.Erro = True
                writer.Close()
                Resultado = False
            End Try


        Catch ex As Exception
            m_arg.Mensagem = "Erro de Serialização:" & ex.Message
            m_arg.Erro = True
            Resultado = False
        End Try

        Return (Resultado)
    End Function


    ''' <summary>
    ''' Writes MR.TXT in the folder given by AppPath, replacing any previous copy. The first line is
    ''' FIM-OK or FIM-ERRO and the second is m_arg.Mensagem, in UTF-16 because of Encoding.Unicode.
    ''' On success, this form never sets Mensagem, so the second line holds whatever it held before.
    ''' Exceptions here are caught and discarded.
    ''' </summary>
    Private Sub EscreverMensagem()
        'Objectos
        Dim myFStream As FileStream
        Dim myStream As StreamWriter


        'Guardar mensagem de resposta
        Try
            myFStream = New FileStream(AppPath() & Chr(92) & "MR.TXT", FileMode.Create, FileAccess.Write, FileShare.Write)
            myStream = New StreamWriter(myFStream, System.Text.Encoding.Unicode)
            myStream.BaseStream.Seek(0, SeekOrigin.Begin)
            myStream.WriteLine(IIf(m_arg.Erro, "FIM-ERRO", "FIM-OK"))
            myStream.WriteLine(m_arg.Mensagem)
            myStream.Close()
            myFStream.Close()
        Catch ex As Exception

        End Try

    End Sub

End Class
