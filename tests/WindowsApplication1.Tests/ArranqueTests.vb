''' <summary>
''' Two xUnit tests: one shows the main form and checks that its label holds the passed path and
''' that clicking the close button disposes the form; the other encrypts with one class and decrypts
''' with another, where only the matching key restores the text.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub JanelaMostraArgumentosEFecharFecha()
        Dim args As New ArrayList From {"a", "b", "c"}
        Dim frm As New WindowsApplication1.frmMain(args, "a/b/c")
        frm.Show()
        ' Pumps pending window messages so that showing the form finishes before the asserts read
        ' its controls.
        Application.DoEvents()
        Assert.Equal("a/b/c", frm.Controls("lblArg").Text)
        CType(frm.Controls("btnFechar"), Button).PerformClick()
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub CriptarEncriptaEDesencripta()
        Dim c As New WindowsApplication1.cls0000Criptar
        c.DoEncrypta("09segredo99", "sa")
        Dim cifrado As String = c.Texto
        Assert.NotEqual("09segredo99", cifrado)

        Dim d As New WindowsApplication1.Cls2001Criptar
        d.DoDescrypta(cifrado, "sa")
        Assert.True(d.Valido, d.MsgErro)
        Assert.Equal("09segredo99", d.Texto)

        ' Reusing the object shows that a failed decrypt clears the text left by the earlier
        ' success.
        d.DoDescrypta(cifrado, "outra")
        Assert.False(d.Valido)
        Assert.Equal("", d.Texto)
    End Sub

End Class
