' Reads a stored connection line, turns it into a usable SQL Server connection string, and then
' opens a connection with it. GetConnectionString must run before CriarTestarConnection, because
' the latter opens whatever m_ConnectStr holds at that moment. The line is first passed through
' ModBase.DescodificarSenha. The result is then handled in one of two ways: an older key format
' marked by a Provider key, or a string that SqlConnectionStringBuilder can parse. Progress and
' failures are reported through the two events and the Mensagem and LastStatus properties.
Imports System
Imports System.Data.SqlClient
Imports EIXMLv2.Cyraren.Rotinas
Public Class ClsCfgConn

#Region "Declarações"

    ''' <summary>
    ''' OnError fires only when the builder parse fails or a connection cannot be made. A missing
    ''' key in the Provider format only sets m_Mensagem.
    ''' </summary>
    Public Event OnExecute(ByVal Mensagem As String)
    Public Event OnError(ByVal MsgErro As String)

    Private m_Mensagem As String
    Private m_Server As String = ""
    Private m_Basedados As String = ""
    Private m_User As String = ""
    Private m_Pwd As String = ""
    Private m_Path As String
    Private m_TpConn As Integer
    Private m_ConnectStr As String = ""
    ''' <summary>
    ''' Starts True, and is overwritten by GetConnectionString and by CriarTestarConnection.
    ''' </summary>
    Private m_LastStatus As Boolean = True
#End Region

#Region "Propriedades"
    Public Property BaseDados() As String
        Get
            BaseDados = m_Basedados
        End Get
        Set(ByVal Value As String)
            m_Basedados = Value
        End Set
    End Property
    Public Property TempConn() As Integer
        Get
            TempConn = m_TpConn
        End Get
        Set(ByVal Value As Integer)
            m_TpConn = Value
        End Set
    End Property
    Public Property LastStatus() As Boolean
        Get
            LastStatus = m_LastStatus
        End Get
        Set(ByVal Value As Boolean)
            m_LastStatus = Value
        End Set
    End Property
    Public Property ConnectStr() As String
        Get
            ConnectStr = m_ConnectStr
        End Get
        Set(ByVal Value As String)
            m_ConnectStr = Value
        End Set
    End Property
    Public Property Mensagem() As String
        Get
            Mensagem = m_Mensagem
        End Get
        Set(ByVal Value As String)
            m_Mensagem = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The wait time is never allowed below 45, so New(30) keeps 45 and New(60) keeps 60.
    ''' </summary>
    Public Sub New(ByVal TempoEspera As Integer)
        'Inicializar variáveis
        m_Mensagem = ""
        m_TpConn = TempoEspera
        If m_TpConn < 45 Then m_TpConn = 45
    End Sub

    ''' <summary>
    ''' Stores the parse result in LastStatus as well as returning it.
    ''' </summary>
    Public Function GetConnectionString(ByVal sConnectIN As String) As Boolean
        'Obter a string de ligação e as variaveis related

        'Store Connection
        GetConnectionString = SugarDadosConnection(sConnectIN)
        LastStatus = GetConnectionString
    End Function

    Private Function SugarDadosConnection(ByVal Linha As String) As Boolean
        Dim sCryptedLine As String
        Dim bOK As Boolean
        Dim sTpConn As String

        ' Both branches below work on this processed line, never on the raw input.
        sCryptedLine = ModBase.DescodificarSenha(Linha)

        sTpConn = ""
        bOK = True

        ' The presence of a Provider key decides which format the line is read as.
        If ModBase.GetKeyConnection("Provider", sCryptedLine, sTpConn) = True Then
            'O Provider está na connectionstring
            'Old connection strings
            If ModBase.GetKeyConnection("SERVER", sCryptedLine, m_Server) = False Then
                bOK = False
                m_Mensagem = "SERVER=? não existe nos parametros da ligação."
            ElseIf ModBase.GetKeyConnection("UID", sCryptedLine, m_User) = False Then
                bOK = False
                m_Mensagem = "UID=? não existe nos parametros da ligação."
            ElseIf ModBase.GetKeyConnection("Database", sCryptedLine, m_Basedados) = False Then
                bOK = False
                m_Mensagem = "DATABASE=? não existe nos parametros da ligação."
            Else
                ModBase.GetKeyConnection("Pwd", sCryptedLine, m_Pwd)
                ModBase.GetKeyConnection("Connection Timeout", sCryptedLine, sTpConn)
            End If

            If bOK = True Then
                ' This parse runs before the string is built, so Connect Timeout in ConnectStr
                ' takes the configured value. Non-numeric or empty text makes CInt throw and
                ' falls back to 45.
                Try
                    m_TpConn = CInt(sTpConn)
                Catch excpt As Exception
                    'Default of connection Time
                    m_TpConn = 45
                End Try
                'Sugar and Reconstruct Connection String
                m_ConnectStr = "SERVER=" & m_Server & ";DATABASE=" & m_Basedados & ";User ID=" & _
                                    m_User & ";Password=" & m_Pwd & ";Connect Timeout=" & _
                                    CStr(m_TpConn) & ";"
            End If

        Else
            ' This is set before parsing, so if the builder throws, ConnectStr still holds the
            ' processed text even though the result is False.
            m_ConnectStr = sCryptedLine
            Try
                Dim connStringBuilder As New SqlConnectionStringBuilder(sCryptedLine)
                m_Basedados = connStringBuilder("Database")
                m_Server = connStringBuilder("Server")
                m_User = connStringBuilder("User ID")
                m_Pwd = connStringBuilder("Password")
                Try
                    ' The builder reports its own default when the key is absent, and the floor
                    ' further down then lifts any value under 45.
                    m_TpConn = CInt(CStr(connStringBuilder("Connect Timeout")))
                Catch excpt As Exception
                    'Default of connection Time
                    m_TpConn = 45
                End Try
                ' The password goes through DescodificarSenha a second time and is written back,
                ' so ConnectStr carries the processed value. The builder's Connect Timeout is left
                ' as read.
                m_Pwd = ModBase.DescodificarSenha(m_Pwd)
                connStringBuilder("Password") = m_Pwd
                m_ConnectStr = connStringBuilder.ConnectionString
            Catch oEx As Exception
                'A ligação não esta criada
                m_Mensagem = "Configuração da Ligação inválida:" & oEx.Message
                RaiseEvent OnError(m_Mensagem)
                bOK = False
            End Try
        End If

        ' Applies after either branch. For example, a parsed 15 becomes 45, while a parsed 90
        ' stays 90.
        If m_TpConn < 45 Then m_TpConn = 45

        If bOK Then
            RaiseEvent OnExecute("Leitura de Dados da Ligação concluida...")
        End If

        SugarDadosConnection = bOK
    End Function

    ''' <summary>
    ''' Assigns a new SqlConnection to the caller's variable and returns True only once Open
    ''' succeeds. If Open fails, oConn still refers to the new, unopened connection.
    ''' </summary>
    Public Function CriarTestarConnection(ByRef oConn As SqlConnection) As Boolean
        RaiseEvent OnExecute("Estabelecer Ligação à Base de Dados...")
        Try
            oConn = New SqlConnection(m_ConnectStr)
        Catch oEx As System.Data.SqlClient.SqlException
            m_Mensagem = "Erro ao criar a ligação:" & oEx.Message
            RaiseEvent OnError(m_Mensagem)
            LastStatus = False
            Return False
        End Try
        Try
            oConn.Open()
        Catch oEx As System.Data.SqlClient.SqlException
            m_Mensagem = "FALHA NA LIGAÇÃO Á BASE DE DADOS :" & oEx.Message
            RaiseEvent OnError(m_Mensagem)
            LastStatus = False
            Return False
        End Try
        RaiseEvent OnExecute("Ligação estabelecida com sucesso...")
        LastStatus = True
        CriarTestarConnection = True
    End Function

End Class
