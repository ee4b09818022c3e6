''' <summary>
''' Asks for the user name and password. OK only when they open the workstation's database; the
''' connection line that opened it is then kept in Posto for Registo.
''' </summary>
Public Class LoginForm1
    Private m_Posto As Cyraren.Classes.ClsCfgPosto
    Private m_Licenca As Cyraren.Classes.ClsLicenca

    Public Sub New(ByVal Posto As Cyraren.Classes.ClsCfgPosto, ByVal Licenca As Cyraren.Classes.ClsLicenca)
        MyBase.New()
        InitializeComponent()
        m_Posto = Posto
        m_Licenca = Licenca
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim sConn As String = ""
        Try
            ' IntegratedSecurity is forced off so that the server checks the typed user and
            ' password; if Windows authentication were left on, they would be ignored. A malformed
            ' workstation line makes the builder throw, and that is reported here instead of as a
            ' login failure.
            Dim oBuilder As New SqlClient.SqlConnectionStringBuilder(m_Posto.Ligacao)
            oBuilder.IntegratedSecurity = False
            oBuilder.UserID = UsernameTextBox.Text
            oBuilder.Password = PasswordTextBox.Text
            sConn = oBuilder.ConnectionString
        Catch ex As Exception
            MensagemLabel.Text = "Configuração do posto inválida:" & ex.Message
            Exit Sub
        End Try
        ' Any failure to open, such as a wrong password or an unreachable server, gives the same
        ' message. A failed attempt leaves Ligacao untouched, so the next try rebuilds from the
        ' file's line.
        If Cyraren.Rotinas.ModBase.TestaLigacao(sConn) Then
            m_Posto.Ligacao = sConn
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MensagemLabel.Text = "Utilizador ou senha inválidos."
            PasswordTextBox.Focus()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
