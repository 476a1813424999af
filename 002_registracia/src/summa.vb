''' <summary>
''' Charts, for the year chosen on the main form `forma`, how many fields of the `data` table hold
''' "1", "2" or "3" in each month, drawn as up to three line series with yearly totals, and can save
''' the chart with its legend as an image. Load runs twelve month queries over forma.myConnection,
''' fills gra1 to gra3, finds the shared maximum maxhght and calls risuem to draw. Clicking a label
''' toggles a vidno flag and redraws; Button1 builds a larger bitmap from the drawn picture. A
''' maxhght of zero means there is nothing to draw or save. Clicking most controls or pressing any
''' key closes the form.
''' </summary>
Public Class summa

    ''' <summary>
    ''' Monthly counts, with index 0 for January through 11 for December; Dim x(11) gives twelve
    ''' elements.
    ''' </summary>
    Dim gra1(11) As Integer
    Dim gra2(11) As Integer
    Dim gra3(11) As Integer
    Dim maxhght As Integer
    'абсолютная величина максимального значения
    Dim vidno1 As Boolean
    Dim vidno2 As Boolean
    Dim vidno3 As Boolean

    ''' <summary>
    ''' Flips series 1 on or off and its check mark with it, then redraws; the flag and
    ''' chck1.Visible stay in step only because Load sets both to True together.
    ''' </summary>
    Private Sub opis1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis1.Click
        vidno1 = Not vidno1

        If Not chck1.Visible Then
            chck1.Visible = True
        Else
            chck1.Visible = False
        End If
        risuem()
    End Sub

    Private Sub opis2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis2.Click
        vidno2 = Not vidno2
        If Not chck2.Visible Then
            chck2.Visible = True
        Else
            chck2.Visible = False
        End If
        risuem()
    End Sub

    ''' <summary>
    ''' An empty opis3 means there is no third category, so there is nothing to toggle; risuem also
    ''' skips any series whose label text is empty.
    ''' </summary>
    Private Sub opis3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis3.Click
        If opis3.Text = "" Then
            Exit Sub
        End If
        vidno3 = Not vidno3
        If Not chck3.Visible Then
            chck3.Visible = True
        Else
            chck3.Visible = False
        End If
        risuem()
    End Sub


    Private Sub chislo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chislo1.Click, chislo2.Click, chislo3.Click
        Me.Close()
    End Sub


    Private Sub summa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub summa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()

    End Sub

    Private Sub summa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' On either early exit the labels keep their designer text and no chart is drawn.
        If forma.DataGridView1.DataSource Is Nothing Then
            Exit Sub
        End If


        If forma.chkflexst(forma.flname) = False Then
            Exit Sub
        End If


        'Заполняем лейблы- чекбоксы
        grafik.Image = Nothing
        maxhght = 0

        'настраиваем форму
        opis1.Text = ""
        opis2.Text = ""
        opis3.Text = ""
        chislo1.Text = ""
        chislo2.Text = ""
        chislo3.Text = ""
        maxlbl.Text = ""
        minlbl.Text = "0"

        podpis.Text = "График за " & forma.god.Value.ToString & " год"

        ' Item 0 of sost is skipped and items past 3 are ignored; with fewer than four items the
        ' remaining opis labels stay empty, which hides those series everywhere.
        For i As Integer = 1 To forma.sost.Items.Count - 1

            If i = 1 Then
                opis1.Text = forma.sost.Items(i).ToString
            End If
            If i = 2 Then
                opis2.Text = forma.sost.Items(i).ToString
            End If
            If i = 3 Then
                opis3.Text = forma.sost.Items(i).ToString
            End If

        Next

        'настраиваем цвета чекбоксов
        chck1.ForeColor = forma.a2
        chck2.ForeColor = forma.a3
        chck3.ForeColor = forma.a4

        'считаем количество заявок в каждом месяце. 

        If Not (forma.myConnection.State = ConnectionState.Open) Then forma.myConnection.Open()
        ' ReDim without Preserve zeroes all three arrays before counting.
        ReDim gra1(11)
        ReDim gra2(11)
        ReDim gra3(11)


        Dim myCommand As OleDb.OleDbCommand
        Dim myDataReader As OleDb.OleDbDataReader
        Dim di2 As Integer
        Dim di1 As Integer
        Dim fcount As Integer
        For di1 = 1 To 12
            myCommand = New OleDb.OleDbCommand
            myCommand.Connection = forma.myConnection

            ' Each month is the half-open range from its first day up to the first day of the next
            ' month. December needs a separate branch, because New Date(year, 13, 1) would throw;
            ' its end is instead January 1 of year + 1.
            If di1 <> 12 Then
                myCommand.CommandText = "Select * from data where дата>=? and дата<?"
                ' OleDb binds ? placeholders by position and ignores the names, so the start
                ' parameter must be added before the end one.
                myCommand.Parameters.Add("@start", OleDb.OleDbType.Date).Value = New Date(CInt(forma.god.Value), di1, 1)
                myCommand.Parameters.Add("@end", OleDb.OleDbType.Date).Value = New Date(CInt(forma.god.Value), di1 + 1, 1)
            Else
                myCommand.CommandText = "Select * from data where дата>=? and дата<?"
                myCommand.Parameters.Add("@start", OleDb.OleDbType.Date).Value = New Date(CInt(forma.god.Value), 12, 1)
                myCommand.Parameters.Add("@end", OleDb.OleDbType.Date).Value = New Date(CInt(forma.god.Value + 1), 1, 1)
            End If
            myDataReader = myCommand.ExecuteReader()


            fcount = myDataReader.FieldCount
            'счет заявок
            While myDataReader.Read()
                ' Column 0 is skipped and every other column of each row is tested, so counts are
                ' per field, not per row: a row with "1" in two columns adds 2 to that month's
                ' gra1.
                For di2 = 1 To fcount - 1
                    If myDataReader.Item(di2).ToString.Trim = "3" Then gra3(di1 - 1) += 1
                    If myDataReader.Item(di2).ToString.Trim = "2" Then gra2(di1 - 1) += 1
                    If myDataReader.Item(di2).ToString.Trim = "1" Then gra1(di1 - 1) += 1
                Next
            End While

            myDataReader.Close()
            myDataReader = Nothing

        Next


        If Not (forma.myConnection.State = ConnectionState.Closed) Then forma.myConnection.Close()

        'определяем максимум
        For di1 = 0 To 11
            If gra1(di1) > maxhght Then maxhght = gra1(di1)
            If gra2(di1) > maxhght Then maxhght = gra2(di1)
            If gra3(di1) > maxhght Then maxhght = gra3(di1)
        Next
        'костыль. нет данных, а значит и легенды быть не должно
        If maxhght = 0 Then
            Exit Sub
        End If

        'заполняем суммы в лейбах. 
        chck3.Text = "V"
        chck2.Text = "V"
        chck1.Text = "V"
        If opis3.Text <> "" Then
            chislo3.Text = (gra3(0) + gra3(1) + gra3(2) + gra3(3) + gra3(4) + gra3(5) + gra3(6) + gra3(7) + gra3(8) + gra3(9) + gra3(10) + gra3(11)).ToString
        Else : chck3.Text = ""
        End If
        If opis2.Text <> "" Then
            chislo2.Text = (gra2(0) + gra2(1) + gra2(2) + gra2(3) + gra2(4) + gra2(5) + gra2(6) + gra2(7) + gra2(8) + gra2(9) + gra2(10) + gra2(11)).ToString
        Else : chck2.Text = ""
        End If
        If opis1.Text <> "" Then
            chislo1.Text = (gra1(0) + gra1(1) + gra1(2) + gra1(3) + gra1(4) + gra1(5) + gra1(6) + gra1(7) + gra1(8) + gra1(9) + gra1(10) + gra1(11)).ToString
        Else : chck1.Text = ""
        End If
        'по умолчанию все рисуем

        vidno1 = True
        vidno2 = True
        vidno3 = True

        chck1.Visible = True
        chck2.Visible = True
        chck3.Visible = True

        risuem()
    End Sub


    Private Sub grafik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grafik.Click
        Me.Close()
    End Sub

    Private Sub opis3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis3.MouseEnter
        opis3.ForeColor = Color.Green
    End Sub

    Private Sub opis3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis3.MouseLeave
        opis3.ForeColor = Color.Black
    End Sub

    Private Sub opis2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis2.MouseEnter
        opis2.ForeColor = Color.Green
    End Sub

    Private Sub opis2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis2.MouseLeave
        opis2.ForeColor = Color.Black
    End Sub

    Private Sub opis1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis1.MouseEnter
        opis1.ForeColor = Color.Green
    End Sub

    Private Sub opis1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles opis1.MouseLeave
        opis1.ForeColor = Color.Black
    End Sub



    ''' <summary>
    ''' Saving needs the picture drawn by risuem, hence the maxhght guard. The 540 by 400 output
    ''' puts the chart at the top-left in the same 486 by 240 size that risuem draws, with the scale
    ''' labels on its right and the caption below. Legend rows for visible series follow at y 280,
    ''' 320 and 360.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If maxhght = 0 Then
            Exit Sub
        End If

        If SvFlDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Me.Cursor = Cursors.AppStarting

        Try
            Dim Gpic As New Bitmap(Me.grafik.Image)
            Dim bmp As New Bitmap(540, 400)
            Dim fnt As New Font("Tahoma", 14, FontStyle.Regular)
            Dim bsh As New SolidBrush(forma.a2)
            Dim gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
            gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            gr.DrawImage(Gpic, New Rectangle(0, 0, 486, 240), New Rectangle(0, 0, Gpic.Width, Gpic.Height), GraphicsUnit.Pixel)
            gr.DrawString(maxlbl.Text, fnt, Brushes.Black, 488, 5)
            gr.DrawString("0", fnt, Brushes.Black, 488, 215)
            gr.DrawString(podpis.Text, fnt, Brushes.Black, 5, 243)

            ' The brush starts in series 1's colour and is recoloured before each later swatch, so
            ' each row gets its own series colour whichever rows are skipped.
            If vidno1 And opis1.Text <> "" Then
                gr.DrawString(chislo1.Text, fnt, Brushes.Black, 55, 280)
                gr.DrawString(opis1.Text, fnt, Brushes.Black, 155, 280)
                gr.FillRectangle(bsh, 110, 280, 24, 24)
            End If
            If vidno2 And opis2.Text <> "" Then
                gr.DrawString(chislo2.Text, fnt, Brushes.Black, 55, 320)
                gr.DrawString(opis2.Text, fnt, Brushes.Black, 155, 320)
                bsh.Color = forma.a3
                gr.FillRectangle(bsh, 110, 320, 24, 24)
            End If
            If vidno3 And opis3.Text <> "" Then
                gr.DrawString(chislo3.Text, fnt, Brushes.Black, 55, 360)
                gr.DrawString(opis3.Text, fnt, Brushes.Black, 155, 360)
                bsh.Color = forma.a4
                gr.FillRectangle(bsh, 110, 360, 24, 24)
            End If
            ' FilterIndex is 1-based: 1 writes JPEG, 2 writes BMP, and any other index writes no
            ' file.
            Select Case SvFlDialog.FilterIndex
                Case 1
                    bmp.Save(SvFlDialog.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case 2
                    bmp.Save(SvFlDialog.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End Select
            gr.Dispose()
            bsh.Dispose()
            fnt.Dispose()
            bmp.Dispose()
            Gpic.Dispose()
        Catch ex As Exception
            ' Any exception while composing or writing the image ends here; the cursor is still
            ' reset afterwards.
            MsgBox("В процессе сохранения произошла ошибка", vbCritical + vbOKOnly, "Операция закончилась неудачей")
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the whole picture from gra1 to gra3 on every call, drawing eleven segments between
    ''' the twelve monthly points of each visible, labelled series. Toggle clicks and Load are its
    ''' only callers, and it does nothing while maxhght is zero.
    ''' </summary>
    Sub risuem()

        If maxhght = 0 Then Exit Sub
        Dim bmp As New Bitmap(486, 240)
        Dim gra As Graphics = Graphics.FromImage(bmp)
        Dim prevhght As Integer
        Dim pen1 As New Pen(forma.a2, 3)
        Dim pen2 As New Pen(forma.a3, 3)
        Dim pen3 As New Pen(forma.a4, 3)
        'рисуем по всем Seri
        If vidno1 And opis1.Text <> "" Then
            prevhght = 240
            For i As Integer = 1 To 12
                ' Point i sits at x = 44*(i-1), from 0 to 484 across the 486-pixel image. Heights
                ' use integer division against the shared maximum: with maxhght 10 and a count of
                ' 3, y = 240 - 720\10 = 168. The first month only seeds prevhght, so no line is
                ' drawn into it from the baseline.
                If i <> 1 Then gra.DrawLine(pen1, 44 * i - 88, prevhght, 44 * i - 44, 240 - (240 * gra1(i - 1) \ maxhght))
                prevhght = 240 - (240 * gra1(i - 1) \ maxhght)
            Next
        End If
        If vidno2 And opis2.Text <> "" Then
            prevhght = 240
            For i As Integer = 1 To 12
                If i <> 1 Then gra.DrawLine(pen2, 44 * i - 88, prevhght, 44 * i - 44, 240 - (240 * gra2(i - 1) \ maxhght))
                prevhght = 240 - (240 * gra2(i - 1) \ maxhght)
            Next
        End If
        If vidno3 And opis3.Text <> "" Then
            prevhght = 240
            For i As Integer = 1 To 12
                If i <> 1 Then gra.DrawLine(pen3, 44 * i - 88, prevhght, 44 * i - 44, 240 - (240 * gra3(i - 1) \ maxhght))
                prevhght = 240 - (240 * gra3(i - 1) \ maxhght)
            Next
        End If
        gra.Dispose()
        ' The previous bitmap is disposed before it is replaced, so repeated toggling does not
        ' keep old images alive.
        If grafik.Image IsNot Nothing Then grafik.Image.Dispose()
        grafik.Image = bmp
        ' maxlbl shows the top of the scale, matching y = 0 in the picture; minlbl is fixed at "0"
        ' for the baseline.
        maxlbl.Text = maxhght.ToString
        pen1.Dispose()
        pen2.Dispose()
        pen3.Dispose()
    End Sub

    Private Sub maxlbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles maxlbl.Click
        Me.Close()
    End Sub

    Private Sub minlbl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles minlbl.Click
        Me.Close()
    End Sub

    Private Sub podpis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles podpis.Click
        Me.Close()
    End Sub
End Class
