' Stateless helper functions for building SQL text from dates, times, numbers and strings, for
' parsing date strings, for rounding VAT, for fixed-width padding, for reading keys from
' connection strings and for probing a SQL Server connection or column. The functions keep no
' shared state and do not call one another. CVTextoSQL and CVReverteSQL form a pair: one swaps
' single quotes for an acute accent and the other swaps them back. DescodificarSenha hands a
' "[SS]"-prefixed value to the two Criptar classes and then shifts its characters.
Imports System.IO
Imports System.Security.Cryptography

Imports CvLicenca.Cyraren.Classes
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection

Namespace Cyraren.Rotinas
Public Module ModBase

    Public Function Path() As String
        Return My.Application.Info.DirectoryPath()
    End Function

    Public Function CVHoraTextoSQL(ByVal dt As Date) As String
        Return "'" & dt.ToString("HH:mm") & "'"
    End Function

    Public Function CVHoraTexto(ByVal dt As Date) As String
        Return dt.ToString("HH:mm")
    End Function
    ''' <summary>
    ''' Accepts yyyy-MM-dd, detected by a hyphen at position 5, or else day in characters 1-2, month
    ''' in 4-5 and year in the last four, with any separators. Val gives 0 for non-numeric parts,
    ''' and DateSerial rolls out-of-range parts over, so a month of 0 becomes December of the
    ''' previous year.
    ''' </summary>
    Public Function CVTextoData(ByVal sData As String) As Date

        ' Blank input becomes today in the first format, so the function returns Today.
        If Len(Trim(sData)) = 0 Then
            sData = Today.ToString("yyyy-MM-dd")
        End If

        If (Mid(sData, 5, 1) = "-") Then
            CVTextoData = DateSerial(Val(Left(sData, 4)), Val(Mid(sData, 6, 2)), Val(Right(sData, 2)))
        Else
            CVTextoData = DateSerial(Val(Right(sData, 4)), Val(Mid(sData, 4, 2)), Val(Left(sData, 2)))
        End If

        Return CVTextoData
    End Function

    ''' <summary>
    ''' Uses the same position test as CVTextoData and converts between yyyy-MM-dd and dd-MM-yyyy;
    ''' the output always uses hyphens, whatever separator the input had.
    ''' </summary>
    Public Function InverteData(ByVal dt As String) As String
        If Mid(dt, 5, 1) = "-" Then
            InverteData = Right(dt, 2) & "-" & Mid(dt, 6, 2) & "-" & Left(dt, 4)
        Else
            InverteData = Right(dt, 4) & "-" & Mid(dt, 4, 2) & "-" & Left(dt, 2)
        End If
    End Function

    Public Function CVDataTextoSQL(ByVal dt As Date) As String
        Return "'" & dt.ToString("yyyy-MM-dd") & "'"
    End Function


    Public Function ValSQL(ByVal sNumero As String) As Decimal

        Dim nValor As Decimal

        ' Concatenating with "" turns Nothing into an empty string. The implicit String-to-Decimal
        ' conversion then follows the current culture's number format and throws on empty or
        ' non-numeric text.
        nValor = "" & sNumero

        Return nValor

    End Function

    Public Function ValMoeda(ByVal sNumero As String, ByVal nDec As Short) As Decimal
        ' Val reads only a leading number with a dot as decimal point, so "1,5" reads as 1.
        ' Math.Round on the Double then rounds halves to even, e.g. 2.5 with 0 places gives 2.
        Return Math.Round(Val(sNumero), nDec)
    End Function


    Public Function ConverteNumeroSQL(ByVal Num As String) As String
        ' Turns comma decimal separators into dots so the number can be embedded in SQL text.
        Num = Num.Replace(Chr(44), Chr(46))
        Return Num
    End Function

    Public Function CVTextoSQL(ByVal sCampo As String) As String
        ' Quotes are replaced by an acute accent rather than doubled, so the stored text differs
        ' from the input until CVReverteSQL maps it back.
        sCampo = sCampo.Replace("'", "´")
        Return "'" & sCampo & "'"
    End Function

    Public Function CVTextoLeftSQL(ByVal Campo As String, ByVal iLen As Int16) As String
        ' Truncation happens before the one-for-one replacement, so the result is at most iLen + 2
        ' characters including the quotes.
        Campo = Microsoft.VisualBasic.Left(Campo, iLen)
        Campo = Campo.Replace("'", "´")
        Return "'" & Campo & "'"
    End Function


    ''' <summary>
    ''' ByRef: the caller's variable is changed as well as returned.
    ''' </summary>
    Public Function CVReverteSQL(ByRef Campo As String) As String
        Campo = Campo.Replace("´", "'")
        Return "" & Campo & ""
    End Function

    Public Function CalculoIva(ByVal IsentoIva As Boolean, ByVal Incidencia As Decimal, ByVal nTxIva As Decimal, ByVal nCasasDec As Integer) As Decimal
        Dim nArredondado As Decimal
        Dim nEscalado As Decimal
        Dim nIva As Decimal

        ' Applies the rate as given, so 23% is passed as 0.23. Rounding scales by 10^nCasasDec,
        ' truncates with Int and adds one when the remainder is at least 0.5, which rounds halves
        ' upward. E.g. 10.05 × 0.23 = 2.3115 scales to 231.15, Int gives 231, the remainder 0.15
        ' is kept down, and the result is 2.31.
        If IsentoIva = False Then
            nIva = Incidencia * nTxIva
            nEscalado = nIva * 10 ^ nCasasDec
            nArredondado = Int(nEscalado)
            If ((nEscalado - nArredondado) >= 0.5) Then
                nArredondado = nArredondado + 1
            End If
            nIva = nArredondado / 10 ^ nCasasDec
        Else
            nIva = 0
        End If

        CalculoIva = nIva
    End Function

    Public Function CalculoIvaInc(ByVal IsentoIva As Boolean, ByVal Incidencia As Decimal, ByVal nTxIva As Double, ByVal nCasasDec As Integer) As Decimal
        Dim nIva As Decimal
        Dim nEscalado As Decimal
        Dim nArredondado As Decimal
        Dim nBase As Decimal
        Dim nResultado As Decimal

        If IsentoIva = False Then
            ' Takes the tax already inside a tax-inclusive amount, as the amount minus amount / (1
            ' + rate), then rounds it as CalculoIva does. E.g. 123 at 0.23 gives a base of 100 and
            ' a tax of 23.00.
            nBase = Incidencia / (1 + nTxIva)
            nIva = Incidencia - nBase
            nEscalado = nIva * 10 ^ nCasasDec
            nArredondado = Int(nEscalado)
            If ((nEscalado - nArredondado) >= 0.5) Then
                nArredondado = nArredondado + 1
            End If
            nResultado = nArredondado / 10 ^ nCasasDec
        Else
            nResultado = 0
        End If

        CalculoIvaInc = nResultado
    End Function


    Public Function LeftPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        ' Left-aligns the text: it trims, appends spaces and keeps the first Espacos characters,
        ' so " ab" with 5 gives "ab   " and longer text is cut at the right.
        LeftPad = Left(Trim(ImpCampo) & Space(Espacos), Espacos)
    End Function

    Public Function RightPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        ' Right-aligns the text by keeping the last Espacos characters, so longer text loses its
        ' start, e.g. "abcdef" with 4 gives "cdef".
        RightPad = Microsoft.VisualBasic.Right(Space(Espacos) & Trim(ImpCampo), Espacos)
    End Function

    Public Function CenterPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        Dim Tamanho As Integer
        Dim nCentro As Integer
        Tamanho = Len(Trim(ImpCampo))
        ' The left margin is rounded down: text of 3 characters in a width of 8 gets 2 spaces
        ' before it and 3 after.
        nCentro = (Espacos - Tamanho) \ 2
        ' Tested before Space(nCentro) is reached, because nCentro is negative here and Space
        ' throws on a negative count.
        If Tamanho > Espacos Then
            CenterPad = Mid(Trim(ImpCampo), 1, Espacos)
        Else
            CenterPad = Mid(Space(nCentro) & Trim(ImpCampo) & Space(Espacos), 1, Espacos)
        End If
    End Function

    Public Function DescodificarSenha(ByVal Senha As String) As String
        Dim iAsc, ii, i As Int16
        Dim Encriptada As Boolean
        Dim Password, Senha_ As String
        Dim k As New Cls2001Criptar
        Dim j As New cls0000Criptar
        Dim Result As String

        Senha_ = Senha
        ' Input of four characters or fewer, or without the "[SS]" prefix, is returned unchanged.
        If (Len(Senha) > 4) Then
            If (Mid(Senha, 1, 4) = "[SS]") Then
                Senha = Mid(Senha, 5)
                Encriptada = True

                ' Cls2001Criptar is tried first, and cls0000Criptar only when the first reports
                ' Valido as False. If both fail, the result is an empty string.
                k.DoDescrypta(Senha, "sa")
                If Not k.Valido Then
                    j.DoDescrypta(Senha, "sa")
                    If j.Valido Then
                        Senha = j.Texto
                    Else
                        Encriptada = False
                    End If
                Else
                    Senha = k.Texto()
                End If

                If Encriptada Then
                    ' The first two decrypted characters, read as a number mod 7, give a shift
                    ' that is added to each character code between them and the last two
                    ' characters, which are dropped. E.g. a prefix of 10 shifts by 3, and a
                    ' non-numeric prefix shifts by 0.
                    iAsc = Val(Microsoft.VisualBasic.Left(Senha, 2)) Mod 7
                    Senha_ = Mid(Senha, 3, Len(Senha) - 4)
                    Senha = ""
                    For ii = 1 To Len(Senha_)
                        Senha = Senha & Chr(Asc(Mid(Senha_, ii, 1)) + iAsc)
                    Next
                Else
                    Senha = ""
                End If
                Result = Senha
                Return Result
            End If
        End If
        Result = Senha
        Return Result
    End Function


    Public Function HaspEspecial(ByVal ID As Int32) As Boolean
        ' True only when ID is one of these four fixed values.
        Return ID = 1079312338 Or ID = 774074755 Or ID = 1776788123 Or ID = 627859935
    End Function

    Public Function RetirarEspacos(ByVal s As String) As String
        Return s.Replace(" ", "")
    End Function

    Public Function InserirDATABASE(ByVal sconn As String, ByVal sdataBase As String) As String
        Dim iPosOld As Int16, iPosNew As Int16
        Dim sch As String
        InserirDATABASE = ""
        Try
            ' An existing DATABASE= entry, matched without regard to case, has its value replaced
            ' up to the next semicolon or the end. E.g. "Server=x;Database=a;UID=u" with "b" gives
            ' "Server=x;DATABASE=b;UID=u".
            iPosOld = InStr(1, UCase(sconn), UCase("DATABASE="))
            If iPosOld > 0 Then
                iPosNew = InStr(iPosOld + Len(UCase("DATABASE=")), sconn, ChrW(59))
                If iPosNew > 0 Then
                    sch = Mid(sconn, 1, iPosOld - 1) & "DATABASE=" & sdataBase & Space(0) & Mid(sconn, iPosNew)
                    Return sch
                Else
                    sch = Mid(sconn, 1, iPosOld - 1) & "DATABASE=" & sdataBase & Space(0)
                    Return sch
                End If
            Else
                sch = Trim(sconn)
                ' Adds a separating semicolon before appending the key. An empty string makes Mid
                ' start at 0, which throws, so empty input returns "" through the catch.
                If Mid(sch, Len(sch), 1) <> ChrW(59) Then
                    sch = sch & ChrW(59)
                End If
                sch = sch & "DATABASE=" & sdataBase & Space(0)
                Return sch
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function LerDadosLigacao(ByVal sconn As String, ByRef Servidor As String, ByRef BaseDados As String, ByRef User As String, ByRef Pwd As String) As Boolean
        Dim iPosOld, iPosEnd As Int16
        Dim Sc As String

        User = ""
        Servidor = ""
        BaseDados = ""
        Pwd = ""

        Sc = sconn
        Try

            ' The offsets 7, 4, 4 and 9 are the lengths of the key texts, and each value runs to
            ' the next semicolon or the end. Only these spellings are read, so keys such as "Data
            ' Source" or "User ID" leave their outputs empty.
            iPosOld = InStr(1, UCase(Sc), UCase("SERVER="))
            If iPosOld > 0 Then
                iPosEnd = InStr(iPosOld, Sc, ChrW(59))
                If iPosEnd > 0 Then
                    Servidor = Mid(Sc, iPosOld + 7, iPosEnd - iPosOld - 7)
                Else
                    Servidor = Mid(Sc, iPosOld + 7)
                End If
            End If

            iPosOld = InStr(1, UCase(Sc), UCase("UID="))
            If iPosOld > 0 Then
                iPosEnd = InStr(iPosOld, Sc, ChrW(59))
                If iPosEnd > 0 Then
                    User = Mid(Sc, iPosOld + 4, iPosEnd - iPosOld - 4)
                Else
                    User = Mid(Sc, iPosOld + 4)
                End If
            End If

            iPosOld = InStr(1, UCase(Sc), UCase("PWD="))
            If iPosOld > 0 Then
                iPosEnd = InStr(iPosOld, Sc, ChrW(59))
                If iPosEnd > 0 Then
                    Pwd = Mid(Sc, iPosOld + 4, iPosEnd - iPosOld - 4)
                Else
                    Pwd = Mid(Sc, iPosOld + 4)
                End If
            End If

            iPosOld = InStr(1, UCase(Sc), UCase("DATABASE="))
            If iPosOld > 0 Then
                iPosEnd = InStr(iPosOld, Sc, ChrW(59))
                If iPosEnd > 0 Then
                    BaseDados = Mid(Sc, iPosOld + 9, iPosEnd - iPosOld - 9)
                Else
                    BaseDados = Mid(Sc, iPosOld + 9)
                End If
            End If

            Return True

        Catch ex As Exception
        End Try
        ' Reached only when an exception occurred; missing keys alone still return True.
        Return False
    End Function

    Public Function GetKeyConnection(ByVal Key As String, ByVal sConnStr As String, ByRef KeyValue As String) As Boolean
        Dim Sc As String
        Dim iPosOld, iPosEnd As Int16

        Dim iLen As Int32

        Sc = sConnStr
        ' The key length including the equals sign, e.g. 4 for "UID". Thus "Server=s;UID=u;PWD=p"
        ' finds "UID=" at 10 and the semicolon at 15, and Mid(Sc, 14, 1) gives "u".
        iLen = Key.Length + 1

        KeyValue = ""
        Key = Key & ChrW(61)
        Try
            iPosOld = InStr(1, Sc.ToUpper, Key.ToUpper)
            If iPosOld > 0 Then
                iPosEnd = InStr(iPosOld, Sc, ChrW(59))
                If iPosEnd > 0 Then
                    KeyValue = Mid(Sc, iPosOld + iLen, iPosEnd - iPosOld - iLen)
                Else
                    KeyValue = Mid(Sc, iPosOld + iLen)
                End If
                ' True whenever the key is present, even with an empty value.
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function TestaLigacao(ByVal sconn As String) As Boolean
        Dim Conn As New SqlClient.SqlConnection(sconn)

        Try
            ' Any exception from Open is reported as False, and the connection is not kept open.
            Conn.Open()
            Conn.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function nCasasDecimais(ByRef sFormato As String) As Int16
        Dim iPos As Int16
        nCasasDecimais = 0
        ' Counts the characters after the first dot, e.g. "#,##0.00" gives 2; a format with no dot
        ' gives 0.
        iPos = InStr(1, sFormato, Chr(46))
        If iPos <> 0 Then nCasasDecimais = Len(sFormato) - iPos
        Return nCasasDecimais
    End Function

    Public Function CampoExistetabela(ByVal Campo As String, ByVal Tabela As String, ByVal oConn As SqlClient.SqlConnection) As Boolean
        Dim oCmd As SqlClient.SqlCommand


        oCmd = New SqlClient.SqlCommand

        CampoExistetabela = True
        Try
            With oCmd
                .CommandType = CommandType.Text
                .CommandText = "SELECT" & Space(1) & "TOP" & Space(1) & "1" & Space(1) & Tabela & "." & Campo & Space(1) & "FROM" & Space(1) & Tabela
                .Connection = oConn
                ' The returned value is ignored, so an empty table still gives True.
                .ExecuteScalar()
            End With
        Catch ex As SqlException
            ' Only SqlException, such as an invalid column or table name, gives False. Other
            ' exceptions, e.g. the InvalidOperationException from a closed connection, propagate
            ' to the caller.
            CampoExistetabela = False
        End Try
    End Function

End Module
End Namespace
