' Reads and writes one application's licence entry in a SQL Server database, keyed by the integer
' value of a Cyraren_AppID. OpenLicenca fills the read-only IDFichaHaspLida, while
' ActualizarLicenca writes the caller-set HaspID. The two use separate fields, so this class never
' carries a value it has read into HaspID. Both take an open connection and apply Posto.TempoCmd
' as the command timeout.
Imports CvLicenca.Cyraren.Rotinas
Imports System.Data.SqlClient

Namespace Cyraren.Classes
Public Enum CyrarenTipoLicenca
    Provisoria = 0
    Definitiva = 1
    Subscricao = 2
End Enum
Public Enum CyrarenMoedas
    Escudos = 0
    Euros
    Outra
End Enum
''' <summary>
''' The licence of one application (AppID). OpenLicenca reads it from Licencas, where the
''' applications now read it; for GestaoComercial without a row there, from the invoicing
''' application's own record (LicencaFact). ActualizarLicenca writes HaspID into Licencas.
''' </summary>
Public Class ClsLicenca

#Region "Declarações"
    Private m_AppID As Cyraren_AppID = Cyraren_AppID.None
    Private m_HaspID As Int32 = 0
    Private m_IDFichaHaspLida As Int32 = 0
#End Region

#Region "Propriedades"
    Public Property AppID() As Cyraren_AppID
        Get
            AppID = m_AppID
        End Get
        Set(ByVal Value As Cyraren_AppID)
            m_AppID = Value
        End Set
    End Property
    Public Property HaspID() As Int32
        Get
            HaspID = m_HaspID
        End Get
        Set(ByVal Value As Int32)
            m_HaspID = Value
        End Set
    End Property
    Public ReadOnly Property IDFichaHaspLida() As Int32
        Get
            IDFichaHaspLida = m_IDFichaHaspLida
        End Get
    End Property
#End Region

    ''' <summary>
    ''' False when the application has no licence record; IDFichaHaspLida is then 0.
    ''' </summary>
    Public Function OpenLicenca(ByVal oConn As SqlConnection, ByVal Posto As ClsCfgPosto) As Boolean
        Dim oCmd As New SqlCommand("SELECT HaspID FROM Licencas WHERE AppID=@AppID", oConn)
        Dim oValor As Object
        ' Reset first, so a failed lookup leaves 0 rather than the value from an earlier call.
        m_IDFichaHaspLida = 0
        oCmd.CommandTimeout = Posto.TempoCmd
        ' The enum is sent as its number, e.g. GestaoComercial as 2.
        oCmd.Parameters.AddWithValue("@AppID", CInt(m_AppID))
        oValor = oCmd.ExecuteScalar()
        ' The fallback runs only for GestaoComercial, and only when Licencas has no row or a NULL
        ' HaspID for it.
        If (oValor Is Nothing OrElse IsDBNull(oValor)) And m_AppID = Cyraren_AppID.GestaoComercial Then
            oCmd.CommandText = "SELECT TOP 1 IDFichaHasp FROM LicencaFact"
            oValor = oCmd.ExecuteScalar()
        End If
        If oValor Is Nothing OrElse IsDBNull(oValor) Then Return False
        m_IDFichaHaspLida = CInt(oValor)
        Return True
    End Function

    Public Sub ActualizarLicenca(ByVal oConn As SqlConnection, ByVal Posto As ClsCfgPosto)
        Dim oCmd As New SqlCommand("UPDATE Licencas SET HaspID=@HaspID WHERE AppID=@AppID", oConn)
        oCmd.CommandTimeout = Posto.TempoCmd
        oCmd.Parameters.AddWithValue("@HaspID", m_HaspID)
        oCmd.Parameters.AddWithValue("@AppID", CInt(m_AppID))
        ' When no row is updated, the AppID has no entry yet, so the same command and both
        ' parameters are reused for an INSERT.
        If oCmd.ExecuteNonQuery() = 0 Then
            oCmd.CommandText = "INSERT INTO Licencas (AppID, HaspID) VALUES (@AppID, @HaspID)"
            oCmd.ExecuteNonQuery()
        End If
    End Sub

End Class
End Namespace
