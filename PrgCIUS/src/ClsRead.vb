''' <summary>
''' The document to export and the PDF file to embed in it, as read from the command line.
''' </summary>
Public Class ClsRead
    Public DocID As Integer
    Public FilePDF As String = ""

    Public ReadOnly Property FilePDFExiste As Boolean
        Get
            Return FilePDF <> "" AndAlso IO.File.Exists(FilePDF)
        End Get
    End Property
End Class
