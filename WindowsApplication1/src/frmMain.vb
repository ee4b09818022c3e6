''' <summary>
''' Form that stores the constructor's argument text and shows it in lblArg when loaded; btnFechar
''' closes it.
''' </summary>
Public Class frmMain

    Private oArg As ArrayList
    Private sLista As String

    Public Sub New(ByRef Arg As ArrayList, ByVal ListaArgumentos As String)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        oArg = Arg
        ' Held in a field so the Load handler can copy it into lblArg.
        sLista = ListaArgumentos
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblArg.Text = sLista
    End Sub

End Class
