''' <summary>
''' Starts the program: collects the command-line arguments into a list and a slash-joined string,
''' then runs the main form with both. Any exception escaping startup or the form is shown in a
''' message box titled with the major.minor.build version.
''' </summary>
Module Arranque
    'Este programa deve ser utilizado p/ Testar o Chase em outras Linguagens de programação (ASP, Php ...)

 Public Sub Main()

        Dim oArg As ArrayList
        Dim sLista As String
        Dim sVersao As String = ""

        oArg = New ArrayList
        sVersao = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        sLista = ""
        Try
            For nLoop As Integer = 0 To My.Application.CommandLineArgs.Count - 1
                oArg.Add(My.Application.CommandLineArgs(nLoop))
                sLista = sLista & IIf(nLoop > 0, "/", "") & My.Application.CommandLineArgs(nLoop)
            Next

            Application.Run(New frmMain(oArg, sLista))
        Catch ex As Exception
            MsgBox("MAIN (Erro):" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Programa Externo v" & sVersao)
        End Try

    End Sub

End Module
