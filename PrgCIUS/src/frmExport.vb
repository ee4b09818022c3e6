' Exports one document, chosen by the DocID in a ClsRead object, to an XML file. The constructor
' keeps the connection string and splits it into server, database and user fields. On load, the
' form opens a SQL connection, gives it and the ClsRead object to ClsDocExp, and reads the
' document header; file selection is allowed only for type "FT". Picking a path enables Export,
' which loads the document through ClsDocExp, parses its DadosXML text and saves it to that path,
' closing the form on success.
Imports System.IO
Imports System.Xml

Public Class frmExport
    Private m_dados As InvoiceType
    Private m_Server As String
    Private m_DataBase As String
    Private m_User As String
    Private m_Senha As String
    Private AdoCn As SqlClient.SqlConnection
    Private m_DocID As Integer
    Private m_ConnectString As String
    Private bConn As Boolean
    Private bFile As Boolean
    Private m_ObjD As ClsDocExp
    Private m_Invoice As UBL_Invoice
    Private m_Info As ClsRead
    Public Sub New(ByVal sConn As String, ByVal InfoDoc As ClsRead)

        ' chamada necessária para o designer
        InitializeComponent()

        ' coloque qualquer inicialização extra depois da chamada InitializeComponent().
        m_ConnectString = sConn
        m_DocID = InfoDoc.DocID
        m_Info = InfoDoc

        Dim StringConexao As SqlClient.SqlConnectionStringBuilder
        StringConexao = New SqlClient.SqlConnectionStringBuilder(sConn)

        ' SqlConnectionStringBuilder treats SERVER, USER and PWD as synonyms of its standard
        ' keywords, so a string written with Data Source or User ID still fills these fields.
        Me.m_Server = StringConexao.Item("SERVER").ToString
        Me.m_DataBase = StringConexao.Item("DATABASE").ToString
        Me.m_User = StringConexao.Item("USER").ToString
        Me.m_Senha = StringConexao.Item("PWD").ToString
    End Sub

    Private Sub frmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Exportar Documento CIUS 2.1.1 - "
        Dim ver As System.Version = My.Application.Info.Version
        Me.Text = Me.Text & ver.Major & "." & ver.Minor & "." & ver.Build
        ver = Nothing
        'ligar a base de dados
        Try
            ' The connection stays open until the form closes and is shared with ClsDocExp.
            Me.AdoCn = New SqlClient.SqlConnection(Me.m_ConnectString)
            Me.AdoCn.Open()
            Me.bConn = True
        Catch ex As SqlClient.SqlException
            Me.lblInfo.BackColor = Color.Red
            lblInfo.Text = ex.Message
            Me.bConn = False
        Catch ex As Exception
            Me.lblInfo.BackColor = Color.Red
            lblInfo.Text = ex.Message
            Me.bConn = False
        End Try

        ' File selection starts disabled and is enabled only on the successful "FT" path below, so
        ' every failure leaves the user unable to export.
        Me.bt_File.Enabled = False
        ' ClsDocExp is built even when the connection failed, because bt_File_Click reads its
        ' properties; document queries run only when bConn is True.
        Me.m_ObjD = New ClsDocExp(Me.AdoCn, Me.m_Info)
        If Me.bConn Then
            If Me.m_ObjD.GetInfoDocumento(Me.m_DocID) Then
                Me.lblDoc.Text = Me.m_ObjD.NumeroTxt
                ' Only invoices of type "FT" can be exported; any other type gets a red message
                ' and the file button stays off.
                If Me.m_ObjD.Tipo <> "FT" Then
                    Me.lblInfo.BackColor = Color.Red
                    Me.lblInfo.Text = m_ObjD.Tipo & " tipo de exportação não disponível..."
                Else
                    If Me.m_Info.FilePDFExiste Then
                        Me.PutText("Com a inclusão do ficheiro:" & Me.m_Info.FilePDF)
                    Else
                        Me.PutText("")
                    End If
                    Me.lblInfo.Text = "Selecionar o local para arquivar o documento..."
                    Me.lblInfo.BackColor = Me.BackColor
                    Me.bt_File.Enabled = True
                End If
            Else
                Me.lblInfo.BackColor = Color.Red
                Me.lblInfo.Text = m_ObjD.Mensagem
            End If
        End If

        ' These resets run whatever the outcome above, so Export stays disabled until a file path
        ' has been chosen.
        Me.lblNome.Text = "..."
        Me.bFile = False
        Me.bt_Export.Enabled = False
    End Sub
    Private Sub frmExport_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the connection opened at Load.
        If Me.AdoCn IsNot Nothing Then Me.AdoCn.Close()
    End Sub
    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub addText(ByVal s As String)
        Me.InfoTxt.Text = Me.InfoTxt.Text & vbCrLf & s
    End Sub
    Private Sub PutText(ByVal s As String)
        Me.InfoTxt.Text = s
    End Sub
    Private Sub bt_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_File.Click
        With Me.oSave
            .Filter = "Ficheiros XML(*.xml)|*.xml"
            ' The suggested name pads the number to six digits, for example sigla "FT", serie "A",
            ' number 42 gives "FT_A_000042.xml".
            .FileName = Me.m_ObjD.DocSigla & "_" & Me.m_ObjD.DocSerie & "_" & Me.m_ObjD.DocNumero.ToString("000000") & ".xml"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.lblNome.Text = .FileName
                Me.bFile = True
                Me.lblInfo.Text = "Click em [Exportar] para criar o documento..."
            Else
                Me.lblInfo.Text = "Selecionar o local para arquivar o documento..."
                Me.bFile = False
            End If
        End With
        ' Cancelling the dialog clears bFile, which disables Export again even if a path was
        ' picked earlier.
        Me.bt_Export.Enabled = Me.bFile
    End Sub
    ''' <summary>
    ''' Returns True only when the XML file was written. The XML that is saved comes from
    ''' ClsDocExp.DadosXML after LoadDocumento runs. It is not built from the local InvoiceType.
    ''' </summary>
    Private Function ExportarDocumento() As Boolean
        Dim dados As New InvoiceType()

        ExportarDocumento = False

        ' Export is disabled before the work starts and is not turned back on here, so after a
        ' failure the user must pick the file again.
        Me.bt_Export.Enabled = False
        Me.lblInfo.Text = "Operação em curso..."
        ' Refresh repaints the label now, because the work that follows blocks the UI thread.
        Me.lblInfo.Refresh()
        If Me.m_ObjD.LoadDocumento(dados) Then
            Dim xmlDoc As New XmlDocument()
            ' With no resolver, loading does not fetch external DTDs or entities that the XML text
            ' refers to.
            xmlDoc.XmlResolver = Nothing
            Dim t As TextReader = New StringReader(Me.m_ObjD.DadosXML)
            Try
                xmlDoc.Load(t)
            Catch ex As Exception
                MsgBox(ex.Message)
                Me.lblInfo.Text = ex.Message
                ' Leaving here keeps the return value False set above.
                Exit Function
            End Try

            Try
                ' lblNome.Text holds the path confirmed in the save dialog.
                xmlDoc.Save(Me.lblNome.Text)
                Me.lblInfo.Text = "Operação executada com sucesso..."
                MsgBox("Operação executada com sucesso", MsgBoxStyle.Information, "Exportar dados XML")
                ExportarDocumento = True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Exportar dados XML")
                Me.lblInfo.Text = ex.Message
            End Try
        Else
            MsgBox(Me.m_ObjD.Mensagem, MsgBoxStyle.Critical, "Carregar dados XML")
            Me.lblInfo.Text = Me.m_ObjD.Mensagem
        End If
    End Function
    ''' <summary>
    ''' Works like ExportarDocumento, but UBL_Invoice.WriteXML writes the file from the loaded
    ''' InvoiceType. On a write failure, the message shown comes from UBL_Invoice.
    ''' </summary>
    Private Function ExportarDocumentoOld() As Boolean
        Dim dados As New InvoiceType()

        ExportarDocumentoOld = False

        Me.bt_Export.Enabled = False
        Me.lblInfo.Text = "Operação em curso..."
        Me.lblInfo.Refresh()
        If Me.m_ObjD.LoadDocumento(dados) Then
            Me.m_Invoice = New UBL_Invoice()
            Me.m_Invoice.Dados = dados
            If Me.m_Invoice.WriteXML(Me.lblNome.Text) Then
                Me.lblInfo.Text = "Operação executada com sucesso..."
                MsgBox("Operação executada com sucesso", MsgBoxStyle.Information, "Exportar dados XML")
                ExportarDocumentoOld = True
            Else
                MsgBox(Me.m_Invoice.Mensagem, MsgBoxStyle.Critical, "Exportar dados XML")
                Me.lblInfo.Text = Me.m_Invoice.Mensagem
            End If
        Else
            MsgBox(Me.m_ObjD.Mensagem, MsgBoxStyle.Critical, "Carregar dados XML")
            Me.lblInfo.Text = Me.m_ObjD.Mensagem
        End If
    End Function

    Private Sub bt_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Export.Click
        ' The form closes only after a successful export. On failure it stays open and shows the
        ' error in lblInfo.
        If Me.ExportarDocumento() Then
            Me.Close()
        End If
    End Sub
End Class
