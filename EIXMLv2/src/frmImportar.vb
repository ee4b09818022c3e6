' Runs one unattended import. On load it deletes MR.TXT and starts the Arranque timer. The first
' tick deserializes the XML named in m_arg into m_dados, checks the header and document types, and
' hands the data to ClsImportar over the supplied SqlConnection. It then writes the outcome to
' MR.TXT and closes the form. m_arg carries the input settings and also the shared Erro/Mensagem
' status that each step updates.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports EIXMLv2.Cyraren.Rotinas.ModBase
Imports System.Data.SqlClient

Public Class frmImportar
    Private m_dados As New Ficheiro
    Private m_arg As ClsArgumentos
    Private m_Conn As SqlConnection
    Private m_Obj As ClsImportar

    Public Sub New(ByVal Arg As ClsArgumentos, ByVal oConn As SqlConnection)
        MyBase.New()
        InitializeComponent()
        m_arg = Arg
        m_Conn = oConn
    End Sub

    Private Sub frmImportar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LimparFicheiro()
        LblInfo.Text = "Ler ficheiro:" & m_arg.Ficheiro
        ' Deferring the work to a tick lets Load return and the form show LblInfo before the read
        ' begins.
        Arranque.Enabled = True
    End Sub

    Public Function ReadXML(ByVal FullNameXml As String) As Boolean
        Dim reader As TextReader = Nothing
        Dim serializer As New XmlSerializer(GetType(Ficheiro))
        ' Reset first so the return value reflects only this read; on failure m_dados keeps its
        ' previous contents.
        m_arg.Erro = False
        Try
            reader = New StreamReader(FullNameXml)
            m_dados = CType(serializer.Deserialize(reader), Ficheiro)
        Catch ex1 As IOException
            m_arg.Erro = True
            m_arg.Mensagem = "Erro IO:" & ex1.Message
        Catch ex2 As XmlException
            m_arg.Erro = True
            m_arg.Mensagem = "Erro XML:" & ex2.Message
        Catch ex As Exception
            m_arg.Erro = True
            m_arg.Mensagem = "Erro Geral:" & ex.Message
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
        Return Not m_arg.Erro
    End Function

    Private Sub EscreverMensagem()
        Try
            Dim FS As FileStream
            Dim Sw As StreamWriter
            FS = New FileStream(AppPath() & "\MR.TXT", FileMode.Create, FileAccess.Write, FileShare.Write)
            Sw = New StreamWriter(FS, System.Text.Encoding.Unicode)
            Sw.BaseStream.Seek(0, SeekOrigin.Begin)
            ' The first line is the status flag and the second is the message; FileMode.Create
            ' truncates any earlier file.
            Sw.WriteLine(IIf(m_arg.Erro, "FIM-ERRO", "FIM-OK"))
            Sw.WriteLine(m_arg.Mensagem)
            Sw.Close()
            FS.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LimparFicheiro()
        Try
            ' Clearing the file at startup stops an old MR.TXT from being read as this run's
            ' result; File.Delete does not fail when the file is absent.
            System.IO.File.Delete(AppPath() & "\MR.TXT")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Arranque_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Arranque.Tick
        ' Disabled first so the import runs only once, even if handling takes longer than the
        ' timer interval.
        Arranque.Enabled = False
        If ReadXML(m_arg.Ficheiro) Then
            ProcessarFicheiro()
            Me.Close()
        Else
            EscreverMensagem()
            Me.Close()
        End If
    End Sub

    Private Sub ProcessarFicheiro()
        Dim i As Integer
        Dim Msg As String = ""
        Dim StOK As Boolean = True
        If UCase(m_dados.Emissor) <> UCase("Producao") Then
            StOK = False
            Msg = "Valor inválido no emissor do ficheiro(" & m_dados.Emissor & ")!"
            GoTo FimProcess
        End If
        If m_dados.Numero <> m_arg.Numero Then
            StOK = False
            Msg = "Nº do ficheiro não corresponde ao esperado(" & m_dados.Numero.ToString() & ")!"
            GoTo FimProcess
        End If
        ' The loop does not stop at a bad Tipo, so the message names the last one: with Tipos
        ' Producao, Outro and X, the reported value is X.
        For i = m_dados.Documentos.GetLowerBound(0) To m_dados.Documentos.GetUpperBound(0)
            If UCase(m_dados.Documentos(i).Tipo) <> UCase("producao") Then
                StOK = False
                Msg = "Valor inválido no tipo de documento(" & m_dados.Documentos(i).Tipo & ")!"
            End If
        Next

        If StOK Then
            ' Registration happens only when every check passed; on failure Msg receives the
            ' message from ClsImportar.
            StOK = RegistarFicheiro(Msg)
        End If

FimProcess:
        If Not StOK Then
            m_arg.Mensagem = Msg
            m_arg.Erro = True
        End If
        ' Runs on both outcomes. On success, its message line is whatever m_arg.Mensagem already
        ' holds.
        EscreverMensagem()
    End Sub

    Private Function RegistarFicheiro(ByRef Msg As String) As Boolean
        m_Obj = New ClsImportar(m_Conn, m_dados, m_arg)
        RegistarFicheiro = m_Obj.RegistarFicheiro()
        If RegistarFicheiro = False Then
            m_arg.Erro = True
            Msg = m_Obj.Mensagem
        End If
    End Function
End Class
