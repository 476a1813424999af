''' <summary>
''' Asks for one line of text: a password, or the name of a new column. The callers set the
''' caption, the label and the PasswordChar, and read txtenter.Text after OK.
''' </summary>
Public Class frmenter

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' What was typed for one question never shows in the next.
    Private Sub frmenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtenter.Text = ""
    End Sub
End Class
