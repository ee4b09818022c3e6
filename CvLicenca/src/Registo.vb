''' <summary>
''' Shows the licence of the chosen application (Ler) and saves a changed HASP id (Gravar), both
''' through ClsLicenca on the connection LoginForm1 opened.
''' </summary>
Public Class Registo
    Private m_Posto As Cyraren.Classes.ClsCfgPosto
    Private m_Licenca As Cyraren.Classes.ClsLicenca

    Public Sub New(ByVal Posto As Cyraren.Classes.ClsCfgPosto, ByVal Licenca As Cyraren.Classes.ClsLicenca)
        MyBase.New()
        InitializeComponent()
        m_Posto = Posto
        m_Licenca = Licenca
        ' The list holds every Cyraren_AppID name and the current AppID is preselected, so
        ' LerButton_Click can parse the combo text back into the enum.
        AppComboBox.Items.AddRange([Enum].GetNames(GetType(Cyraren.Classes.Cyraren_AppID)))
        AppComboBox.SelectedItem = m_Licenca.AppID.ToString()
    End Sub

    Private Sub LerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LerButton.Click
        ' Gravar stays off until a read succeeds. m_Licenca keeps what OpenLicenca loaded, and its
        ' AppID, until the next Ler, so picking another application without reading again still
        ' saves to the last one read.
        GravarButton.Enabled = False
        HaspTextBox.Text = ""
        Try
            ' Enum.Parse is case-sensitive here; combo text that names no member throws, and the
            ' error is shown in EstadoLabel.
            m_Licenca.AppID = [Enum].Parse(GetType(Cyraren.Classes.Cyraren_AppID), AppComboBox.Text)
            Using oConn As New SqlClient.SqlConnection(m_Posto.Ligacao)
                oConn.Open()
                If m_Licenca.OpenLicenca(oConn, m_Posto) Then
                    HaspTextBox.Text = CStr(m_Licenca.IDFichaHaspLida)
                    GravarButton.Enabled = True
                    EstadoLabel.Text = "Licença lida."
                Else
                    EstadoLabel.Text = "Esta aplicação não tem licença."
                End If
            End Using
        Catch ex As Exception
            EstadoLabel.Text = "Erro:" & ex.Message
        End Try
    End Sub

    Private Sub GravarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GravarButton.Click
        Try
            ' CInt fails on non-numeric or out-of-range text before any connection is opened, so
            ' nothing is written in that case.
            m_Licenca.HaspID = CInt(HaspTextBox.Text)
            Using oConn As New SqlClient.SqlConnection(m_Posto.Ligacao)
                oConn.Open()
                m_Licenca.ActualizarLicenca(oConn, m_Posto)
            End Using
            EstadoLabel.Text = "Licença gravada."
        Catch ex As Exception
            EstadoLabel.Text = "Erro:" & ex.Message
        End Try
    End Sub

    Private Sub FecharButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FecharButton.Click
        Me.Close()
    End Sub

End Class
