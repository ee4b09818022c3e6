''' <summary>
''' The "please wait" window shown while mode L runs. It has no message loop then, so it paints
''' itself as soon as it is visible.
''' </summary>
Public Class Msg

    Private Sub Msg_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Me.Refresh()
    End Sub

End Class
