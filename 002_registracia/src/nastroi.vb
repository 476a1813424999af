' Settings form that changes the main form's grid, its database columns and its status names. The
' column list mirrors the grid's columns from index 1 onward. Adding or dropping a column changes
' both the data and fio tables through the shared forma.myConnection, which each action opens when
' needed and closes afterwards. The four status names are saved by record code. Colours go into
' forma.a1 to forma.a4, and row and column sizes and fonts are applied to the grid and stored in
' My.Settings.
Imports System.Data.OleDb
Public Class nastroi
   

    ''' <summary>
    ''' The main form's reload calls run only when the grid has a data source; with none, closing
    ''' reloads nothing.
    ''' </summary>
    Private Sub nastroi_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If forma.DataGridView1.DataSource Is Nothing Then
        Else
            forma.zagruzitdataview()
            forma.zagruzsost()
        End If

    End Sub

    Private Sub nastroi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListColumns.Items.Clear()

        ' Starting at 1 leaves column 0 out of the list, so list item i always stands for grid
        ' column i + 1.
        For i As Integer = 1 To forma.DataGridView1.Columns.Count - 1
            ListColumns.Items.Add(forma.DataGridView1.Columns(i).Name)
        Next

        'при открытии формы
        strokaHeight.Value = forma.DataGridView1.RowTemplate.Height
        strokafont.Value = forma.DataGridView1.DefaultCellStyle.Font.Size
        stolbezfont.Value = forma.DataGridView1.ColumnHeadersDefaultCellStyle.Font.Size
        ' Column 1's width is clamped to 25..100 before it reaches the control: 140 gives 100, 10
        ' gives 25, 60 stays 60. With no column beyond 0, the default is 100.
        If forma.DataGridView1.Columns.Count > 1 Then
            If forma.DataGridView1.Columns(1).Width > 100 Then
                stolbezWidth.Value = 100
            End If
            If forma.DataGridView1.Columns(1).Width < 25 Then
                stolbezWidth.Value = 25
            End If
            If forma.DataGridView1.Columns(1).Width <= 100 And forma.DataGridView1.Columns(1).Width >= 25 Then
                stolbezWidth.Value = forma.DataGridView1.Columns(1).Width
            End If

        Else
            stolbezWidth.Value = 100
        End If

    End Sub



    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Adding stops without a message once the list holds more than 100 columns.
        If ListColumns.Items.Count > 100 Then
            Exit Sub
        End If

        ' Without a data source there is nothing to alter, so the dialog is never shown.
        If forma.DataGridView1.DataSource Is Nothing Then
            Exit Sub
        End If
        frmenter.lblenter.Text = "Введите название колонки"
        frmenter.Text = "Добавление новой колонки"
        ' Clearing the mask shows the typed name in plain text, because frmenter is a shared
        ' dialog whose settings persist between uses.
        frmenter.txtenter.PasswordChar = ""
        If frmenter.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Dim d As String = frmenter.txtenter.Text
        ' A blank or whitespace-only name is silently ignored. The untrimmed text is used below,
        ' so leading or trailing spaces stay in the column name.
        If Trim(d) = "" Then
            Exit Sub
        End If
        ' The name is placed between backticks in the SQL, and a backtick inside it would end that
        ' quoted identifier, so such names are refused here.
        If InStr(d, "`") > 0 Then
            MsgBox("Колонка не была добавлена. Возможно ее название содержало недопустимые символы", MsgBoxStyle.Information, "Внимание!")
            Exit Sub
        End If
        Try
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If

            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            ' The same name goes into data as text(1) and into fio as text(64). The list and grid
            ' change only after both statements succeed, so a failure on fio leaves the data
            ' column in place.
            myCommand.CommandText = "alter table data add column `" & d & "` text(1) WITH COMPRESSION"
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "alter table fio add column `" & d & "` text(64) WITH COMPRESSION"
            myCommand.ExecuteNonQuery()
            ListColumns.Items.Add(d)
            ' The grid column gets d as both its name and header and is appended at the end, which
            ' keeps the list and grid in the same order.
            forma.DataGridView1.Columns.Add(d, d)
        Catch
            MsgBox("Колонка не была добавлена. Возможно ее название содержало недопустимые символы", MsgBoxStyle.Information, "Внимание!")

        End Try
        ' The connection is closed after every attempt, whether it succeeded or failed.
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()

    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If ListColumns.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim otv As MsgBoxResult = MsgBox("Вы действительно хотите удалить колонку и все информацию, которую она содержит?", MsgBoxStyle.OkCancel, "ВНИМАНИЕ!!!")
        If otv = MsgBoxResult.Cancel Then Exit Sub
        Try
            ' List index i is grid column i + 1, because column 0 never appears in the list; the
            ' list must keep the grid's column order. The grid column and the list item are removed
            ' only once both tables have dropped the column, so a failure leaves them together.
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If

            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            myCommand.CommandText = "alter table data drop column `" & ListColumns.SelectedItem.ToString & "`"
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "alter table fio drop column `" & ListColumns.SelectedItem.ToString & "`"
            myCommand.ExecuteNonQuery()
            ' The grid column is removed before the list item because SelectedIndex changes once
            ' the item is gone; e.g. list item 2 maps to grid column 3.
            forma.DataGridView1.Columns.RemoveAt(ListColumns.SelectedIndex + 1)
            ListColumns.Items.Remove(ListColumns.SelectedItem)
        Catch
            MsgBox("Колонка не была удалена", MsgBoxStyle.Information, "Внимание!")
        End Try
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()
    End Sub
    ''' <summary>
    ''' One handler serves three labels and tells them apart by the sender's name. Each chosen
    ''' colour is stored in the matching forma field and shown on the label, but unlike lblzwet1 it
    ''' is not applied to the grid here.
    ''' </summary>
    Private Sub lblzwet2to4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblzwet2.Click, lblzwet3.Click, lblzwet4.Click
        Dim senderName As String
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        senderName = CType(sender, Label).Name

        If senderName = lblzwet2.Name Then
            forma.a2 = ColorDialog1.Color
            lblzwet2.BackColor = ColorDialog1.Color

        ElseIf senderName = lblzwet3.Name Then
            forma.a3 = ColorDialog1.Color
            lblzwet3.BackColor = ColorDialog1.Color

        ElseIf senderName = lblzwet4.Name Then
            forma.a4 = ColorDialog1.Color
            lblzwet4.BackColor = ColorDialog1.Color
        End If

    End Sub
    ''' <summary>
    ''' An empty name is never written to the database; forma.zagruzsost is called and the handler
    ''' returns.
    ''' </summary>
    Private Sub btnsost1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsost1.Click
        If txtsost1.Text = "" Then
            MsgBox("Состоянию обязательно должно быть присвоено название." & vbCrLf & "Его вы можете переименовать, а вот" & vbCrLf & "удалить вы можете только четвертое состояние", MsgBoxStyle.Information, "Внимание")
            forma.zagruzsost()
            Exit Sub
        End If
        Try
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If
            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            ' OleDb binds ? placeholders by position, so the parameter name is only a label. The
            ' text is passed as a value rather than concatenated into the SQL.
            myCommand.CommandText = "UPDATE status SET статус=? where код=1"
            myCommand.Parameters.AddWithValue("@статус", txtsost1.Text)
            myCommand.ExecuteNonQuery()
        Catch
            MsgBox("Название состояния не было сохранено", MsgBoxStyle.Information, "Внимание!")
        End Try
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()
        ' forma.zagruzsost runs after every save attempt, including failed ones.
        forma.zagruzsost()

    End Sub
    ''' <summary>
    ''' Same steps as btnsost1_Click, for the record with code 2.
    ''' </summary>
    Private Sub btnsost2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsost2.Click
        If txtsost2.Text = "" Then
            MsgBox("Состоянию обязательно должно быть присвоено название." & vbCrLf & "Его вы можете переименовать, а вот" & vbCrLf & "удалить вы можете только четвертое состояние", MsgBoxStyle.Information, "Внимание")
            forma.zagruzsost()
            Exit Sub
        End If
        Try
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If
            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            myCommand.CommandText = "UPDATE status SET статус=? where код=2"
            myCommand.Parameters.AddWithValue("@статус", txtsost2.Text)
            myCommand.ExecuteNonQuery()
        Catch
            MsgBox("Название состояния не было сохранено", MsgBoxStyle.Information, "Внимание!")
        End Try
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()
        forma.zagruzsost()

    End Sub
    ''' <summary>
    ''' Same steps as btnsost1_Click, for the record with code 3.
    ''' </summary>
    Private Sub btnsost3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsost3.Click
        If txtsost3.Text = "" Then
            MsgBox("Состоянию обязательно должно быть присвоено название." & vbCrLf & "Его вы можете переименовать, а вот" & vbCrLf & "удалить вы можете только четвертое состояние", MsgBoxStyle.Information, "Внимание")
            forma.zagruzsost()
            Exit Sub
        End If
        Try
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If
            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            myCommand.CommandText = "UPDATE status SET статус=? where код=3"
            myCommand.Parameters.AddWithValue("@статус", txtsost3.Text)
            myCommand.ExecuteNonQuery()
        Catch
            MsgBox("Название состояния не было сохранено", MsgBoxStyle.Information, "Внимание!")
        End Try
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()
        forma.zagruzsost()
    End Sub
    ''' <summary>
    ''' There is no empty-name check here, so record 4 can be saved with an empty name, as the
    ''' message in the other handlers allows.
    ''' </summary>
    Private Sub btnsost4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsost4.Click

        Try
            If forma.myConnection.State <> ConnectionState.Open Then
                forma.myConnection.Open()
            End If
            Dim myCommand As New OleDbCommand
            myCommand.Connection = forma.myConnection
            myCommand.CommandText = "UPDATE status SET статус=? where код=4"
            myCommand.Parameters.AddWithValue("@статус", txtsost4.Text)
            myCommand.ExecuteNonQuery()
        Catch
            MsgBox("Название состояния не было сохранено", MsgBoxStyle.Information, "Внимание!")
        End Try
        If forma.myConnection.State <> ConnectionState.Closed Then forma.myConnection.Close()
        forma.zagruzsost()
    End Sub

    Private Sub lblzwet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblzwet1.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Only this colour is applied directly to the grid, as its default cell background,
        ' besides being stored in forma.a1.
        forma.DataGridView1.DefaultCellStyle.BackColor = ColorDialog1.Color
        forma.a1 = ColorDialog1.Color
        lblzwet1.BackColor = ColorDialog1.Color
    End Sub

    Private Sub saveStroka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveStroka.Click

        ' RowTemplate.Height applies to rows created after this point, and forma.obnovit is called
        ' at the end.
        forma.DataGridView1.RowTemplate.Height = strokaHeight.Value
        ' Column 0's width comes from My.Settings.stolbez1, which no control on this form sets.
        forma.DataGridView1.Columns(0).Width = My.Settings.stolbez1
        ' CInt rounds half to even, so a size of 12.5 becomes 12 and 13.5 becomes 14.
        forma.DataGridView1.DefaultCellStyle.Font = New Drawing.Font("Arial", CInt(strokafont.Value), FontStyle.Regular, GraphicsUnit.Point)
        My.Settings.strokaHeight = strokaHeight.Value
        My.Settings.strokaFont = strokafont.Value


        forma.obnovit()

    End Sub

    Private Sub saveStolbez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveStolbez.Click
        ' Column 0 is skipped, so the width control sets every other column to the same value.
        For i As Integer = 1 To forma.DataGridView1.Columns.Count - 1
            forma.DataGridView1.Columns(i).Width = stolbezWidth.Value
        Next
        forma.DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Arial", CInt(stolbezfont.Value), FontStyle.Regular, GraphicsUnit.Point)
        ' The values are kept in My.Settings so the same sizes can be read back later.
        My.Settings.stolbezWidth = stolbezWidth.Value
        My.Settings.stolbezFont = stolbezfont.Value
    End Sub

   
End Class
