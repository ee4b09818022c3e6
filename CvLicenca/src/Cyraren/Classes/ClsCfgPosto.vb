Namespace Cyraren.Classes
''' <summary>
''' The workstation's settings, read from Posto.cfg in the folder given. Its first non-blank line
''' is the database connection line; a "[SS]" line is decoded first. Without the file the line is
''' empty.
''' </summary>
Public Class ClsCfgPosto

#Region "Declarações"
    Public Const Ficheiro As String = "Posto.cfg"
    Private m_Ligacao As String = ""
    Private m_TempoCmd As Integer = 30
#End Region

#Region "Propriedades"
    Public Property Ligacao() As String
        Get
            Ligacao = m_Ligacao
        End Get
        Set(ByVal Value As String)
            m_Ligacao = Value
        End Set
    End Property
    Public Property TempoCmd() As Integer
        Get
            TempoCmd = m_TempoCmd
        End Get
        Set(ByVal Value As Integer)
            m_TempoCmd = Value
        End Set
    End Property
#End Region

    Public Sub New(ByVal sPath As String)
        Dim sFicheiro As String = IO.Path.Combine(sPath, Ficheiro)
        If Not IO.File.Exists(sFicheiro) Then Exit Sub
        For Each sLinha As String In IO.File.ReadAllLines(sFicheiro)
            If Trim(sLinha) <> "" Then
                m_Ligacao = Rotinas.ModBase.DescodificarSenha(Trim(sLinha))
                Exit For
            End If
        Next
    End Sub

End Class
End Namespace
