''' <summary>
''' Entry point: it requires exactly eight command-line arguments, with the first being the "v2.1"
''' version tag, and copies the /KEY:value arguments into a ClsArgumentos. Next, ClsCfgConn builds
''' and tests the SQL connection, and the import or export dialog is shown modally depending on
''' TIPO. The connection is closed and disposed once the dialog returns. Argument and version errors
''' go through EscreverMensagem. Because MR.TXT is deleted first, any message found there was
''' written during this run.
''' </summary>
Module Principal
    <STAThread()> _
    Public Sub Main()
        Dim Argumentos As New ArrayList, Args As ClsArgumentos, ApplVer As String, Arg As String, Val As String
        Dim Mensagem As String = "", Conn As System.Data.SqlClient.SqlConnection
        LimparFicheiro()
        ' verificar se foram passados argumentos
        Try
            Dim i As Integer
            For i = 0 To My.Application.CommandLineArgs.Count - 1
                Argumentos.Add(My.Application.CommandLineArgs(i))
            Next i
        Catch ex As Exception
            Mensagem = "Falha na comunicação:" & ex.Message
            EscreverMensagem(Mensagem)
            Exit Sub
        End Try

        ' The first argument must be the caller's version tag. The other seven are read as
        ' /KEY:value pairs.
        If Argumentos.Count <> 8 Then
            Mensagem = "Chamada com argumentos inválidos!"
            EscreverMensagem(Mensagem)
            Exit Sub
        End If
        ' Argumentos holds Objects, so CStr is needed. The version check is exact and
        ' case-sensitive.
        ApplVer = CStr(Argumentos(0))
        If ApplVer <> "v2.1" Then
            Mensagem = "Versão da aplicação de chamada é incorrecta!"
            EscreverMensagem(Mensagem)
            Exit Sub
        End If

        Arg = ""
        Val = ""
        ' validar argumentos
        Args = New ClsArgumentos
        Dim i1 As Integer
        Try
            For i1 = 1 To Argumentos.Count - 1
                ' Arguments without a leading "/" or a ":" are skipped, and unknown keys are ignored.
                ' A repeated key keeps its last value. A non-numeric value for a numeric key ends the
                ' call with the invalid-arguments message.
                If Argumento(CStr(Argumentos(i1)), Arg, Val) Then
                    Select Case Arg
                        Case "ID"
                            ' The local variable Val hides the Val function here. CInt fails on
                            ' non-numeric text, and the Catch below turns that into the
                            ' invalid-arguments message.
                            Args.FileID = CInt("" & Val)
                        Case "NOME"
                            Args.Ficheiro = "" & Val
                        Case "NUMERO"
                            Args.Numero = CInt("" & Val)
                        Case "TEMPO"
                            Args.Tempo = CInt("" & Val)
                        Case "TIPO"
                            ' TIPO 0 selects import; any other number selects export.
                            Args.Importar = CInt("" & Val) = 0
                        Case "CNS"
                            Args.ConnectString = Val
                        Case "VISTO"
                            Args.Campo = CInt("" & Val)
                    End Select
                End If
            Next i1
        Catch ex As Exception
            Mensagem = "Chamada com argumentos inválidos!"
            EscreverMensagem(Mensagem)
            Exit Sub
        End Try

        ' obter ligação
        Dim oConnSetup As New ClsCfgConn(Args.Tempo)
        Conn = New System.Data.SqlClient.SqlConnection
        ' If the connection string cannot be obtained or the connection test fails, Main ends here
        ' without writing to MR.TXT itself.
        If oConnSetup.GetConnectionString(Args.ConnectString) Then
            If oConnSetup.CriarTestarConnection(Conn) Then
                If Args.Importar Then
                    Dim frm As New frmImportar(Args, Conn)
                    frm.ShowDialog()
                    Conn.Close()
                    Conn.Dispose()
                Else
                    Dim frm As New frmExportar(Args, Conn)
                    frm.ShowDialog()
                    Conn.Close()
                    Conn.Dispose()
                End If
            End If
        End If
    End Sub


    Private Function Argumento(ByVal p As String, ByRef Chave As String, ByRef Valor As String) As Boolean
        ' Substring(0, 1) throws on an empty argument. Because the call sits inside Main's Try,
        ' that also ends with the invalid-arguments message.
        Argumento = p.Substring(0, 1) = "/"
        Dim I As Integer = p.IndexOf(":")
        If Argumento Then
            If I < 0 Then
                Argumento = False
            Else
                ' Only the key is upper-cased, so key matching in Main ignores case. The value
                ' keeps its case and any further ":" characters.
                Chave = p.Substring(1, I - 1).ToUpper
                Valor = p.Substring(I + 1)
            End If
        End If
    End Function

    Private Sub EscreverMensagem(ByVal Mensagem As String)
        Try
            Dim sw As System.IO.StreamWriter, iniFile As System.IO.FileStream

            ' FileMode.Create truncates any existing file, so MR.TXT holds only the latest
            ' message: "FIM-ERRO" followed by the text, in UTF-16.
            iniFile = New System.IO.FileStream(Cyraren.Rotinas.ModBase.AppPath & "\MR.TXT", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Write)
            sw = New System.IO.StreamWriter(iniFile, System.Text.Encoding.Unicode)

            sw.BaseStream.Seek(0, IO.SeekOrigin.Begin)
            sw.WriteLine("FIM-ERRO")
            sw.WriteLine(Mensagem)
            sw.Close()
            iniFile.Close()
            MsgBox(Mensagem, MsgBoxStyle.Information, "Exportar/Importar XML Cyraren")
        Catch ex As Exception
            MsgBox("ERRO:" & ex.Message, MsgBoxStyle.Critical, "Exportar/Importar XML Cyraren")
        End Try
    End Sub

    Private Sub LimparFicheiro()
        Try
            ' File.Delete does not fail when the file is missing. Other failures, such as a locked
            ' file, are ignored, so an old message may remain.
            IO.File.Delete(Cyraren.Rotinas.ModBase.AppPath & "\MR.TXT")
        Catch ex As Exception

        End Try
    End Sub

End Module
