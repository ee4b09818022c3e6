Module Arranque
    ''' <summary>
    ''' Arguments: connection string, document id and, optionally, the PDF file to embed.
    ''' </summary>
    Sub Main()
        Dim args = My.Application.CommandLineArgs
        Dim info As New ClsRead With {.DocID = CInt(args(1))}
        If args.Count > 2 Then info.FilePDF = args(2)
        Application.Run(New frmExport(args(0), info))
    End Sub
End Module
