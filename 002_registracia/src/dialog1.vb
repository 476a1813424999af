''' <summary>
''' Shows a confirmation for the status, number and date range chosen on forma, with an inclusive
''' day count and a red warning when forma.mona is False, then hands back the trimmed fiotextbox
''' text in fiopublic and closes with OK or Cancel.
''' </summary>
Public Class dialog1
    Public fiopublic As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        fiopublic = Trim(fiotextbox.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' fiopublic is filled on Cancel too, so the caller always gets the typed text.
        fiopublic = Trim(fiotextbox.Text)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gk As New System.Globalization.GregorianCalendar
        fiotextbox.Text = ""
        If forma.dataot.Value.Year = forma.datado.Value.Year Then
            ' Same-year count is inclusive: days 3 to 5 give 1+5-3 = 3.
            podpis.Text = "( количество дней: " & (1 + forma.datado.Value.DayOfYear - forma.dataot.Value.DayOfYear).ToString & " )"
        End If
        If forma.dataot.Value.Year = forma.datado.Value.Year - 1 Then
            ' Adjacent years: Dec 30 (day 364 of 365) to Jan 2 gives 1+365-364+2 = 4; longer spans
            ' leave podpis unchanged.
            podpis.Text = "( количество дней: " & (1 + gk.GetDaysInYear(forma.dataot.Value.Year) - forma.dataot.Value.DayOfYear + forma.datado.Value.DayOfYear).ToString & " )"
        End If
        lblstatus.Text = "cтатус """ & forma.sost.SelectedItem.ToString & """ для " + forma.nomer.SelectedItem.ToString + "?"
        If forma.mona = False Then
            lblvnimanie.Text = "Внимание!" + vbCrLf + " В эти дни имеются записи!" + vbCrLf + "Продолжить?"
            lblvnimanie.ForeColor = Color.Red
        Else
            lblvnimanie.Text = " "

            lblvnimanie.ForeColor = Color.Black
        End If
        ' Parts are not zero-padded, so dates read like 5.3.
        lblfromto.Text = "c " & forma.dataot.Value.Day.ToString & "." & forma.dataot.Value.Month.ToString & "." & forma.dataot.Value.Year.ToString & " по " & forma.datado.Value.Day.ToString & "." & forma.datado.Value.Month.ToString & "." & forma.datado.Value.Year.ToString
    End Sub
End Class
