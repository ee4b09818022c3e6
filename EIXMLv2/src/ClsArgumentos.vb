''' <summary>
''' Os argumentos da chamada (/ID: /NOME: /NUMERO: /TEMPO: /TIPO: /CNS: /VISTO:) e o resultado
''' (Erro, Mensagem) que os formulários escrevem em MR.TXT.
''' </summary>
Public Class ClsArgumentos
    ''' <summary>
    ''' Main fills this from /ID: with CInt, so a non-numeric value ends the call before any form
    ''' opens, and a missing key leaves 0.
    ''' </summary>
    Private m_FileID As Integer
    ''' <summary>
    ''' All string fields start as "", so a missing /NOME: or /CNS: reads as empty text, never
    ''' Nothing.
    ''' </summary>
    Private m_Ficheiro As String = ""
    Private m_Numero As Integer
    ''' <summary>
    ''' Main passes this to the ClsCfgConn constructor before it builds the connection.
    ''' </summary>
    Private m_Tempo As Integer
    ''' <summary>
    ''' Defaults to False, so a call without /TIPO: opens the export form; only /TIPO:0 sets it
    ''' True.
    ''' </summary>
    Private m_Importar As Boolean
    ''' <summary>
    ''' Any colons after the first one in the /CNS: argument stay in this value.
    ''' </summary>
    Private m_ConnectString As String = ""
    ''' <summary>
    ''' This is filled from the /VISTO: key.
    ''' </summary>
    Private m_Campo As Integer
    ''' <summary>
    ''' Main never sets Erro or Mensagem, so they start as False and "".
    ''' </summary>
    Private m_Erro As Boolean
    Private m_Mensagem As String = ""

    Public Property FileID() As Integer
        Get
            Return m_FileID
        End Get
        Set(ByVal Value As Integer)
            m_FileID = Value
        End Set
    End Property
    Public Property Ficheiro() As String
        Get
            Return m_Ficheiro
        End Get
        Set(ByVal Value As String)
            m_Ficheiro = Value
        End Set
    End Property
    Public Property Numero() As Integer
        Get
            Return m_Numero
        End Get
        Set(ByVal Value As Integer)
            m_Numero = Value
        End Set
    End Property
    Public Property Tempo() As Integer
        Get
            Return m_Tempo
        End Get
        Set(ByVal Value As Integer)
            m_Tempo = Value
        End Set
    End Property
    Public Property Importar() As Boolean
        Get
            Return m_Importar
        End Get
        Set(ByVal Value As Boolean)
            m_Importar = Value
        End Set
    End Property
    Public Property ConnectString() As String
        Get
            Return m_ConnectString
        End Get
        Set(ByVal Value As String)
            m_ConnectString = Value
        End Set
    End Property
    Public Property Campo() As Integer
        Get
            Return m_Campo
        End Get
        Set(ByVal Value As Integer)
            m_Campo = Value
        End Set
    End Property
    Public Property Erro() As Boolean
        Get
            Return m_Erro
        End Get
        Set(ByVal Value As Boolean)
            m_Erro = Value
        End Set
    End Property
    Public Property Mensagem() As String
        Get
            Return m_Mensagem
        End Get
        Set(ByVal Value As String)
            m_Mensagem = Value
        End Set
    End Property
End Class
