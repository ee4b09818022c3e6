' Helpers shared by the importer and exporter: they format dates, times, numbers and text as SQL
' literals, compute VAT with half-up rounding, pad text to fixed widths, decode "[SS]"-prefixed
' stored passwords, and read or change keys in SQL Server connection strings. Every routine is
' stateless and independent, so they can be called in any order. The connection-string readers
' match key names case-insensitively but copy values from the original text, ending each value at
' the next ";" or at the end of the string. Most parsing routines return an empty value or False
' instead of throwing when something fails.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Xml.XPath
Imports System.Xml.Serialization


Namespace Cyraren.Rotinas
Public Module ModBase
    ''' <summary>
    ''' Folder of the running executable; Principal writes its MR.TXT message file here.
    ''' </summary>
    Public Function AppPath() As String
        AppPath = My.Application.Info.DirectoryPath
    End Function


    ''' <summary>
    ''' "HH" is the 24-hour clock, so 14:30 gives '14:30'.
    ''' </summary>
    Public Function CVHoraTextoSQL(ByVal dt As Date) As String
        CVHoraTextoSQL = "'" & dt.ToString("HH:mm") & "'"
    End Function


    Public Function CVHoraTexto(ByVal dt As Date) As String
        CVHoraTexto = dt.ToString("HH:mm")
    End Function


    ''' <summary>
    ''' A text whose fifth character is "-" is read by fixed positions as yyyy-MM-dd; anything else
    ''' is read as dd?MM?yyyy, taking the day from the first two characters and the year from the
    ''' last four. Blank input means today. Val turns non-numeric parts into 0, and DateSerial rolls
    ''' overflowing months or days into the next unit instead of failing.
    ''' </summary>
    Public Function CVTextoData(ByVal sData As String) As Date
        If Len(Trim(sData)) = 0 Then sData = Today.ToString("yyyy-MM-dd")
        If Mid(sData, 5, 1) = "-" Then
            CVTextoData = DateSerial(CInt(Val(Left(sData, 4))), CInt(Val(Mid(sData, 6, 2))), CInt(Val(Right(sData, 2))))
        Else
            CVTextoData = DateSerial(CInt(Val(Right(sData, 4))), CInt(Val(Mid(sData, 4, 2))), CInt(Val(Left(sData, 2))))
        End If
    End Function


    ''' <summary>
    ''' Swaps between yyyy-MM-dd and dd-MM-yyyy using the same fifth-character test as CVTextoData,
    ''' so applying it twice gives back the original layout, always with "-" separators.
    ''' </summary>
    Public Function InverteData(ByVal dt As String) As String
        If Mid(dt, 5, 1) = "-" Then
            InverteData = Right(dt, 2) & "-" & Mid(dt, 6, 2) & "-" & Left(dt, 4)
        Else
            InverteData = Right(dt, 4) & "-" & Mid(dt, 4, 2) & "-" & Left(dt, 2)
        End If
    End Function

    Public Function CVDataTextoSQL(ByVal dt As Date) As String
        CVDataTextoSQL = "'" & dt.ToString("yyyy-MM-dd") & "'"
    End Function


    Public Function ValSQL(ByVal sNumero As String) As Decimal
        ValSQL = CDec("" & sNumero)
    End Function

    Public Function ValMoeda(ByVal sNumero As String, ByVal nDec As Short) As Decimal
        ' Val reads only the leading number and always uses "." as the decimal point. Math.Round
        ' on a Double rounds exact halves to even, unlike the half-up rounding in CalculoIva.
        ValMoeda = Math.Round(Val(sNumero), nDec)
    End Function


    Public Function ConverteNumeroSQL(ByVal Num As String) As String
        ' "1,5" becomes "1.5"; every comma is replaced, so a value with thousands separators such
        ' as "1,000,5" becomes "1.000.5".
        Num = Num.Replace(",", ".")
        Return Num
    End Function


    Public Function CVTextoSQL(ByVal sCampo As String) As String
        ' Single quotes are swapped for the acute accent, not doubled, so the stored text holds
        ' "´" until CVReverteSQL turns it back.
        sCampo = sCampo.Replace("'", "´")
        CVTextoSQL = "'" & sCampo & "'"
    End Function


    Public Function CVTextoLeftSQL(ByVal Campo As String, ByVal iLen As Short) As String
        ' Truncation happens before the quote swap, so the literal holds at most iLen characters
        ' between its quotes.
        Campo = Left(Campo, iLen)
        Campo = Campo.Replace("'", "´")
        CVTextoLeftSQL = "'" & Campo & "'"
    End Function


    ''' <summary>
    ''' ByRef: the caller's variable is changed as well. Surrounding quotes are not removed.
    ''' </summary>
    Public Function CVReverteSQL(ByRef Campo As String) As String

        Campo = Campo.Replace("´", "'")
        CVReverteSQL = "" & Campo & ""

    End Function


    Public Function CalculoIva(ByVal IsentoIva As Boolean, ByVal Incidencia As Decimal, ByVal nTxIva As Decimal, ByVal nCasasDec As Integer) As Decimal
        Dim ValIva As Decimal, ValBase As Decimal
        ' Rounds half-up at nCasasDec places by hand. With Incidencia 0.5, rate 0.25 and 2 places:
        ' ValIva 0.125 gives ValBase 12.5, Int gives 12, the remainder 0.5 adds 1, and the result
        ' is 0.13.
        If Not IsentoIva Then
            ValIva = Incidencia * nTxIva
            ValBase = ValIva * (10 ^ nCasasDec)
            CalculoIva = Int(ValBase)
            If (ValBase - CalculoIva) >= 0.5 Then CalculoIva = CalculoIva + 1
            CalculoIva = CalculoIva / (10 ^ nCasasDec)
        Else
            CalculoIva = 0
        End If
    End Function


    ''' <summary>
    ''' Incidencia already includes VAT, so the net value is taken out first. With 123 at rate 0.23:
    ''' 123 / 1.23 = 100, so the VAT is 23, then it is rounded as in CalculoIva.
    ''' </summary>
    Public Function CalculoIvaInc(ByVal IsentoIva As Boolean, ByVal Incidencia As Decimal, ByVal nTxIva As Double, ByVal nCasasDec As Integer) As Decimal
        Dim ValSemIva As Decimal
        Dim ValIva As Decimal
        Dim ValBase As Decimal
        If Not IsentoIva Then
            ValSemIva = Incidencia / (1 + nTxIva)
            ValIva = Incidencia - ValSemIva
            ValBase = ValIva * (10 ^ nCasasDec)
            CalculoIvaInc = Int(ValBase)
            If (ValBase - CalculoIvaInc) >= 0.5 Then CalculoIvaInc = CalculoIvaInc + 1
            CalculoIvaInc = CalculoIvaInc / (10 ^ nCasasDec)
        Else
            CalculoIvaInc = 0
        End If
    End Function


#Region "Padding"

    Public Function LeftPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        ' Trims, then pads on the right or cuts to exactly Espacos characters: ("ab", 4) gives "ab
        ' ", and RightPad gives "  ab".
        LeftPad = Left(Trim(ImpCampo) & Space(Espacos), Espacos)
    End Function

    Public Function RightPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        RightPad = Right(Space(Espacos) & Trim(ImpCampo), Espacos)
    End Function


    Public Function CenterPad(ByVal ImpCampo As String, ByVal Espacos As Integer) As String
        Dim Acumula As Integer, Tamanho As Integer

        Tamanho = Len(Trim(ImpCampo))
        ' ("abc", 8): Tamanho 3, Acumula (8-3)\2 = 2, result "  abc   ". Any odd leftover space
        ' goes to the right. Text longer than Espacos is cut from the left end.
        Acumula = (Espacos - Tamanho) \ 2

        If Tamanho > Espacos Then
            CenterPad = Mid(Trim(ImpCampo), 1, Espacos)
        Else
            CenterPad = Mid(Space(Acumula) & Trim(ImpCampo) & Space(Espacos), 1, Espacos)
        End If
    End Function

#End Region

#Region "Desincriptar"
    Public Function DescodificarSenha(ByVal Senha As String) As String
        Dim SenhaOK As Boolean
        Dim oCriptar2001 As New Cls2001Criptar
        Dim oCriptar As New cls0000Criptar
        Dim i As Short, iOffset As Short, DB_Senha As String

        DescodificarSenha = Senha

        ' Text without the "[SS]" prefix is returned unchanged, as if it were not encoded.
        If Len(Senha) <= 4 Then Exit Function
        If Mid(Senha, 1, 4) <> "[SS]" Then Exit Function
        Senha = Mid(Senha, 5)

        SenhaOK = True
        ' tentar descodificar a senha
        With oCriptar2001
            ' The Cls2001Criptar result is tried first; cls0000Criptar is used only when the first
            ' one reports the text invalid. If both report it invalid, the function returns an
            ' empty string.
            .DoDescrypta(Senha, "sa")
            If Not .Valido Then
                With oCriptar
                    .DoDescrypta(Senha, "sa")
                    If .Valido Then
                        Senha = oCriptar.Texto
                    Else
                        SenhaOK = False
                    End If
                End With
            Else
                Senha = oCriptar2001.Texto
            End If
        End With

        If SenhaOK Then
            ' After decryption, the first two characters give a shift of (value Mod 7), the last
            ' two characters are dropped, and each remaining character is raised by that shift.
            ' Example: "10abcdXY" gives shift 3, body "abcd", result "defg".
            iOffset = CShort(Val(Left(Senha, 2)) Mod 7)
            DB_Senha = Mid(Senha, 3, Len(Senha) - 4)
            Senha = ""
            For i = 1 To CShort(Len(DB_Senha))
                Senha = Senha & Chr(Asc(Mid(DB_Senha, i, 1)) + iOffset)
            Next i
        Else
            Senha = ""
        End If
        DescodificarSenha = Senha
    End Function


    Public Function HaspEspecial(ByVal ID As Int32) As Boolean

        ' True only for these four fixed IDs.
        HaspEspecial = (ID = 1079312338 _
            Or ID = 774074755 _
            Or ID = 1776788123 _
            Or ID = 627859935)

    End Function
#End Region

#Region "Gerirconnect"
    Public Function RetirarEspacos(ByVal s As String) As String
        ' Removes every space, including any inside values.
        RetirarEspacos = s.Replace(" ", "")
    End Function


    ''' <summary>
    ''' Replaces the value of an existing DATABASE key in place, keeping the text from its ";"
    ''' onward, or appends the key if none is found. "Server=x;Database=a;Uid=u" with "b" gives
    ''' "Server=x;DATABASE=b;Uid=u", and "Server=x" gives "Server=x;DATABASE=b". Returns "" on any
    ''' exception.
    ''' </summary>
    Public Function InserirDATABASE(ByVal sconn As String, ByVal sdataBase As String) As String

        Dim i As Short, i1 As Short, sRet As String = ""
        Try
            sRet = ""
            i = CShort(InStr(1, UCase(sconn), UCase("DATABASE=")))
            If i > 0 Then
                i1 = CShort(InStr(i + Len(UCase("DATABASE=")), sconn, ";"))
                If i1 > 0 Then
                    sRet = Mid(sconn, 1, i - 1) & "DATABASE=" & sdataBase & "" & Mid(sconn, i1)
                Else
                    sRet = Mid(sconn, 1, i - 1) & "DATABASE=" & sdataBase & ""
                End If
            Else
                sRet = Trim(sconn)
                If Mid(sRet, Len(sRet), 1) <> ";" Then sRet = sRet & ";"
                sRet = sRet & "DATABASE=" & sdataBase & ""
            End If
        Catch ex As Exception
            sRet = ""
        End Try
        InserirDATABASE = sRet
    End Function

    ''' <summary>
    ''' Each key is found anywhere in the text by case-insensitive substring search. Keys that are
    ''' not found leave their output as "". The result is True unless an exception occurs, so True
    ''' does not mean every key was found.
    ''' </summary>
    Public Function LerDadosLigacao(ByVal sconn As String, ByRef Servidor As String, ByRef BaseDados As String, ByRef User As String, ByRef Pwd As String) As Boolean

        Dim i As Short, i1 As Short

        User = ""
        Servidor = ""
        BaseDados = ""
        Pwd = ""

        Dim sconn1 As String = sconn
        Try
            ' ir buscar server
            i = CShort(InStr(1, UCase(sconn1), UCase("SERVER=")))
            If i > 0 Then
                i1 = CShort(InStr(i, sconn1, ";"))
                If i1 > 0 Then
                    Servidor = Mid(sconn1, i + Len("SERVER="), i1 - i - Len("SERVER="))
                Else
                    Servidor = Mid(sconn1, i + Len("SERVER="))
                End If
            End If
            ' ir buscar uid
            i = CShort(InStr(1, UCase(sconn1), UCase("UID=")))
            If i > 0 Then
                i1 = CShort(InStr(i, sconn1, ";"))
                If i1 > 0 Then
                    User = Mid(sconn1, i + Len("UID="), i1 - i - Len("UID="))
                Else
                    User = Mid(sconn1, i + Len("UID="))
                End If
            End If
            ' ir buscar PWD
            i = CShort(InStr(1, UCase(sconn1), UCase("PWD=")))
            If i > 0 Then
                i1 = CShort(InStr(i, sconn1, ";"))
                If i1 > 0 Then
                    Pwd = Mid(sconn1, i + Len("PWD="), i1 - i - Len("PWD="))
                Else
                    Pwd = Mid(sconn1, i + Len("PWD="))
                End If
            End If
            ' ir buscar DATABASE
            i = CShort(InStr(1, UCase(sconn1), UCase("DATABASE=")))
            If i > 0 Then
                i1 = CShort(InStr(i, sconn1, ";"))
                If i1 > 0 Then
                    BaseDados = Mid(sconn1, i + Len("DATABASE="), i1 - i - Len("DATABASE="))
                Else
                    BaseDados = Mid(sconn1, i + Len("DATABASE="))
                End If
            End If
            LerDadosLigacao = True
        Catch ex As Exception
            LerDadosLigacao = False
        End Try
    End Function


    Public Function GetKeyConnection(ByVal Key As String, ByVal sConnStr As String, ByRef KeyValue As String) As Boolean
        ' Solicitar o valor de uma chave na connection string
        Dim i As Short, i1 As Short
        Dim Conn As String = sConnStr
        ' Leng includes the "=" appended below, so the value starts just after it. The function
        ' returns True whenever the key is found, even if its value is empty.
        Dim Leng As Integer = Key.Length + 1

        KeyValue = ""
        Key += "="
        Try
            i = CShort(InStr(1, Conn.ToUpper, Key.ToUpper))
            If i > 0 Then
                i1 = CShort(InStr(i, Conn, ";"))
                If i1 > 0 Then
                    KeyValue = Mid(Conn, i + Leng, i1 - i - Leng)
                Else
                    KeyValue = Mid(Conn, i + Leng)
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    '' retorno:      Verdadeiro se conseguiu abrir e fechar a ligação
    Public Function TestaLigacao(ByVal sconn As String) As Boolean
        Dim ConnTeste As New System.Data.SqlClient.SqlConnection(sconn)
        Try
            ConnTeste.Open()
            ConnTeste.Close()
            TestaLigacao = True
        Catch ex As Exception
            TestaLigacao = False
        End Try
    End Function

    ''' <summary>
    ''' Counts the characters after the first "."; "#,##0.00" gives 8 - 6 = 2, and a format with no
    ''' "." gives 0.
    ''' </summary>
    Public Function nCasasDecimais(ByRef sFormato As String) As Short
        Dim i As Short
        nCasasDecimais = 0
        i = CShort(InStr(1, sFormato, "."))
        If i <> 0 Then nCasasDecimais = CShort(Len(sFormato) - i)
    End Function


    ''' <summary>
    ''' Detects the column by running a query against it: only a SqlException makes the result
    ''' False. oConn must already be open, and other exception types pass to the caller.
    ''' </summary>
    Public Function CampoExistetabela(ByVal Campo As String, ByVal Tabela As String, ByVal oConn As SqlClient.SqlConnection) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Dim oEx As SqlClient.SqlException
        CampoExistetabela = True
        Try
            With oCmd
                .CommandType = CommandType.Text
                .CommandText = "SELECT TOP 1 " & Tabela & "." & Campo & " FROM " & Tabela

                .Connection = oConn
                .ExecuteScalar()
            End With
        Catch oEx
            ' se existe excepção não existe o campo
            CampoExistetabela = False
        End Try
    End Function
#End Region

End Module
End Namespace
