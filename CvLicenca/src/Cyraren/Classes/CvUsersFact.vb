Namespace Cyraren.Classes
''' <summary>
''' Converts the invoicing application's users (UsersFact) into the suite's Utilizadores table as
''' users of GestaoComercial. A user already there is skipped, so a second run adds nothing.
''' </summary>
Public Class CvUsersFact

#Region "Declarações"
    Private m_ConnectStr As String
#End Region

    Public Sub New(ByVal sConnectStr As String)
        m_ConnectStr = sConnectStr
    End Sub

    Public Function ConverterUsers() As Integer
        Return ConverterUsers("")
    End Function

    ''' <summary>
    ''' BaseDados names the database on the same server that holds Utilizadores; empty means the
    ''' invoicing application's own database. Returns how many users were added, -1 on error.
    ''' </summary>
    Public Function ConverterUsers(ByVal BaseDados As String) As Integer
        Dim sDestino As String = m_ConnectStr
        Dim Users As New DataTable
        Dim nConv As Integer = 0
        If Trim(BaseDados) <> "" Then sDestino = Rotinas.ModBase.InserirDATABASE(m_ConnectStr, Trim(BaseDados))
        Try
            Using oConn As New SqlClient.SqlConnection(m_ConnectStr)
                Dim oDa As New SqlClient.SqlDataAdapter("SELECT Codigo, Nome FROM UsersFact", oConn)
                oDa.Fill(Users)
            End Using
            Using oConn As New SqlClient.SqlConnection(sDestino)
                oConn.Open()
                Dim oTr As SqlClient.SqlTransaction = oConn.BeginTransaction()
                Dim oSel As New SqlClient.SqlCommand("SELECT COUNT(*) FROM Utilizadores WHERE Utilizador=@Utilizador AND AppID=@AppID", oConn, oTr)
                Dim oIns As New SqlClient.SqlCommand("INSERT INTO Utilizadores (Utilizador, AppID, Nome) VALUES (@Utilizador, @AppID, @Nome)", oConn, oTr)
                For Each oRow As DataRow In Users.Rows
                    oSel.Parameters.Clear()
                    oSel.Parameters.AddWithValue("@Utilizador", oRow("Codigo"))
                    oSel.Parameters.AddWithValue("@AppID", CInt(Cyraren_AppID.GestaoComercial))
                    If CInt(oSel.ExecuteScalar()) = 0 Then
                        oIns.Parameters.Clear()
                        oIns.Parameters.AddWithValue("@Utilizador", oRow("Codigo"))
                        oIns.Parameters.AddWithValue("@AppID", CInt(Cyraren_AppID.GestaoComercial))
                        oIns.Parameters.AddWithValue("@Nome", oRow("Nome"))
                        oIns.ExecuteNonQuery()
                        nConv = nConv + 1
                    End If
                Next
                oTr.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Erro ao converter os utilizadores:" & ex.Message)
            Return -1
        End Try
        Return nConv
    End Function

End Class
End Namespace
