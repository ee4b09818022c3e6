' Writes one parsed Ficheiro into the XML_File, XML_Doc and XML_Linha tables inside a single
' SqlTransaction. RegistarFicheiro inserts the file row and reads its identity into m_FileID.
' RegistarDocumentos then hands each Documento to GravarDocumento, which inserts the document row,
' reads its identity into m_DocID and passes the lines through RegistarLinhas to GravarLinha. Both
' IDs are fields shared between these calls, so each document's lines must be saved right after
' that document and before the next one. The first failure stops every loop, the transaction is
' rolled back and the reason is left in Mensagem.
Option Strict Off
Option Explicit On 

Imports EIXMLv2.Cyraren.Rotinas.ModBase
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class ClsImportar
    Private m_Conn As SqlConnection
    Private m_Arg As ClsArgumentos

    Private m_Dados As Ficheiro

    Private m_mensagem As String

    ''' <summary>
    ''' Identity of the XML_File row, set once per RegistarFicheiro call and used as IdFile in every
    ''' XML_Doc insert.
    ''' </summary>
    Private m_FileID As Long
    Private m_DocID As Long

    Public Property Mensagem() As String
        Get
            Return m_mensagem
        End Get
        Set(ByVal Value As String)
            m_mensagem = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the references. The connection must already be open when RegistarFicheiro runs,
    ''' because BeginTransaction fails on a closed SqlConnection.
    ''' </summary>
    Sub New(ByRef oConn As SqlConnection, ByRef oDados As Ficheiro, ByRef oArg As ClsArgumentos)
        m_Conn = oConn
        m_Dados = oDados
        m_Arg = oArg
    End Sub

    Function RegistarFicheiro() As Boolean
        Const ProcName As String = "RegistarFicheiro"
        Dim Resultado As Boolean = True

        Dim SqlQuery As String = ""
        Dim oCmd As SqlCommand
        Dim hits As Integer
        Dim oRs As SqlDataReader = Nothing
        'Inicio Transacao
        Dim oTrans As SqlTransaction = Nothing
        ' Started outside the Try, so a failure to begin the transaction propagates to the caller
        ' instead of being turned into Mensagem.
        oTrans = m_Conn.BeginTransaction
        oCmd = m_Conn.CreateCommand()
        Try
            ' Values are concatenated into the SQL text, and text values go through CVTextoSQL.
            ' StatusFile starts at -1. CONVERT style 120 cut to 10 characters keeps only
            ' yyyy-mm-dd, so DataFile, Controlodata and Registo hold the date without the time.
            SqlQuery = "INSERT INTO XML_File ( " & _
            "NumeroFile, " & _
            "DataFile, " & _
            "EmissorFile, " & _
            " TotalDocFile, " & _
            "NomeFile, " & _
            "StatusFile, " & _
            "Controlodata, " & _
            "Registo, " & _
            "ControloUser" & _
            " ) VALUES (" & _
            m_Arg.Numero & _
            ", CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
            CVTextoSQL(m_Dados.Emissor) & ", " & _
            m_Dados.TotalDocumentos & ", " & _
            CVTextoSQL(m_Arg.Ficheiro) & _
            ", -1, " & _
            "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
            "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
            CVTextoSQL("IMPXML") & _
            ") "

            With oCmd
                ' Required once a local transaction is open: SqlClient refuses to execute a
                ' command on that connection unless it is enlisted in the pending transaction.
                .Transaction = oTrans
                .CommandType = Data.CommandType.Text
                .CommandText = SqlQuery
                hits = .ExecuteNonQuery()
            End With

            If hits <> 1 Then
                Resultado = False
                Mensagem = "Falha ao inserir registo do ficheiro."
            Else
                'Obter ID
                SqlQuery = "SELECT @@IDENTITY As Maximo "
                ' The new ID is the last identity this session inserted, so rows that other
                ' sessions add to XML_File in between do not change it.
                With oCmd
                    .CommandType = Data.CommandType.Text
                    .CommandText = SqlQuery
                    oRs = .ExecuteReader()

                End With

                If oRs.Read() Then
                    ' Concatenating with an empty string turns the value into text before CInt. An
                    ' identity of 42 becomes "42" and then 42, while a NULL becomes an empty
                    ' string that CInt rejects, which the Catch below reports.
                    m_FileID = CInt("" & oRs.GetValue(oRs.GetOrdinal("Maximo")))
                    Resultado = True
                Else
                    Resultado = False
                    Mensagem = "Não foi possível obter o ID do ficheiro."
                End If
                ' Closing the reader is needed before RegistarDocumentos sends more commands on
                ' m_Conn. An open reader blocks further commands on the connection unless it
                ' allows multiple active result sets.
                oRs.Close()

            End If

            If Resultado = True Then
                Resultado = RegistarDocumentos(oTrans)
            End If


        Catch ex As Exception
            ' Any exception ends here and leads to the rollback below. This includes a Nothing
            ' Documents array, which makes GetLowerBound in RegistarDocumentos throw.
            Resultado = False
            Mensagem = "Erro a registar ficheiro:" & ex.Message
        End Try


        If Resultado = True Then
            oTrans.Commit()
        Else
            oTrans.Rollback()
        End If

        Return (Resultado)
    End Function
    Private Function RegistarDocumentos(ByRef Trans As SqlTransaction) As Boolean
        Const ProcName As String = "RegistarDocumentos"
        Dim Resultado As Boolean
        Dim i As Integer
        Dim oDoc As Documento = Nothing
        Resultado = True
        ' Walks by the array's own bounds rather than by TotalDocumentos. The And Resultado in the
        ' condition stops at the first document that fails, so later ones are never attempted.
        i = m_Dados.Documentos.GetLowerBound(0)
        While i <= m_Dados.Documentos.GetUpperBound(0) And Resultado
            oDoc = m_Dados.Documentos(i)
            Resultado = GravarDocumento(Trans, oDoc)
            i += 1
        End While

        Return (Resultado)
    End Function
    Private Function GravarDocumento(ByRef Trans As SqlTransaction, ByRef myDoc As Documento) As Boolean
        Const ProcName As String = "GravarDocumento"
        Dim Resultado As Boolean = True
        Dim oLinhas() As Linha

        Dim SqlQuery As String = ""
        Dim oCmd As SqlCommand
        Dim hits As Integer
        Dim oRs As SqlDataReader = Nothing

        oCmd = m_Conn.CreateCommand()
        Try
            With myDoc
                ' DocIdDoc is always 0 and TipoDoc always 2. The exporter maps only TipoDoc 1 to
                ' "Encomenda", so imported documents come back as "Compra". NLinhasDoc takes
                ' TotalLinhas as supplied, not a count of Linhas. RefExterna goes to
                ' CVTextoLeftSQL with 50.
                SqlQuery = "INSERT INTO XML_Doc ( " & _
                "IdFile, " & _
                "DocIdDoc, " & _
                "TipoDoc, " & _
                "DataDoc, " & _
                "RefExtDoc," & _
                "NLinhasDoc, " & _
                "Controlodata, " & _
                "Registo, " & _
                "ControloUser" & _
                " ) VALUES (" & _
                m_FileID & _
                ", 0, 2, " & _
                CVDataTextoSQL(.DataRegisto) & ", " & _
                CVTextoLeftSQL(.RefExterna, 50) & ", " & _
                .TotalLinhas & ", " & _
                "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
                "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
                CVTextoSQL("IMPXML") & _
                ") "

            End With

            With oCmd
                .Transaction = Trans
                .CommandType = Data.CommandType.Text
                .CommandText = SqlQuery
                hits = .ExecuteNonQuery()
            End With

            If hits <> 1 Then
                Resultado = False
                Mensagem = "Falha ao inserir registo do documento."
            Else
                'Obter ID
                SqlQuery = "SELECT @@IDENTITY As Maximo "
                ' This is the same lookup as for the file. m_DocID becomes this document's IdDoc,
                ' which GravarLinha then uses for every line of this document.
                With oCmd
                    .CommandType = Data.CommandType.Text
                    .CommandText = SqlQuery
                    oRs = .ExecuteReader()
                End With

                If oRs.Read() Then
                    m_DocID = CInt("" & oRs.GetValue(oRs.GetOrdinal("Maximo")))
                    Resultado = True
                Else
                    Resultado = False
                    Mensagem = "Não foi possível obter o ID do Documento."
                End If
                oRs.Close()

            End If
            'Guardar Linhas
            If Resultado = True Then
                ' A Nothing Linhas array makes RegistarLinhas throw on GetLowerBound. The Catch
                ' below turns that into False with a "Registar Documento:" message, which then
                ' triggers the rollback.
                oLinhas = myDoc.Linhas
                Resultado = RegistarLinhas(Trans, oLinhas)

            End If
        Catch ex As Exception
            Resultado = False
            Mensagem = "Registar Documento:" & ex.Message
        End Try

        Return (Resultado)
    End Function

    Private Function RegistarLinhas(ByRef Trans As SqlTransaction, ByRef myLinhas() As Linha) As Boolean
        Const ProcName As String = "RegistarLinhas"
        Dim Resultado As Boolean
        Dim i As Integer
        Dim oLin As Linha = Nothing
        Resultado = True
        i = myLinhas.GetLowerBound(0)
        While i <= myLinhas.GetUpperBound(0) And Resultado
            oLin = myLinhas(i)
            Resultado = GravarLinha(Trans, oLin)
            i += 1
        End While

        Return (Resultado)

    End Function
    Private Function GravarLinha(ByRef Trans As SqlTransaction, ByRef myLin As Linha) As Boolean
        Dim Resultado As Boolean = True

        Dim SqlQuery As String = ""
        Dim oCmd As SqlCommand
        Dim hits As Integer

        oCmd = m_Conn.CreateCommand()
        Try
            With myLin
                ' CStr formats Qt and CustoU with the current culture, so 2.5 may reach
                ' ConverteNumeroSQL as "2,5". CustoPUCLinha is always written as 0, and
                ' StatusProcLinha takes StatusLinProc as supplied.
                SqlQuery = "INSERT INTO XML_Linha ( " & _
                "IdDoc, " & _
                "LinIdLinha, " & _
                "ProcIdLinha, " & _
                "StatusProcLinha, " & _
                "RefProdLinha, " & _
                "QtLinha, " & _
                "UnidadeLinha, " & _
                "CustoULinha, " & _
                "CustoPUCLinha, " & _
                " Controlodata, " & _
                "Registo, " & _
                "ControloUser" & _
                " ) VALUES (" & _
                m_DocID & ", " & _
                .LinhaID & ", " & _
                .LinhaProcID & ", " & _
                .StatusLinProc & ", " & _
                CVTextoSQL(.ProdutoREF) & ", " & _
                ConverteNumeroSQL(CStr(.Qt)) & ", " & _
                CVTextoSQL(.Unidade) & ", " & _
                ConverteNumeroSQL(CStr(.CustoU)) & ", " & _
                ConverteNumeroSQL(CStr(0)) & ", " & _
                "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
                "CONVERT(NVARCHAR(10), GETDATE(), 120) , " & _
                CVTextoSQL("IMPXML") & _
                ") "

            End With

            With oCmd
                .Transaction = Trans
                .CommandType = Data.CommandType.Text
                .CommandText = SqlQuery
                hits = .ExecuteNonQuery()
            End With

            If hits <> 1 Then
                Resultado = False
                Mensagem = "Falha ao inserir linha do documento."
            End If

        Catch ex As Exception
            Resultado = False
            Mensagem = "Inserir Linha:" & ex.Message
        End Try

        Return (Resultado)
    End Function
End Class
