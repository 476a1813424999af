Imports registracia

''' <summary>
''' Each test starts the program's own forms on a fresh database file and checks what a user would
''' see: grid cells, labels, pixels, the texts collected in ui.Seen and files the program writes.
''' The tests share default form instances, My.Settings, Console.Out and the BROWSER variable, so
''' they must not run side by side, and the assembly attribute turns parallel runs off.
''' </summary>
Public Class CalendarTests
    ''' <summary>
    ''' These are the VB default instances the program itself reaches through My.Forms. A dialog
    ''' that forma opens through them is the same object a test gets here, so a test can read it or
    ''' change it.
    ''' </summary>
    Private Shared ReadOnly Property Forms() As Global.registracia.My.MyProject.MyForms
        Get
            Return Global.registracia.My.MyProject.Forms
        End Get
    End Property

    Private Shared ReadOnly Property Settings() As Global.registracia.My.MySettings
        Get
            ' This is the settings object the program reads at load and writes from its settings
            ' dialog. Changes stay for the rest of the run, and Save writes them to the user's
            ' store, which is why the test that saves calls Reset.
            Return Global.registracia.My.MySettings.Default
        End Get
    End Property

    ' A day of the shown month, as the file keeps it and as the grid shows it.
    Private Shared Function Stored(ByVal d As Date) As String
        ' Day(5), for example, becomes "yyyy-MM-05 00:00:00" with the current year and month
        ' filled in. Mark's WHERE clauses hit a row only when this text equals the stored дата
        ' exactly.
        Return d.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Private Shared Function Shown(ByVal d As Date) As String
        ' Day and month are zero-padded, so Day(5) gives "05.MM.yyyy". This is the form the
        ' labels, shinfo and both exports are expected to use.
        Return d.ToString("dd.MM.yyyy")
    End Function

    Private Shared Function Day(ByVal n As Integer) As Date
        ' Now is read again on each call. New Date throws ArgumentOutOfRangeException past the
        ' month's end, which is why the tests ask for no day beyond 12 of the current month.
        Return New Date(Now.Year, Now.Month, n)
    End Function

    ' Sets a state and its comment in the file, as an earlier session would have left them.
    Private Shared Sub Mark(ByVal path As String, ByVal d As Date, ByVal state As String, ByVal comment As String)
        ' Only existing rows change, because these are UPDATEs. The program sees the new values
        ' only after it reloads the grid.
        Ui.Query(path, "UPDATE data SET [номер 1]='" & state & "' WHERE дата='" & Stored(d) & "'")
        ' The comment goes to fio under the same column and date as the state in data. The cell
        ' labels, shinfo, exports and search read the comment back from there.
        Ui.Query(path, "UPDATE fio SET [номер 1]='" & comment & "' WHERE дата='" & Stored(d) & "'")
    End Sub

    ' Starts the calendar as the program does, on the last file kept in My.Settings, and shows
    ' the current month of the current year.
    Private Shared Function Open(ByVal path As String) As forma
        ' Showing the form raises Load, and Load reads this setting. It must therefore be set
        ' before Show. The first test sees the password prompt during this call.
        Settings.fileimya = path
        ' Any later Forms.forma in a test returns this same window.
        Dim f As forma = Forms.forma
        f.Show()
        ' The year is set after loading, so the grid the tests read belongs to the current year.
        f.god.Value = Now.Year
        Return f
    End Function

    Private Shared Function Column(ByVal f As forma, ByVal c As Integer) As String()
        ' Index i is row i, which is day i+1 of the shown month. A cell whose Value is Nothing
        ' would throw here, so only columns the program fills are read.
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(c).Value.ToString).ToArray
    End Function

    Private Shared Function Names(ByVal items As IEnumerable) As String()
        ' Item texts become plain strings so that combo and list contents can be compared with
        ' arrays.
        Return items.Cast(Of Object).Select(Function(o) o.ToString).ToArray
    End Function

    Private Shared Sub Press(ByVal c As Control, ByVal key As Keys)
        ' OnKeyDown is protected, so it is reached by reflection on Control. Invoke dispatches to
        ' the control's own override, and its KeyDown handling then runs without focus or a window
        ' message.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(key)})
    End Sub

    ' What the grid paints at a point of a cell.
    Private Shared Function Pixel(ByVal f As forma, ByVal col As Integer, ByVal row As Integer, ByVal dx As Integer) As Color
        Dim grid As DataGridView = f.DataGridView1
        ' The rectangle is relative to the grid and is empty for a cell that is not displayed, so
        ' the cell must be on screen.
        Dim cell As Rectangle = grid.GetCellDisplayRectangle(col, row, False)
        Using shot As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(shot, New Rectangle(0, 0, grid.Width, grid.Height))
            ' The point is dx pixels right of the cell's left edge, halfway down. A cell at Y=40
            ' with a height of 20 is sampled at Y=50. Color is a value, so the bitmap can be
            ' disposed after the return.
            Return shot.GetPixel(cell.X + dx, cell.Y + cell.Height \ 2)
        End Using
    End Function

    Private Shared Sub SetPassword(ByVal ui As Ui, ByVal path As String, ByVal password As String)
        ' The separate RegService.StartForm is shown, gets the file before the password, and then
        ' Button3 is pressed. Using disposes the form when this is done.
        Using service As New Global.RegService.StartForm
            service.Show()
            ui.Reply(Ui.File(path), Ui.Type(password))
            service.Button3.PerformClick()
        End Using
        ' Clearing Seen means the calling test's assertions count only what comes after the
        ' password was set.
        ui.Seen.Clear()
    End Sub

    <Fact>
    Public Sub OpensTheLastFileAskingForItsPassword()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   SetPassword(ui, path, "abc")
                   ' The answer must be given before Open, because the prompt "Защищено паролем"
                   ' appears while Open shows the form.
                   ui.Reply(Ui.Type("abc"))
                   Dim f As forma = Open(path)
                   Assert.Equal({"Защищено паролем"}, ui.Seen)
                   Assert.Equal({"дата", "номер 1"}, f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
                   ' Column 0 of row 0 holds day 1 as a Date. The row count equals the month's
                   ' length, for example 30 rows for a 30-day month.
                   Assert.Equal(Day(1), CDate(f.DataGridView1(0, 0).Value))
                   Assert.Equal(Date.DaysInMonth(Now.Year, Now.Month), f.DataGridView1.RowCount)
                   ' Later tests show that the item at index 2, "занято", is the name shown for
                   ' stored code "2".
                   Assert.Equal({"свободно", "бронь", "занято", "оплачено"}, Names(f.sost.Items))
                   Assert.Equal({"номер 1"}, Names(f.nomer.Items))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningRefusesAWrongPasswordAndFilesOfOtherKinds()
        Ui.Run(Sub(ui)
                   Dim locked As String = ui.NewDatabase()
                   SetPassword(ui, locked, "abc")
                   Dim other As String = ui.NewDatabase()
                   Ui.Query(other, "CREATE TABLE other (x text)")
                   Dim text As String = IO.Path.Combine(Ui.NewFolder(), "notes.mdb")
                   ' The file has the expected extension but holds plain text.
                   IO.File.WriteAllText(text, "not a database, only some text that is long enough to be looked at")
                   ' An empty fileimya loads nothing, so no prompt comes before the three menu
                   ' rounds.
                   Dim f As forma = Open("")
                   ' There is one answer run per round. First the locked file is answered with the
                   ' wrong password "abd", then the other database, then the text file, and each
                   ' refusal is closed with Ok.
                   ui.Reply(Ui.File(locked), Ui.Type("abd"), Ui.Ok, Ui.File(other), Ui.Ok, Ui.File(text), Ui.Ok)
                   For i As Integer = 1 To 3
                       f.ВыбратьФайлToolStripMenuItem.PerformClick()
                       ' After each refused file, the grid keeps no DataSource.
                       Assert.Null(f.DataGridView1.DataSource)
                   Next
                   ' The expected texts are the password prompt and then one refusal per file, in
                   ' the same order as the files.
                   Assert.Equal({"Защищено паролем", "Ошибка авторизации", "Вы выбрали не тот файл", "Не подключились к базе данных"}, ui.Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChkflexstWantsAnExistingMdbAndForgetsAnyOther()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   ' The file exists, so the check passes.
                   Assert.True(f.chkflexst(path))
                   ' This name neither exists nor ends in .mdb. Failing the check also empties
                   ' fileimya and drops the grid's DataSource.
                   Assert.False(f.chkflexst(path & ".txt"))
                   Assert.Equal("", Settings.fileimya)
                   Assert.Null(f.DataGridView1.DataSource)
               End Sub)
    End Sub

    <Fact>
    Public Sub BrowsesMonthsAndShowsTheCurrentCell()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Mark(path, Day(5), "2", "Petrov")
                   Dim f As forma = Open(path)
                   ' Column 1, row 4 is room "номер 1" on day 5, which Mark set to "2" with the
                   ' comment "Petrov".
                   f.DataGridView1.CurrentCell = f.DataGridView1(1, 4)
                   ' Selecting the cell fills four labels: the room, the date as dd.MM.yyyy, the
                   ' state name for code "2", and the comment.
                   Assert.Equal({"номер 1", Shown(Day(5)), "занято", "Petrov"}, {f.lblNomer.Text, f.lblData.Text, f.lblsost.Text, f.lblName.Text})
                   ' Eight pixels inside the cell, the colour must equal f.a3.
                   Assert.Equal(f.a3.ToArgb, Pixel(f, 1, 4, 8).ToArgb)
                   ' At offset 1 the current cell shows black. The next row, which is not current,
                   ' shows f.a1 at that offset instead.
                   Assert.Equal(Color.Black.ToArgb, Pixel(f, 1, 4, 1).ToArgb)
                   Assert.Equal(f.a1.ToArgb, Pixel(f, 1, 5, 1).ToArgb)

                   ' Index 1 of tekmes shows the second month, so the grid has February's 28 or 29
                   ' rows.
                   f.tekmes.SelectedIndex = 1
                   Assert.Equal(Date.DaysInMonth(Now.Year, 2), f.DataGridView1.RowCount)
                   f.god.Value = Now.Year + 1
                   ' A fresh file holds no rows for next year, so the grid comes up empty.
                   Assert.Equal(0, f.DataGridView1.RowCount)
                   f.god.Value = Now.Year
                   ' The month index is the month minus one, which brings back the current month.
                   f.tekmes.SelectedIndex = Now.Month - 1

                   Mark(path, Day(6), "3", "")
                   ' Day 6 was changed in the file after loading. F5 on the form reloads it, and
                   ' row 5 shows "3".
                   Press(f, Keys.F5)
                   Assert.Equal("3", Column(f, 1)(5))
                   Mark(path, Day(7), "1", "")
                   ' btnupdate reloads in the same way, and row 6, which is day 7, shows "1".
                   f.btnupdate.PerformClick()
                   Assert.Equal("1", Column(f, 1)(6))
               End Sub)
    End Sub

    <Fact>
    Public Sub SetsAStateOverARangeFromThePanel()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   f.dataot.Value = Day(10)
                   f.datado.Value = Day(12)
                   f.nomer.SelectedIndex = 0
                   ' The chosen state index 2 is written as code "2".
                   f.sost.SelectedIndex = 2
                   Dim count As String = Nothing, warning As String = Nothing
                   ui.Reply(Sub(d)
                                count = CType(d, dialog1).podpis.Text
                                CType(d, dialog1).fiotextbox.Text = "Petrov"
                                Ui.Ok(d)
                            End Sub)
                   f.Button1.PerformClick()
                   ' Both ends count: days 10, 11 and 12 make 3.
                   Assert.Equal("( количество дней: 3 )", count)
                   ' Rows 8 to 12 are days 9 to 13. Only days 10 to 12 change, so rows 8 and 12
                   ' stay "".
                   Assert.Equal({"", "2", "2", "2", ""}, Column(f, 1).Skip(8).Take(5))
                   f.DataGridView1.CurrentCell = f.DataGridView1(1, 10)
                   Assert.Equal({"занято", "Petrov"}, {f.lblsost.Text, f.lblName.Text})

                   f.sost.SelectedIndex = 3
                   ui.Reply(Sub(d)
                                warning = CType(d, dialog1).lblvnimanie.Text
                                Ui.Cancel(d)
                            End Sub)
                   ' Applying index 3 over days that already hold a state raises a warning in
                   ' dialog1. Cancel leaves all three days at "2".
                   f.Button1.PerformClick()
                   Assert.StartsWith("Внимание!", warning)
                   Assert.Equal({"2", "2", "2"}, Column(f, 1).Skip(9).Take(3))

                   ' calendarleft puts both pickers on day 1 of the shown month.
                   f.calendarleft.PerformClick()
                   Assert.Equal({Day(1), Day(1)}, {f.dataot.Value, f.datado.Value})
               End Sub)
    End Sub

    <Fact>
    Public Sub PanelRefusesLongOrBackwardRangesAndCountsDaysOverNewYear()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   f.nomer.SelectedIndex = 0
                   f.sost.SelectedIndex = 1
                   f.dataot.Value = New Date(Now.Year, 1, 1)
                   f.datado.Value = New Date(Now.Year + 2, 1, 1)
                   ' A range spanning two years is refused with "Обратите внимание на год!".
                   f.Button1.PerformClick()
                   f.dataot.Value = Day(10)
                   f.datado.Value = Day(5)
                   ' An end before the start is refused with "Не может быть!".
                   f.Button1.PerformClick()
                   Dim count As String = Nothing
                   ui.Reply(Sub(d)
                                              count = CType(d, dialog1).podpis.Text
                                              Ui.Cancel(d)
                                          End Sub)
                   f.dataot.Value = New Date(Now.Year, 12, 30)
                   f.datado.Value = New Date(Now.Year + 1, 1, 2)
                   ' From 30 December to 2 January is 30, 31, 1 and 2, which makes 4 days across
                   ' the year's end. The "Подтверждение" dialog is cancelled.
                   f.Button1.PerformClick()
                   Assert.Equal({"Обратите внимание на год!", "Не может быть!", "Подтверждение"}, ui.Seen)
                   Assert.Equal("( количество дней: 4 )", count)
                   ' No non-null state in data proves that none of the three clicks wrote
                   ' anything.
                   Assert.Equal("0", Ui.Values(path, "SELECT count(*) FROM data WHERE [номер 1] IS NOT NULL")(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub SetsAStateFromTheGrid()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   Dim labels As String() = Nothing
                   ui.Reply(Sub(d)
                                Dim dlg As Dialog2 = CType(d, Dialog2)
                                labels = {dlg.koldnei.Text, dlg.ustanovit.Text}
                                dlg.sost2.SelectedIndex = 3
                                dlg.skokodnei.Value = 3
                                dlg.txtkomment.Text = "Sidorov"
                                Ui.Ok(d)
                            End Sub)
                   ' Column 1 and row 4 mean room "номер 1" from day 5.
                   f.addrec(1, 4)
                   ' In koldnei the month and year are not padded, so the date reads "5.M.yyyy".
                   Assert.Equal({"c 5." & Now.Month & "." & Now.Year, "Установить для номер 1"}, labels)
                   ' Rows 3 to 7 are days 4 to 8. Three days from day 5 gives days 5, 6 and 7 the
                   ' code "3".
                   Assert.Equal({"", "3", "3", "3", ""}, Column(f, 1).Skip(3).Take(5))
                   f.DataGridView1.CurrentCell = f.DataGridView1(1, 6)
                   Assert.Equal({"оплачено", "Sidorov"}, {f.lblsost.Text, f.lblName.Text})

                   ui.Reply(Sub(d)
                                CType(d, Dialog2).sost2.SelectedIndex = 1
                                Ui.Ok(d)
                            End Sub, Ui.Cancel)
                   ' Day 6 already holds "3". Asking for index 1 there raises "Необходимо ваше
                   ' подтверждение", and Cancel keeps "3".
                   f.addrec(1, 5)
                   Assert.Equal("Необходимо ваше подтверждение", ui.Seen.Last)
                   Assert.Equal("3", Column(f, 1)(5))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowsTheCellInformation()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Mark(path, Day(5), "2", "Petrov")
                   Dim f As forma = Open(path)
                   f.DataGridView1.CurrentCell = f.DataGridView1(1, 4)
                   ' Space on the current cell shows the default shinfo with the same four texts
                   ' the labels show. Label5 takes the same colour as the cell painted for code
                   ' "2".
                   Press(f.DataGridView1, Keys.Space)
                   Dim info As shinfo = Forms.shinfo
                   Assert.True(info.Visible)
                   Assert.Equal({"номер 1", Shown(Day(5)), "занято", "Petrov"}, {info.Label1.Text, info.Label2.Text, info.Label3.Text, info.Label4.Text})
                   Assert.Equal(f.a3, info.Label5.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportsTheMonthToExcel()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Mark(path, Day(2), "1", "Ivanov")
                   Dim f As forma = Open(path)
                   Dim output As New IO.StringWriter
                   Dim standard As IO.TextWriter = Console.Out
                   ' The export's output is captured from Console.Out. Finally puts the old writer
                   ' back even when an assertion fails.
                   Console.SetOut(output)
                   Try
                       Ui.WithDll("Microsoft.Office.Interop.Excel.dll", Sub()
                                                                           f.ЭкспортВExcelToolStripMenuItem.PerformClick()
                                                                           ' While the export runs, tekmes is disabled. A
                                                                           ' reload asked for by F5 in that time must not
                                                                           ' change the grid.
                                                                           Assert.False(f.tekmes.Enabled)
                                                                           Mark(path, Day(3), "3", "")
                                                                           Press(f, Keys.F5)
                                                                           ' The export finishes on its own, and tekmes is
                                                                           ' enabled again when it is done.
                                                                           Ui.WaitFor(Function() f.tekmes.Enabled)
                                                                       End Sub)
                   Finally
                       Console.SetOut(standard)
                   End Try
                   ' This gives R, G and B without alpha, matching the fill text.
                   Dim rgb = Function(c As Color) c.R & "," & c.G & "," & c.B
                   ' Carriage returns are dropped before splitting on line feeds, so either line
                   ' ending gives the same lines.
                   Dim lines As String() = output.ToString.Replace(vbCr, "").Split(CChar(vbLf))
                   Assert.Contains("A1" & vbTab & "value=График регистрации за " & f.tekmes.Text & " " & Now.Year, lines)
                   Assert.Contains("B2" & vbTab & "value=номер 1", lines)
                   ' Day n lands in row n+2 under the title and header rows. Day 1 goes to A3, and
                   ' day 2's room cell to B4.
                   Assert.Contains("A3" & vbTab & "value=" & Shown(Day(1)) & vbTab & "fill=" & rgb(f.a1), lines)
                   Assert.Contains("B4" & vbTab & "value=" & vbTab & "fill=" & rgb(f.a2) & vbTab & "comment=""Ivanov""", lines)
                   ' Row 2, which is day 3, is still "", so the F5 during the export did not
                   ' reload.
                   Assert.Equal("", Column(f, 1)(2))
                   ' The progress bar returns to 0 after the export.
                   Assert.Equal(0, f.ProgressBar1.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportsTheMonthToHtml()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Mark(path, Day(2), "1", "Ivanov")
                   Dim f As forma = Open(path)
                   Dim folder As String = Ui.NewFolder()
                   ui.Reply(Sub(d)
                                f.FolderOtkr.SelectedPath = folder
                                ' The folder dialog's reply chooses the folder the file is written
                                ' to.
                                Ui.Ok(d)
                            End Sub)
                   f.ЭкспортВHTMLToolStripMenuItem.PerformClick()
                   ' The file is named after the month text and year.
                   Dim html As String = IO.File.ReadAllText(IO.Path.Combine(folder, f.tekmes.Text & " " & Now.Year & ".html"))
                   Assert.Contains("<p>" & Shown(Day(2)) & "</p>", html)
                   ' The cell's fill becomes bgcolor and its comment becomes the title.
                   Assert.Contains("<td bgcolor=rgb(" & f.a2.R & "," & f.a2.G & "," & f.a2.B & ") title=""Ivanov"">", html)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChartsTheYearAndSavesTheChart()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   For Each d As Integer In {1, 2, 3}
                       Mark(path, New Date(Now.Year, 1, d), "1", "")
                   Next
                   Mark(path, New Date(Now.Year, 2, 1), "2", "")
                   Mark(path, New Date(Now.Year, 12, 1), "3", "")
                   ' 31 December checks that the year's last day is counted.
                   Mark(path, New Date(Now.Year, 12, 31), "3", "")
                   Dim f As forma = Open(path)
                   Dim jpg As String = IO.Path.Combine(Ui.NewFolder(), "chart.jpg")
                   Dim sums As String() = Nothing
                   Dim ticked As Boolean = True
                   ui.Reply(Sub(d)
                                Dim s As summa = CType(d, summa)
                                sums = {s.chislo1.Text, s.chislo2.Text, s.chislo3.Text, s.maxlbl.Text}
                                ' Clicking opis1 hides chck1.
                                Ui.Click(s.opis1)
                                ticked = s.chck1.Visible
                                ' Button1 saves the chart through a file dialog, which is answered
                                ' with the jpg path.
                                s.Button1.PerformClick()
                                s.Close()
                            End Sub, Ui.File(jpg))
                   f.ГрафикЗаГодToolStripMenuItem.PerformClick()
                   ' Codes "1", "2" and "3" count 3, 1 and 2, with both December days counted.
                   ' maxlbl shows 3.
                   Assert.Equal({"3", "1", "2", "3"}, sums)
                   Assert.False(ticked)
                   ' The first two bytes are the JPEG start-of-image marker.
                   Assert.Equal({CByte(&HFF), CByte(&HD8)}, IO.File.ReadAllBytes(jpg).Take(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchesTheYearsComments()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Mark(path, New Date(Now.Year, 1, 2), "1", "Ivanov")
                   Mark(path, New Date(Now.Year, 3, 5), "1", "Ivanova")
                   Mark(path, New Date(Now.Year, 3, 6), "1", "Petrov")
                   Dim f As forma = Open(path)
                   Dim found As String() = Nothing
                   ui.Reply(Sub(d)
                                Dim s As searchkomment = CType(d, searchkomment)
                                s.TextBox1.Text = "Ivanov"
                                s.btnFind.PerformClick()
                                ' btnFind is disabled while the search runs. Each found item reads
                                ' date|room|comment.
                                Ui.WaitFor(Function() s.btnFind.Enabled)
                                found = s.lvwComments.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray
                                s.Close()
                            End Sub)
                   f.ПоискВКомментарияхToolStripMenuItem.PerformClick()
                   ' "Ivanov" also matches "Ivanova" but not "Petrov". The results are listed in
                   ' date order.
                   Assert.Equal({"02.01." & Now.Year & "|номер 1|Ivanov", "05.03." & Now.Year & "|номер 1|Ivanova"}, found)

                   ' Without fio the search ends with "Поиск не завершен", which is answered with
                   ' Ok.
                   Ui.Query(path, "DROP TABLE fio")
                   ui.Reply(Sub(d)
                                Dim s As searchkomment = CType(d, searchkomment)
                                s.btnFind.PerformClick()
                                Ui.WaitFor(Function() s.btnFind.Enabled)
                                s.Close()
                            End Sub, Ui.Ok)
                   f.ПоискВКомментарияхToolStripMenuItem.PerformClick()
                   Assert.Equal("Поиск не завершен", ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddsAndDeletesObjects()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   Dim listed As String() = Nothing
                   ui.Reply(Sub(d)
                                Dim n As nastroi = CType(d, nastroi)
                                n.btnAdd.PerformClick()
                                n.btnAdd.PerformClick()
                                n.ListColumns.SelectedIndex = 0
                                n.btnDel.PerformClick()
                                listed = Names(n.ListColumns.Items)
                                n.Close()
                            End Sub, Ui.Type("номер 2"), Ui.Type("a`b"), Ui.Ok, Ui.Ok)
                   f.НастройкаToolStripMenuItem.PerformClick()
                   ' The captions show that the second name was refused with "Внимание!" and the
                   ' delete was confirmed under "ВНИМАНИЕ!!!".
                   Assert.Equal({"Настройка параметров", "Добавление новой колонки", "Добавление новой колонки", "Внимание!", "ВНИМАНИЕ!!!"}, ui.Seen)
                   Assert.Equal({"номер 2"}, listed)
                   Assert.Equal({"номер 2"}, Names(f.nomer.Items))
                   Assert.Equal({"дата", "номер 2"}, Ui.Values(path, "SELECT name FROM pragma_table_info('data')"))
                   Assert.Equal({"дата", "номер 2"}, Ui.Values(path, "SELECT name FROM pragma_table_info('fio')"))

                   SetPassword(ui, path, "abc")
                   Dim columns As String() = Nothing
                   ui.Reply(Sub(d)
                                Dim n As nastroi = CType(d, nastroi)
                                n.ListColumns.SelectedIndex = 0
                                n.btnDel.PerformClick()
                                listed = Names(n.ListColumns.Items)
                                columns = f.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name).ToArray
                                n.Close()
                            End Sub, Ui.Ok, Ui.Ok)
                   f.НастройкаToolStripMenuItem.PerformClick()
                   ' With the file now under a password, confirming the delete of the only
                   ' remaining column ends with "Внимание!".
                   Assert.Equal({"Настройка параметров", "ВНИМАНИЕ!!!", "Внимание!"}, ui.Seen.Take(3))
                   Assert.Equal({"номер 2"}, listed)
                   ' Read while the dialog is still open, both the list and the grid keep "номер
                   ' 2".
                   Assert.Equal({"дата", "номер 2"}, columns)
               End Sub)
    End Sub

    <Fact>
    Public Sub RenamesStatesButKeepsTheFirstThreeNamed()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   ui.Reply(Sub(d)
                                Dim n As nastroi = CType(d, nastroi)
                                n.txtsost2.Text = "резерв"
                                n.btnsost2.PerformClick()
                                n.txtsost1.Text = ""
                                ' An empty first name is refused with "Внимание". The rename of
                                ' the second name is kept.
                                n.btnsost1.PerformClick()
                                n.Close()
                            End Sub, Ui.Ok)
                   f.НастройкаToolStripMenuItem.PerformClick()
                   Assert.Equal("Внимание", ui.Seen.Last)
                   Assert.Equal({"свободно", "резерв", "занято", "оплачено"}, Names(f.sost.Items))
                   ' The status table holds the same four names in код order as the combo.
                   Assert.Equal({"свободно", "резерв", "занято", "оплачено"}, Ui.Values(path, "SELECT статус FROM status ORDER BY код"))
               End Sub)
    End Sub

    <Fact>
    Public Sub StateListSkipsEmptyNamesAndFallsBackToDefaults()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   ' код 3 holds "занято". An empty name is left out of sost.
                   Ui.Query(path, "UPDATE status SET статус='' WHERE код=3")
                   Dim f As forma = Open(path)
                   Assert.Equal({"свободно", "бронь", "оплачено"}, Names(f.sost.Items))

                   ' Only код 1 remains in the table.
                   Ui.Query(path, "DELETE FROM status WHERE код>1")
                   ui.Reply(Ui.Ok)
                   ' With too few names left, zagruzsost shows "Внимание!" and falls back to two
                   ' names. It also writes those names into the default nastroi's txtsost1 and
                   ' txtsost2.
                   f.zagruzsost()
                   Assert.Equal({"Внимание!"}, ui.Seen)
                   Assert.Equal({"свободно", "записано"}, Names(f.sost.Items))
                   Assert.Equal({"свободно", "записано"}, {Forms.nastroi.txtsost1.Text, Forms.nastroi.txtsost2.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub KeepsColoursAndSizesInSettings()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim f As forma = Open(path)
                   Dim chosen As Color = Color.FromArgb(10, 20, 30)
                   Try
                       ui.Reply(Sub(d)
                                    Dim n As nastroi = CType(d, nastroi)
                                    n.strokaHeight.Value = 30
                                    n.saveStroka.PerformClick()
                                    n.stolbezWidth.Value = 60
                                    n.saveStolbez.PerformClick()
                                    Ui.Click(n.lblzwet2)
                                    ' Clicking lblzwet2 opens the colour dialog, which the second
                                    ' reply answers.
                                    n.Close()
                                End Sub, Sub(d)
                                             ' The dialog belongs to the default nastroi, the
                                             ' instance the program opened.
                                             Forms.nastroi.ColorDialog1.Color = chosen
                                             Ui.Ok(d)
                                         End Sub)
                       f.НастройкаToolStripMenuItem.PerformClick()
                       Assert.Equal({30, 30, 60, 60}, {Settings.strokaHeight, f.DataGridView1.RowTemplate.Height, Settings.stolbezWidth, f.DataGridView1.Columns(1).Width})
                       ' The colour chosen through lblzwet2 lands in zwet01 and in f.a2.
                       Assert.Equal({chosen, chosen}, {Settings.zwet01, f.a2})
                       Settings.Save()
                       Settings.Reload()
                       ' After Save and Reload the values survive, and zwet00 keeps White.
                       Assert.Equal({Color.White, chosen}, {Settings.zwet00, Settings.zwet01})
                       Assert.Equal({30, 60}, {Settings.strokaHeight, Settings.stolbezWidth})
                   Finally
                       ' Reset keeps the changed sizes and colours from reaching the tests that
                       ' follow.
                       Settings.Reset()
                   End Try
               End Sub)
    End Sub

    ' Where no desktop runs, xdg-open hands the address to the program named by $BROWSER.
    <Fact>
    Public Sub OpensTheVendorsSiteAndGoesOn()
        Ui.Run(Sub(ui)
                   Dim folder As String = Ui.NewFolder()
                   Dim received As String = IO.Path.Combine(folder, "address")
                   ' The script writes its first argument, the address, to the file named
                   ' received.
                   IO.File.WriteAllText(IO.Path.Combine(folder, "browser"), "echo ""$1"" > " & received & vbLf)
                   Environment.SetEnvironmentVariable("BROWSER", "sh " & IO.Path.Combine(folder, "browser"))
                   Try
                       ' No database is opened here; the link works without one.
                       Dim f As forma = Open("")
                       ' OnLinkClicked is protected, so it is invoked by reflection with the
                       ' label's first link.
                       GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.lblLink, {New LinkLabelLinkClickedEventArgs(f.lblLink.Links(0))})
                       ' The browser runs as a separate process, so the test waits until the file
                       ' has content.
                       Ui.WaitFor(Function() IO.File.Exists(received) AndAlso IO.File.ReadAllText(received) <> "")
                       ' Trim removes the line feed that echo adds.
                       Assert.Equal("http://www.vendor.example", IO.File.ReadAllText(received).Trim)
                   Finally
                       ' BROWSER is cleared so that later tests do not inherit the script.
                       Environment.SetEnvironmentVariable("BROWSER", Nothing)
                   End Try
               End Sub)
    End Sub
End Class
