''' <summary>
''' Dismisses this small form on almost any interaction: any key except Space, a click on the form
''' or on Label1 to Label5, or the form losing focus.
''' </summary>
Public Class shinfo

    Private Sub shinfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Space is the only key that leaves the form open; every other key closes it.
        If e.KeyCode <> Keys.Space Then Close()
    End Sub

    Private Sub shinfo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Closing disposes the box, which takes its focus away again: close only once.
        If Not Disposing Then Close()
    End Sub

    ''' <summary>
    ''' Each click handler below calls Close, so a click on the form body or on any handled label
    ''' dismisses it.
    ''' </summary>
    Private Sub shinfo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Close()
    End Sub

    Private Sub Label1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseClick
        Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Close()
    End Sub
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Close()
    End Sub
End Class
