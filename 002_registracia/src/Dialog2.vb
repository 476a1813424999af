''' <summary>
''' Takes the state, the number of days and the comment for forma.addrec. The index of the chosen
''' state is the digit stored, as with forma.sost.
''' </summary>
Public Class Dialog2

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtkomment.Text = ""
        sost2.Items.Clear()
        For Each item As Object In forma.sost.Items
            sost2.Items.Add(item)
        Next
    End Sub
End Class
