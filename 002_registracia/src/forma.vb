' Drives a monthly booking grid stored in a Jet .mdb file with three tables: data holds one row
' per day with a column per object whose cell stores a state code, fio holds comments in the same
' row and column layout, and status holds the state names. startik opens the file, asking for a
' password when needed, and checks its tables; zagruzitdataview then binds the chosen month and
' zagruzsost loads the state names. After every change, obnovit re-runs the month queries. zapis
' and addrec write a state and a comment over a date range to both data and fio, adding any
' missing fio columns first. The shared connection is opened only for writes and closed
' afterwards, while the adapter fills open and close it on their own. The grid can be exported to
' HTML or, on a background worker, to Excel; most edits and reloads check that worker and refuse
' to run while it is busy.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.IO

''' <summary>
''' Holds the shared connection, the month's loaded tables and the export state that all handlers
''' below read and change; the grid binds to ds, while tblnam is a parallel table read with the
''' grid's row and column numbers.
''' </summary>
Public Class forma
    ''' <summary>
    ''' Password typed at the prompt during startik; reset to empty each time a file is opened.
    ''' </summary>
    Public par As String
    ''' <summary>
    ''' Single connection to the current .mdb, recreated by startik; writes open it and close it
    ''' afterwards, and adapter fills open and close it themselves when it is closed.
    ''' </summary>
    Public myConnection As OleDbConnection

    ''' <summary>
    ''' Adapter for the month's data rows; created by zagruzitdataview and given a new select
    ''' command on each obnovit, so obnovit needs zagruzitdataview to have run first.
    ''' </summary>
    Dim da As OleDbDataAdapter
    ''' <summary>
    ''' Schema-only adapter for fio, used to list its existing columns before a write.
    ''' </summary>
    Dim da2 As OleDbDataAdapter
    Dim da3 As OleDbDataAdapter
    ''' <summary>
    ''' Adapter for the month's fio rows, filled into tblnam; obnovit reuses it the same way it
    ''' reuses da.
    ''' </summary>
    Dim nam As OleDbDataAdapter
    ''' <summary>
    ''' DataSet the grid is bound to, with table "data"; obnovit clears and refills it in place so
    ''' the binding stays.
    ''' </summary>
    Dim ds As DataSet
    ''' <summary>
    ''' fio rows of the shown month; handlers read comments from it with the grid's own row and
    ''' column indexes.
    ''' </summary>
    Dim tblnam As DataTable
    ''' <summary>
    ''' Set False by zapis and addrec when any day in the chosen range already has a value in the
    ''' target column; addrec asks for confirmation in that case.
    ''' </summary>
    Public mona As Boolean
    ''' <summary>
    ''' Loop counter shared by zapis, addrec and the export worker.
    ''' </summary>
    Dim i As Integer

    'цвета комментаррии из настроек
    Public a1 As Color
    ''' <summary>
    ''' a2, a3 and a4 color the codes 1, 2 and 3 in the grid and in both exports; a1 is used for
    ''' empty cells and for any other value.
    ''' </summary>
    Public a2 As Color
    Public a3 As Color
    Public a4 As Color

    ''' <summary>
    ''' Jet BETWEEN clause for addrec's date range, reused by its select and by both updates.
    ''' </summary>
    Dim strochka As String
    ''' <summary>
    ''' Path of the open .mdb, taken from opfile in startik and checked by chkflexst before each
    ''' load or write.
    ''' </summary>
    Public flname As String
    ''' <summary>
    ''' Title for cell A1 of the Excel export, set on the UI thread before the worker starts.
    ''' </summary>
    Private textvexcel As String
    ''' <summary>
    ''' True while the Excel export is unfinished; RunWorkerCompleted closes the workbook and quits
    ''' Excel only while it is still True, so a finished export stays open for the user.
    ''' </summary>
    Dim pipez As Boolean
    'про экселе
    Dim wb As Microsoft.Office.Interop.Excel.Workbook
    Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
    Dim xlApp As Microsoft.Office.Interop.Excel.Application

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected property of Control, so it is set through reflection with
    ''' NonPublic binding; this reduces flicker when the many painted cells redraw.
    ''' </summary>
    Public Sub MakeGridViewDoubleBuffered(ByVal dgv As DataGridView)
        Dim [type] As Type = dgv.GetType()
        Dim dgvProperty As PropertyInfo = [type].GetProperty("DoubleBuffered", (BindingFlags.Instance Or BindingFlags.NonPublic))
        dgvProperty.SetValue(dgv, True, Nothing)
    End Sub

    Public Sub zagruzitdataview()
        If chkflexst(flname) = False Then Exit Sub
        Try
            ' tekmes holds a zero-based month. For January to November the range ends on the first
            ' of the next month; index 11 ends on January 1 of the next year. Example: index 2 and
            ' year Y select from #3/1/Y# up to, but not including, #4/1/Y#, in the month/day/year
            ' form Jet literals use.
            If tekmes.SelectedIndex < 11 Then
                da = New OleDbDataAdapter("Select * from data where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#", Me.myConnection)
            Else
                da = New OleDbDataAdapter("Select * from data where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#", Me.myConnection)
            End If

            If tekmes.SelectedIndex < 11 Then
                nam = New OleDbDataAdapter("Select * from fio where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#", Me.myConnection)
            Else
                nam = New OleDbDataAdapter("Select * from fio where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#", Me.myConnection)
            End If

            ' The fio rows use the same date bounds as the data rows.
            tblnam = New DataTable
            nam.Fill(tblnam)

            Me.ds = New DataSet()

            da.Fill(ds, "data")

            ' Clearing the columns first lets AutoGenerateColumns rebuild them for the new
            ' binding; ColumnAdded then sets the cell template, width and sort mode on each one.
            Me.DataGridView1.Columns.Clear()
            DataGridView1.AutoGenerateColumns = True
            Me.DataGridView1.DataSource = ds
            DataGridView1.DataMember = "data"

            DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.Single
            DataGridView1.Columns(0).Width = My.Settings.stolbez1
            ' nomer lists every column except the date column, so nomer index k maps to grid
            ' column k + 1, which zapis relies on.
            Me.nomer.Items.Clear()
            For Each col As Object In DataGridView1.Columns

                If col.Index > 0 Then
                    Me.nomer.Items.Add(col.Name.ToString())
                End If

            Next

        Catch ex As Exception
            MsgBox("Ошибка загрузки данных в DataGridView", MsgBoxStyle.Exclamation, "Ошибка!")
        End Try
        ' Kept separate so that a failed load with no columns only skips the header rename,
        ' without showing a second message.
        Try
            DataGridView1.Columns(0).HeaderText = "дата"
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validates the range from dataot to datado before zapis runs: both dates must be in the same
    ''' or consecutive years, the start must not be after the end, and an object and a state must be
    ''' chosen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub
        If Me.BackgroundWorker1.IsBusy = True Then
            MsgBox("Дождитесь окончания экспорта в Excel", MsgBoxStyle.OkOnly, "На данный момент функция недоступна")
            Exit Sub
        End If

        ' Example: a start in year Y with an end in year Y+1 passes; an end in Y+2, or any end
        ' year before the start year, gets the message.
        If (dataot.Value.Year = Me.datado.Value.Year) Or (Me.dataot.Value.Year = Me.datado.Value.Year - 1) Then


        Else
            MsgBox("Что-то неправильно с датами! Слишком большой срок!", MsgBoxStyle.Information, "Обратите внимание на год!")
            Exit Sub
        End If
        ' Only the dates are compared, so the same day in both pickers is allowed and gives a
        ' one-day range.
        If Date.Compare(Me.datado.Value.Date, dataot.Value.Date) < 0 Then
            MsgBox("Начальная дата позже чем конечная!?", MsgBoxStyle.Information, "Не может быть!")
            Exit Sub
        End If

        If nomer.SelectedIndex = -1 Or sost.SelectedIndex = -1 Then Exit Sub
        zapis()
    End Sub

    ''' <summary>
    ''' Writes the state chosen in sost to the object chosen in nomer for every day from dataot to
    ''' datado inclusive, writes the comment from dialog1 to the same cells of fio, and then reloads
    ''' the view.
    ''' </summary>
    Public Sub zapis()
        If chkflexst(flname) = False Then Exit Sub
        Try
            ' Opened explicitly because ExecuteNonQuery below, unlike the adapter fills, needs an
            ' open connection.
            If Me.myConnection.State <> ConnectionState.Open Then Me.myConnection.Open()

            ' BETWEEN includes both end days; each date is written as month/day/year inside #
            ' marks.
            Dim data2 As New OleDbDataAdapter("Select * from data where дата between #" & dataot.Value.Month & "/" & dataot.Value.Day & "/" & dataot.Value.Year & "# and #" & datado.Value.Month & "/" & datado.Value.Day & "/" & datado.Value.Year & "#", Me.myConnection)
            Dim dt2 As New DataTable
            data2.Fill(dt2)

            mona = True
            Dim drw1 As DataRow
            For Each drw1 In dt2.Rows
                ' Reads data column nomer index + 1 because nomer skips the date column; any
                ' non-empty value counts as already set.
                If drw1(nomer.SelectedIndex + 1).ToString() <> "" Then
                    mona = False
                End If
            Next

            Dim m As Integer

            ' Only OK writes; Cancel leaves the database unchanged.
            m = dialog1.ShowDialog(Me)
            If m = Windows.Forms.DialogResult.Cancel Then

            ElseIf m = Windows.Forms.DialogResult.OK Then
                Dim zp As String
                ' The state is stored as the sost index in text form: index 0 writes an empty
                ' string, and index 2 writes '2', which CellFormatting then paints with a3.
                If sost.SelectedIndex <> 0 Then
                    zp = "`" & DataGridView1.Columns(nomer.SelectedIndex + 1).Name & "`='" & sost.SelectedIndex.ToString & "'"
                Else
                    zp = "`" & DataGridView1.Columns(nomer.SelectedIndex + 1).Name & "`=''"
                End If
                Dim com As New OleDbCommand
                com.Connection = Me.myConnection

                com.CommandText = "UPDATE data SET " & zp & " where дата between #" & dataot.Value.Month & "/" & dataot.Value.Day & "/" & dataot.Value.Year & "# and #" & datado.Value.Month & "/" & datado.Value.Day & "/" & datado.Value.Year & "#"
                com.ExecuteNonQuery()

                ' The condition 1 = 2 returns no rows but still fills the column schema, which
                ' gives the current fio column names.
                da2 = New OleDbDataAdapter("SELECT * FROM fio where 1 = 2", myConnection)

                Dim nt2 As New DataTable
                da2.Fill(nt2)

                ' Every data column missing from fio is added as text(64), so the fio update below
                ' can name the target column even when that column exists only in data.
                For i = 0 To dt2.Columns.Count - 1
                    If nt2.Columns.Contains(dt2.Columns(i).ColumnName) Then

                    Else
                        com.CommandText = "ALTER table fio add COLUMN `" & dt2.Columns(i).ColumnName & "` text(64)"
                        com.ExecuteNonQuery()

                    End If
                Next

                If tekmes.SelectedIndex < 11 Then
                    da3 = New OleDbDataAdapter("Select * from fio where fio.дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#", Me.myConnection)
                Else
                    da3 = New OleDbDataAdapter("Select * from fio where fio.дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#", Me.myConnection)
                End If

                ' The comment goes in through a ? parameter; OleDb binds parameters by position,
                ' and this is the only placeholder in the statement. For state index 0 the comment
                ' is cleared and no parameter is added.
                If sost.SelectedIndex <> 0 Then
                    zp = "`" & DataGridView1.Columns(nomer.SelectedIndex + 1).Name & "`=?"
                    ' Concatenating "" turns a Nothing value into an empty string.
                    com.Parameters.AddWithValue("@komment", dialog1.fiopublic & "")
                Else
                    zp = "`" & DataGridView1.Columns(nomer.SelectedIndex + 1).Name & "`=''"
                End If
                com.CommandText = "UPDATE fio SET " & zp & " where fio.дата between #" & dataot.Value.Month.ToString & "/" & dataot.Value.Day.ToString & "/" & dataot.Value.Year.ToString & "# and #" & datado.Value.Month.ToString & "/" & datado.Value.Day.ToString & "/" & datado.Value.Year.ToString & "#"

                com.ExecuteNonQuery()
                da3.Dispose()
                nt2.Dispose()
                da2.Dispose()
                com.Dispose()

                dt2.Dispose()
                data2.Dispose()

            End If


        Catch ex As Exception
            ' Any failure in the reads or writes shows the error text and falls through to the
            ' close and the reload below.
            MsgBox(Err.Description)
        End Try

        ' Closed on every path, so the next write's Open check starts from a closed connection;
        ' obnovit then shows the result.
        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
        obnovit()
    End Sub
    ''' <summary>
    ''' Re-runs the month queries into the existing ds and tblnam, so the grid binding and its
    ''' columns stay in place. It needs da, nam, ds and tblnam from zagruzitdataview, and the
    ''' DataSource check stands in for that.
    ''' </summary>
    Public Sub obnovit()
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub
        If chkflexst(flname) = False Then Exit Sub
        Try
            ' A fresh command replaces the previous one, which was disposed at the end of the last
            ' call.
            da.SelectCommand = New OleDbCommand
            da.SelectCommand.Connection = Me.myConnection

            ' Clear empties the rows but keeps the tables, so the refill lands in the same bound
            ' "data" table.
            ds.Clear()
            If tekmes.SelectedIndex < 11 Then
                da.SelectCommand.CommandText = "select * from data where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#"
            Else
                da.SelectCommand.CommandText = "select * from data where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#"
            End If

            da.Fill(ds, "data")

        Catch ex As Exception
            ' When the data load fails, the comments are not reloaded either and no message is
            ' shown.
            da.SelectCommand.Dispose()
            Exit Sub
        End Try


        Try
            tblnam.Clear()
            nam.SelectCommand = New OleDbCommand
            nam.SelectCommand.Connection = Me.myConnection
            If tekmes.SelectedIndex < 11 Then
                nam.SelectCommand.CommandText = "Select * from fio where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#"
            Else
                nam.SelectCommand.CommandText = "Select * from fio where дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#"
            End If

            nam.Fill(tblnam)


        Catch ex As Exception
            MsgBox("Неизвестная ошибка при загрузке комментариев", MsgBoxStyle.Critical, "Внимание!")
        End Try

        ' Both commands are disposed here; the next obnovit gives each adapter a new command
        ' before using it.
        Try
            nam.SelectCommand.Dispose()
            da.SelectCommand.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Double-click opens addrec for the clicked cell; addrec ignores the header row and the date
    ''' column.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        addrec(e.ColumnIndex, e.RowIndex)
    End Sub
    ''' <summary>
    ''' Paints each state cell by its trimmed value. Text and selection colors are set equal to the
    ''' background, so the code digit stays hidden and a selected cell looks the same as an
    ''' unselected one.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' And evaluates both sides, but both are plain tests that cannot throw.
        If ((Not e.Value Is Nothing) And (Not e.Value Is DBNull.Value)) Then
            ' The date column keeps its text visible; only its selection colors change, to black
            ' text on a1.
            If DataGridView1.Columns(e.ColumnIndex).Name <> "дата" Then
                Dim cte As String = Trim(e.Value.ToString)

                If cte = "1" Then
                    e.CellStyle.BackColor = a2
                    e.CellStyle.ForeColor = a2
                    e.CellStyle.SelectionBackColor = a2
                    e.CellStyle.SelectionForeColor = a2
                ElseIf cte = "2" Then
                    e.CellStyle.BackColor = a3
                    e.CellStyle.ForeColor = a3
                    e.CellStyle.SelectionBackColor = a3
                    e.CellStyle.SelectionForeColor = a3
                ElseIf cte = "3" Then
                    e.CellStyle.BackColor = a4
                    e.CellStyle.ForeColor = a4
                    e.CellStyle.SelectionBackColor = a4
                    e.CellStyle.SelectionForeColor = a4
                Else
                    e.CellStyle.BackColor = a1
                    e.CellStyle.ForeColor = a1
                    e.CellStyle.SelectionBackColor = a1
                    e.CellStyle.SelectionForeColor = a1

                End If

            Else
                e.CellStyle.SelectionBackColor = a1
                e.CellStyle.SelectionForeColor = Color.Black
            End If
        Else
            ' Null and DBNull cells keep the default background set in forma_Load, which is a1,
            ' and are also selected in a1.
            e.CellStyle.SelectionBackColor = a1
            e.CellStyle.SelectionForeColor = a1
        End If

    End Sub

    ''' <summary>
    ''' Reloads the grid for the newly chosen month.
    ''' </summary>
    Private Sub tekmes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        obnovit()
    End Sub

    Private Sub god_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        obnovit()
    End Sub

    ''' <summary>
    ''' Closing is refused while the Excel export runs; the worker is asked to stop, and the user
    ''' must close again once it has finished.
    ''' </summary>
    Private Sub forma_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.BackgroundWorker1.IsBusy = True Then
            e.Cancel = True
            Me.BackgroundWorker1.CancelAsync()
        End If
    End Sub

    Private Sub forma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Like btnupdate, F5 waits for the Excel export, which reads ds and tblnam.
        If e.KeyCode = Keys.F5 And Not Me.BackgroundWorker1.IsBusy Then
            obnovit()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads the four state colors from nastroi's labels and selects the current month (tekmes is
    ''' zero-based, so Month - 1). It then applies the grid font and row settings and opens the file
    ''' through startik.
    ''' </summary>
    Private Sub forma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.a1 = nastroi.lblzwet1.BackColor
        Me.a2 = nastroi.lblzwet2.BackColor
        Me.a3 = nastroi.lblzwet3.BackColor
        Me.a4 = nastroi.lblzwet4.BackColor
        ' The default background equals a1, which matches how CellFormatting paints empty cells.
        Me.DataGridView1.DefaultCellStyle.BackColor = nastroi.lblzwet1.BackColor

        Me.DataGridView1.ShowCellToolTips = False
        Me.tekmes.SelectedIndex = DateAndTime.Now.Month - 1
        dataot.CustomFormat = "dd/MM/yyyy"
        datado.CustomFormat = "dd/MM/yyyy"
        Me.dataot.Value = DateAndTime.Now.Date

        'применение настроек шрифта
        DataGridView1.RowTemplate.Height = My.Settings.strokaHeight
        DataGridView1.DefaultCellStyle.Font = New Font("Arial", My.Settings.strokaFont, FontStyle.Regular, GraphicsUnit.Point)
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", My.Settings.stolbezFont, FontStyle.Regular, GraphicsUnit.Point)
        'двойная буферизация
        MakeGridViewDoubleBuffered(Me.DataGridView1)
        Me.startik()

    End Sub
    ''' <summary>
    ''' Opens flname and asks for a password when the first open fails with the code handled below.
    ''' It then checks that the file holds only the expected tables, loads the month and the states,
    ''' and attaches the month and year handlers. Every failure path leaves the grid unbound, which
    ''' the DataSource checks elsewhere treat as no file being open.
    ''' </summary>
    Public Sub startik()
        myConnection = New OleDbConnection
        If myConnection.State <> ConnectionState.Closed Then myConnection.Close()
        Me.DataGridView1.DataSource = Nothing
        par = ""
        flname = Me.opfile.FileName
        If flname = "" Then
            Exit Sub
        End If
        If chkflexst(flname) = False Then Exit Sub

        ' Share Deny None lets other processes open the same file at the same time.
        Dim ConnectionStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & flname & ";Mode=Share Deny None;Jet OLEDB:Database Locking Mode=0"

        Try

            Me.myConnection.ConnectionString = ConnectionStr

            If Me.myConnection.State <> ConnectionState.Open Then Me.myConnection.Open()

        Catch ex As OleDbException
            ' Only this error code leads to the password prompt; any other OleDb error ends the
            ' open with a message.
            If ex.ErrorCode = -2147217843 Then
                frmenter.Text = "Защищено паролем"
                frmenter.lblenter.Text = "Введите пароль"
                frmenter.txtenter.PasswordChar = "*"c
                ' Cancel leaves the connection closed and the grid unbound.
                If frmenter.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                par = frmenter.txtenter.Text
                ' The password is appended to the connection string and the open is retried once;
                ' a second failure with the same code is reported as a wrong password.
                ConnectionStr = ConnectionStr & ";Jet OLEDB:Database Password=" & par & ";"
                Try
                    ' ConnectionString can be changed only while the connection is closed.
                    If Me.myConnection.State = ConnectionState.Closed Then Me.myConnection.ConnectionString = ConnectionStr
                    If Me.myConnection.State <> ConnectionState.Open Then Me.myConnection.Open()

                Catch exp As OleDbException
                    If exp.ErrorCode = -2147217843 Then
                        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
                        Me.myConnection.Dispose()
                        MsgBox("Неверный пароль!", MsgBoxStyle.Exclamation, "Ошибка авторизации")
                        Exit Sub
                    Else
                        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
                        Me.myConnection.Dispose()
                        MsgBox("Ошибка при подключении к базе данных.", MsgBoxStyle.OkOnly, "Не подключились к базе данных")
                        Exit Sub
                    End If
                Catch exce As Exception
                    If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
                    Me.myConnection.Dispose()
                    MsgBox("Ошибка при подключении к базе данных.", MsgBoxStyle.OkOnly, "Не подключились к базе данных")
                    Exit Sub
                End Try


            Else
                If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
                Me.myConnection.Dispose()
                MsgBox("Ошибка при подключении к базе данных.", MsgBoxStyle.OkOnly, "Не подключились к базе данных")
                Exit Sub
            End If
        Catch ex As Exception
            If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
            Me.myConnection.Dispose()
            MsgBox("Ошибка подключения к базе данных", MsgBoxStyle.OkOnly, "Ошибка подключения")
            Exit Sub
        End Try

        Dim znach As DataTable
        Dim i As Integer
        'таблица таблиц
        znach = Me.myConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "table"})


        ' Any table other than fio, status and data rejects the file; a file that lacks one of
        ' these three still passes this loop.
        For i = 0 To znach.Rows.Count - 1
            If znach.Rows(i).Item("TABLE_NAME").ToString <> "fio" And znach.Rows(i).Item("TABLE_NAME").ToString <> "status" And znach.Rows(i).Item("TABLE_NAME").ToString <> "data" Then
                znach.Dispose()
                myConnection.Close()
                myConnection.Dispose()
                MsgBox("Неверный файл базы данных", MsgBoxStyle.Exclamation, "Вы выбрали не тот файл")
                Exit Sub
            End If
        Next
        znach.Dispose()
        ' Closed before loading, because the fills below open and close it themselves.
        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()

        zagruzitdataview()
        zagruzsost()
        ' The handlers are attached only after the first load, so earlier changes to tekmes and
        ' god, such as the one in forma_Load, do not call obnovit.
        AddHandler Me.tekmes.SelectedIndexChanged, AddressOf Me.tekmes_SelectedIndexChanged
        AddHandler Me.god.ValueChanged, AddressOf Me.god_ValueChanged
    End Sub
    ''' <summary>
    ''' Resets both range pickers to the first day of the month and year shown; the text is
    ''' day.month.year and goes through VB's implicit string-to-Date conversion.
    ''' </summary>
    Private Sub calendarleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calendarleft.Click
        dataot.Value = "01." & (tekmes.SelectedIndex + 1).ToString & "." & god.Value.ToString
        datado.Value = "01." & (tekmes.SelectedIndex + 1).ToString & "." & god.Value.ToString
    End Sub
    ''' <summary>
    ''' Loads up to four state names (status rows with код below 5) into sost and into nastroi's
    ''' four text boxes; blank names are skipped.
    ''' </summary>
    Public Sub zagruzsost()
        If chkflexst(flname) = False Then Exit Sub
        ' Clearing the selections first means Button1 cannot run with an index left over from the
        ' previous file.
        sost.SelectedIndex = -1
        Me.nomer.SelectedIndex = -1
        Me.sost.Items.Clear()
        Try
            Dim daso As OleDbDataAdapter
            Dim dtso As New DataTable
            daso = New OleDbDataAdapter("Select статус from status where код<5", Me.myConnection)
            daso.Fill(dtso)
            nastroi.txtsost1.Text = ""
            nastroi.txtsost2.Text = ""
            nastroi.txtsost3.Text = ""
            nastroi.txtsost4.Text = ""

            ' Rows are read by position 0 to 3; a table with fewer rows throws here, and the Catch
            ' turns that into a message and the default states.
            If dtso.Rows(0).Item(0).ToString <> "" Then
                sost.Items.Add(dtso.Rows(0).Item(0).ToString)
                nastroi.txtsost1.Text = dtso.Rows(0).Item(0).ToString
            End If

            If dtso.Rows(1).Item(0).ToString <> "" Then
                sost.Items.Add(dtso.Rows(1).Item(0).ToString)
                nastroi.txtsost2.Text = dtso.Rows(1).Item(0).ToString
            End If

            If dtso.Rows(2).Item(0).ToString <> "" Then
                sost.Items.Add(dtso.Rows(2).Item(0).ToString)
                nastroi.txtsost3.Text = dtso.Rows(2).Item(0).ToString
            End If

            If dtso.Rows(3).Item(0).ToString <> "" Then
                sost.Items.Add(dtso.Rows(3).Item(0).ToString)
                nastroi.txtsost4.Text = dtso.Rows(3).Item(0).ToString
            End If

            ' Fewer than two usable names resets status to the two defaults through statuserror.
            If sost.Items.Count < 2 Then
                statuserror()
            End If


            dtso.Dispose()
            daso.Dispose()
        Catch ex As Exception
            MsgBox("Ошибка чтения возможных состояний объекта", MsgBoxStyle.OkOnly, "Внимание!")
            statuserror()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the two default names to status rows 1 and 2, ignoring database errors. It then
    ''' always resets sost and nastroi's first two boxes to those names, so two states can be chosen
    ''' even if the write failed.
    ''' </summary>
    Public Sub statuserror()
        Try
            If Me.myConnection.State <> ConnectionState.Open Then Me.myConnection.Open()
            Dim com As New OleDbCommand
            com.Connection = Me.myConnection
            com.CommandText = "UPDATE status SET статус='свободно' where код=1"
            com.ExecuteNonQuery()
            com.CommandText = "UPDATE status SET статус='записано' where код=2"
            com.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
        sost.Items.Clear()
        nastroi.txtsost1.Text = "свободно"
        nastroi.txtsost2.Text = "записано"
        sost.Items.Add("свободно")
        sost.Items.Add("записано")
    End Sub
    ''' <summary>
    ''' Fills the info labels for the current cell: the object name from the column, the date from
    ''' column 0, the comment from tblnam at the same row and column, and the state name by its
    ''' code.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellChanged

        If Me.DataGridView1.CurrentCell Is Nothing Then Exit Sub
        If DataGridView1.CurrentCell.RowIndex = -1 Or DataGridView1.CurrentCell.ColumnIndex = -1 Or DataGridView1.CurrentCell.ColumnIndex = 0 Then
            lblsost.Text = ""
            lblData.Text = ""
            lblNomer.Text = ""
            lblName.Text = ""
            Exit Sub
        End If

        lblNomer.Text = DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).Name

        ' Mid(…, 1, 10) keeps the first 10 characters of the date's text form.
        lblData.Text = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value.ToString
        lblData.Text = Mid(lblData.Text, 1, 10)

        ' Looks up tblnam with the grid's own row and column indexes.
        lblName.Text = tblnam.Rows(DataGridView1.CurrentCell.RowIndex).Item(DataGridView1.CurrentCell.ColumnIndex).ToString


        Dim spsost As String
        spsost = DataGridView1.Item(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex).Value.ToString

        ' DBNull becomes an empty string through ToString, so empty cells show the first state
        ' name. Codes 1 to 3 map to boxes 2 to 4, and any other value shows nothing.
        If spsost = "" Then
            lblsost.Text = nastroi.txtsost1.Text

        ElseIf spsost = "1" Then
            lblsost.Text = nastroi.txtsost2.Text

        ElseIf spsost = "2" Then
            lblsost.Text = nastroi.txtsost3.Text
        ElseIf spsost = "3" Then
            lblsost.Text = nastroi.txtsost4.Text
        Else
            lblsost.Text = ""

        End If


    End Sub

    ''' <summary>
    ''' Refused during the export, because startik rebinds the grid that the worker reads.
    ''' </summary>
    Private Sub ВыбратьФайлToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ВыбратьФайлToolStripMenuItem.Click
        If Me.BackgroundWorker1.IsBusy = True Then
            MsgBox("Дождитесь окончания экспорта в Excel", MsgBoxStyle.OkOnly, "На данный момент функция недоступна")
            Exit Sub
        End If
        If opfile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Stores the path in settings; chkflexst clears it again if the file later fails its
        ' check.
        My.Settings.fileimya = opfile.FileName
        startik()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        obnovit()
    End Sub
    ''' <summary>
    ''' Returns True only when the file exists and its last four characters are .MDB in any letter
    ''' case. On False it clears the saved path and unbinds the grid, so obnovit and the menu items
    ''' that check DataSource do nothing until a file is opened again.
    ''' </summary>
    Public Function chkflexst(ByVal fln As String) As Boolean
        Dim info As FileInfo = New FileInfo(fln)
        ' Mid is 1-based: for a.mdb, which has length 5, it starts at position 2 and takes .mdb.
        ' And evaluates both sides, so the Mid runs even when the file is missing.
        If info.Exists = True And Mid(fln, fln.Length - 3, 4).ToUpper = ".MDB" Then Return True
        My.Settings.fileimya = ""
        Me.DataGridView1.DataSource = Nothing
        Return False

    End Function
    ''' <summary>
    ''' A right press on an object cell selects that cell and shows shinfo with its object, date,
    ''' state name and color, and comment. CellMouseUp closes it, so the popup lasts only while the
    ''' button is held.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.RowIndex = -1 Or e.ColumnIndex = -1 Or e.ColumnIndex = 0 Then Exit Sub
        If MouseButtons = Windows.Forms.MouseButtons.Right Then

            Me.DataGridView1.Item(e.ColumnIndex, e.RowIndex).Selected = True
            Dim datatext As String
            shinfo.Label1.Text = DataGridView1.Columns(e.ColumnIndex).Name
            datatext = DataGridView1.Item(0, e.RowIndex).Value.ToString
            shinfo.Label2.Text = Mid(datatext, 1, 10)

            Dim spsost As String
            ' Lookup errors, such as a missing tblnam row for this index, leave the remaining
            ' labels as they were, and the popup still shows.
            Try
                spsost = DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value.ToString
                If spsost = "" Then
                    shinfo.Label5.BackColor = Me.a1
                    shinfo.Label3.Text = nastroi.txtsost1.Text
                ElseIf spsost = "1" Then
                    shinfo.Label5.BackColor = Me.a2
                    shinfo.Label3.Text = nastroi.txtsost2.Text
                ElseIf spsost = "2" Then
                    shinfo.Label5.BackColor = Me.a3
                    shinfo.Label3.Text = nastroi.txtsost3.Text
                ElseIf spsost = "3" Then
                    shinfo.Label5.BackColor = Me.a4
                    shinfo.Label3.Text = nastroi.txtsost4.Text
                Else
                    shinfo.Label5.BackColor = Me.a1
                    shinfo.Label3.Text = nastroi.txtsost1.Text
                End If


                shinfo.Label4.Text = tblnam.Rows(e.RowIndex).Item(e.ColumnIndex).ToString.Trim
            Catch ex As Exception
            End Try
            ' Places shinfo relative to the centre of the form, shifted by fixed offsets.
            shinfo.Location = New Point(Me.Location.X - 187 + CInt(Me.Size.Width / 2), Me.Location.Y - 114 + CInt(Me.Size.Height / 2))
            shinfo.Show()

        End If
    End Sub

    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        shinfo.Close()
    End Sub
    ''' <summary>
    ''' Sets a state and a comment for one object over a run of days chosen in Dialog2, starting at
    ''' the date of row rowi, and then reloads; Enter and double-click both lead here.
    ''' </summary>
    Public Sub addrec(ByVal coli As Integer, ByVal rowi As Integer)
        If Me.BackgroundWorker1.IsBusy = True Then
            MsgBox("Пожалуйста, дождитесь окончания экспорта в Excel", MsgBoxStyle.OkOnly, "На данный момент функция недоступна")
            Exit Sub
        End If
        ' A header row, no column, or the date column means there is nothing to set.
        If rowi = -1 Or coli = -1 Or coli = 0 Then Exit Sub
        If chkflexst(opfile.FileName) = False Then Exit Sub
        Dim datana As DateTime = CDate(Me.DataGridView1.Item(0, rowi).Value)
        Dialog2.koldnei.Text = "c " & datana.Day.ToString & "." & datana.Month.ToString & "." & datana.Year.ToString
        Dialog2.ustanovit.Text = "Установить для " & Me.DataGridView1.Columns(coli).Name
        If Dialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        If Dialog2.sost2.SelectedIndex = -1 Then Exit Sub

        Dim datakon As Date
        ' The end day is start + days − 1, so the range covers exactly the count chosen in
        ' Dialog2: a start on day 10 with 3 days ends on day 12, and BETWEEN includes both ends.
        datakon = DateAdd(DateInterval.Day, Dialog2.skokodnei.Value - 1, CDate(Me.DataGridView1.Item(0, rowi).Value).Date).Date



        Me.strochka = "#" & datana.Month.ToString & "/" & datana.Day.ToString & "/" & datana.Year.ToString & "# and #" & datakon.Month.ToString & "/" & datakon.Day.ToString & "/" & datakon.Year.ToString & "#"
        'создаем таблицу в которую входят все строки включаемые в выделенные даты
        Try

            Dim data2 As New OleDbDataAdapter("Select * from data where дата between " & strochka, Me.myConnection)
            Dim dt2 As New DataTable
            data2.Fill(dt2)


            mona = True
            Dim drw1 As DataRow
            For Each drw1 In dt2.Rows
                ' coli indexes data directly, because the grid columns were generated from data in
                ' the same order; there is no nomer offset here.
                If drw1(coli).ToString() <> "" Then
                    mona = False
                End If
            Next


            Dim m As Integer
            ' Starts as OK, so the write runs without a prompt when the range is free.
            m = MsgBoxResult.Ok


            ' m stays OK when no day is filled.
            If mona = False Then
                m = MsgBox("Есть занятые дни. Вы уверены?", MsgBoxStyle.OkCancel, "Необходимо ваше подтверждение")
            End If

            If m = MsgBoxResult.Cancel Then

            Else
                If Me.myConnection.State <> ConnectionState.Open Then Me.myConnection.Open()

                If m = MsgBoxResult.Ok Then
                    Dim zp As String
                    ' Uses the same encoding as zapis: Dialog2 index 0 clears the cell, and any
                    ' other index is stored as text.
                    If Dialog2.sost2.SelectedIndex <> 0 Then
                        zp = "`" & DataGridView1.Columns(coli).Name & "`='" & Dialog2.sost2.SelectedIndex.ToString & "'"
                    Else
                        zp = "`" & DataGridView1.Columns(coli).Name & "`=''"
                    End If
                    Dim com As New OleDbCommand
                    com.Connection = Me.myConnection

                    com.CommandText = "UPDATE data SET " & zp & " where дата between " & strochka
                    com.ExecuteNonQuery()

                    da2 = New OleDbDataAdapter("SELECT * FROM fio where 1 = 2", myConnection)

                    Dim nt2 As New DataTable
                    da2.Fill(nt2)

                    ' Adds any data column missing from fio, the same way zapis does, before fio
                    ' is updated.
                    For i = 0 To dt2.Columns.Count - 1
                        If nt2.Columns.Contains(dt2.Columns(i).ColumnName) Then

                        Else
                            com.CommandText = "ALTER table fio add COLUMN `" & dt2.Columns(i).ColumnName & "` text(64)"
                            com.ExecuteNonQuery()

                        End If
                    Next


                    If tekmes.SelectedIndex < 11 Then
                        da3 = New OleDbDataAdapter("Select * from fio where fio.дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#" & (tekmes.SelectedIndex + 2).ToString & "/1/" & god.Value.ToString & "#", Me.myConnection)
                    Else
                        da3 = New OleDbDataAdapter("Select * from fio where fio.дата>=#" & (tekmes.SelectedIndex + 1).ToString & "/1/" & god.Value.ToString & "# and дата<#1/1/" & (god.Value + 1).ToString & "#", Me.myConnection)
                    End If

                    ' The comment is bound as the single ? parameter; index 0 clears it instead.
                    If Dialog2.sost2.SelectedIndex <> 0 Then
                        zp = "`" & DataGridView1.Columns(coli).Name & "`=?"
                        com.Parameters.AddWithValue("@komment", Dialog2.txtkomment.Text)
                    Else
                        zp = "`" & DataGridView1.Columns(coli).Name & "`=''"
                    End If
                    com.CommandText = "UPDATE fio SET " & zp & " where fio.дата between " & strochka

                    com.ExecuteNonQuery()
                    da3.Dispose()
                    nt2.Dispose()
                    da2.Dispose()
                    com.Dispose()

                    dt2.Dispose()
                    data2.Dispose()
                End If
            End If


        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        ' Closed on every path, as in zapis, before the reload.
        If Me.myConnection.State <> ConnectionState.Closed Then Me.myConnection.Close()
        obnovit()
    End Sub

    ''' <summary>
    ''' Enter and Tab are marked handled so the grid does not move the current cell. Enter then
    ''' opens addrec for that cell, Tab moves focus to tekmes, and Space shows the same popup as a
    ''' right click.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then

            e.Handled = True
        End If
        If e.KeyCode = Keys.Space Then
            ' Space first selects the current cell and then skips the header and date-column
            ' positions.
            Me.DataGridView1.Item(Me.DataGridView1.CurrentCell.ColumnIndex, Me.DataGridView1.CurrentCell.RowIndex).Selected = True
            If DataGridView1.CurrentCell.RowIndex = -1 Or DataGridView1.CurrentCell.ColumnIndex = -1 Or DataGridView1.CurrentCell.ColumnIndex = 0 Then Exit Sub

            Dim datatext As String
            shinfo.Label1.Text = DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).Name
            datatext = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value.ToString
            shinfo.Label2.Text = Mid(datatext, 1, 10)


            Dim spsost As String
            Try
                spsost = DataGridView1.Item(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentCell.RowIndex).Value.ToString
                If spsost = "" Then
                    shinfo.Label5.BackColor = Me.a1
                    shinfo.Label3.Text = nastroi.txtsost1.Text
                ElseIf spsost = "1" Then
                    shinfo.Label5.BackColor = Me.a2
                    shinfo.Label3.Text = nastroi.txtsost2.Text
                ElseIf spsost = "2" Then
                    shinfo.Label5.BackColor = Me.a3
                    shinfo.Label3.Text = nastroi.txtsost3.Text
                ElseIf spsost = "3" Then
                    shinfo.Label5.BackColor = Me.a4
                    shinfo.Label3.Text = nastroi.txtsost4.Text
                Else
                    shinfo.Label5.BackColor = Me.a1
                    shinfo.Label3.Text = nastroi.txtsost1.Text
                End If
                shinfo.Label4.Text = tblnam.Rows(DataGridView1.CurrentCell.RowIndex).Item(DataGridView1.CurrentCell.ColumnIndex).ToString.Trim
            Catch ex As Exception
            End Try
            shinfo.Location = New Point(Me.Location.X - 187 + CInt(Me.Size.Width / 2), Me.Location.Y - 114 + CInt(Me.Size.Height / 2))
            shinfo.Show()

        End If
        If e.KeyCode = Keys.Enter Then

            addrec(Me.DataGridView1.CurrentCell.ColumnIndex, Me.DataGridView1.CurrentCell.RowIndex)


        End If
        If e.KeyCode = Keys.Tab Then
            tekmes.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Starts the Excel export on BackgroundWorker1 after checking that the interop assembly sits
    ''' next to the executable. The month, year and update controls are disabled so ds is not
    ''' reloaded while the worker reads the grid.
    ''' </summary>
    Private Sub ЭкспортВExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЭкспортВExcelToolStripMenuItem.Click

        Dim info3 As New FileInfo(Application.StartupPath + "\Microsoft.Office.Interop.Excel.dll")
        If info3.Exists = False Then
            MsgBox("В директории расположения программы отсутствует необходимый файл Microsoft.Office.Interop.Excel.dll", MsgBoxStyle.Exclamation, "Экспорт невозможен")
            Exit Sub
        End If
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub


        textvexcel = ""
        ' The title uses the shown month name only when one is selected; otherwise A1 is written
        ' empty.
        If tekmes.SelectedIndex <> -1 Then
            textvexcel = "График регистрации за " & Me.tekmes.SelectedItem.ToString & " " & Me.god.Value.ToString
        End If

        If Me.BackgroundWorker1.IsBusy = False Then

            Me.Cursor = Cursors.AppStarting
            Me.tekmes.Enabled = False
            Me.god.Enabled = False
            Me.btnupdate.Enabled = False

            ' Maximum is the row count because ProgressChanged adds 1 for each row.
            Me.ProgressBar1.Maximum = Me.DataGridView1.RowCount

            Me.BackgroundWorker1.RunWorkerAsync()

        End If



    End Sub

    ''' <summary>
    ''' Writes the grid as an HTML table to "&lt;month&gt; &lt;year&gt;.html" in the chosen folder,
    ''' in UTF-8, overwriting any existing file. Header cells hold the column names. Each state cell
    ''' is an empty cell painted with its state color and titled with its trimmed fio comment, so
    ''' the comment shows on hover.
    ''' </summary>
    Private Sub ЭкспортВHTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЭкспортВHTMLToolStripMenuItem.Click
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub

        Dim wr As StreamWriter = Nothing
        Dim path As String = ""
        Me.FolderOtkr.SelectedPath = ""
        Me.FolderOtkr.Description = "Выбираем папку в которой будет создан файл html"
        If Me.FolderOtkr.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        path = Me.FolderOtkr.SelectedPath
        If path = "" Then Exit Sub
        Try
            wr = New StreamWriter(path & "\" & Me.tekmes.SelectedItem.ToString & " " & Me.god.Value.ToString & ".html", False, System.Text.Encoding.UTF8)

            wr.WriteLine("<html>")
            wr.WriteLine("<title>" & "График регистрации за " & Me.tekmes.SelectedItem.ToString & " " & Me.god.Value.ToString & "</title>")
            wr.WriteLine("<head>")
            wr.WriteLine("<style type=" & Chr(34) & "text/css" & Chr(34) & "><!--")
            wr.WriteLine("BODY{scrollbar-face-color:#24AA24;scrollbar-arrow-color:#000000;scrollbar-track-color:#FFFFFF;")
            wr.WriteLine("scrollbar-shadow-color:#77FF77;scrollbar-highlight-color:#77FF77;}")
            wr.WriteLine("TABLE{border-style:solid; border-collapse: collapse; border:1px;}")
            ' Falls back to fixed sizes if the grid font or column 0 cannot be read.
            Try
                wr.WriteLine("p{font-size:" & CInt(Me.DataGridView1.DefaultCellStyle.Font.Size).ToString & "pt;color:#000000;}")
                wr.WriteLine("td.dta{width:" & Me.DataGridView1.Columns(0).Width.ToString & ";}")
            Catch exc As Exception
                wr.WriteLine("p{font-size:12pt;color:#000000;}")
                wr.WriteLine("td.dta{width:85;}")
            End Try

            wr.WriteLine("p.columnname{font-size:" & CInt(Me.DataGridView1.ColumnHeadersDefaultCellStyle.Font.Size).ToString & "pt;color:#000000;}")


            ' All object cells take the width of column 1, or 50 when column 1 is 25 or narrower;
            ' with no object columns, a default of 75 is written.
            If Me.DataGridView1.ColumnCount > 1 Then
                If Me.DataGridView1.Columns(1).Width > 25 Then
                    wr.WriteLine("td{width:" & Me.DataGridView1.Columns(1).Width.ToString & ";}")
                Else
                    wr.WriteLine("td{width:50;}")
                End If

            Else
                wr.WriteLine("td{width:75;}")
            End If


            wr.WriteLine("//--></style>")
            wr.WriteLine("</head>")
            wr.WriteLine("<body>")
            wr.WriteLine("<table border=1 bordercolor=#000000 cellpadding=0 cellspacing=0>")
            wr.WriteLine("<tr" & " height=" & Me.DataGridView1.RowTemplate.Height.ToString & ">")
            For ie As Integer = 0 To Me.DataGridView1.ColumnCount - 1

                If ie = 0 Then
                    wr.WriteLine("<td bgcolor=white class=dta align=center>" & "<p class=columnname>" & Me.DataGridView1.Columns(ie).Name & "</p>" & "</td>")

                Else
                    wr.WriteLine("<td bgcolor=white align=center>" & "<p class=columnname>" & Me.DataGridView1.Columns(ie).Name & "</p>" & "</td>")


                End If

            Next

            wr.WriteLine("</tr>")

            For i As Integer = 0 To Me.DataGridView1.RowCount - 1
                wr.WriteLine("<tr" & " height=" & Me.DataGridView1.RowTemplate.Height.ToString & ">")


                ' The first cell is the first 10 characters of the date; object cells start at j =
                ' 1.
                wr.WriteLine("<td bgcolor=white class=dta align=center>" & "<p>" & Mid(Me.DataGridView1.Item(0, i).Value.ToString, 1, 10) & "</p>" & "</td>")

                For j As Integer = 1 To Me.DataGridView1.ColumnCount - 1

                    Dim spsost As String
                    spsost = Me.DataGridView1.Item(j, i).Value.ToString

                    ' Uses the same code-to-color mapping as CellFormatting: 2 is a3, 1 is a2, 3
                    ' is a4, and anything else is a1.
                    If spsost = "2" Then
                        If Me.tblnam.Rows(i).Item(j).ToString.Trim <> "" And j > 0 Then
                            wr.WriteLine("<td bgcolor=rgb(" & a3.R.ToString & "," & a3.G.ToString & "," & a3.B.ToString & ")" & " title=" & Chr(34) & Me.tblnam.Rows(i).Item(j).ToString.Trim & Chr(34) & ">" & "<p>&nbsp</p>" & "</td>")

                        Else
                            wr.WriteLine("<td bgcolor=rgb(" & a3.R.ToString & "," & a3.G.ToString & "," & a3.B.ToString & ")>" & "<p>&nbsp</p>" & "</td>")
                        End If

                    ElseIf spsost = "1" Then
                        If Me.tblnam.Rows(i).Item(j).ToString.Trim <> "" And j > 0 Then
                            wr.WriteLine("<td bgcolor=rgb(" & a2.R.ToString & "," & a2.G.ToString & "," & a2.B.ToString & ")" & " title=" & Chr(34) & Me.tblnam.Rows(i).Item(j).ToString.Trim & Chr(34) & ">" & "<p>&nbsp</p>" & "</td>")

                        Else
                            wr.WriteLine("<td bgcolor=rgb(" & a2.R.ToString & "," & a2.G.ToString & "," & a2.B.ToString & ")>" & "<p>&nbsp</p>" & "</td>")

                        End If

                    ElseIf spsost = "3" Then
                        If Me.tblnam.Rows(i).Item(j).ToString.Trim <> "" And j > 0 Then
                            wr.WriteLine("<td bgcolor=rgb(" & a4.R.ToString & "," & a4.G.ToString & "," & a4.B.ToString & ")" & " title=" & Chr(34) & Me.tblnam.Rows(i).Item(j).ToString.Trim & Chr(34) & ">" & "<p>&nbsp</p>" & "</td>")

                        Else
                            wr.WriteLine("<td bgcolor=rgb(" & a4.R.ToString & "," & a4.G.ToString & "," & a4.B.ToString & ")>" & "<p>&nbsp</p>" & "</td>")

                        End If

                    Else
                        If Me.tblnam.Rows(i).Item(j).ToString.Trim <> "" And j > 0 Then
                            wr.WriteLine("<td bgcolor=rgb(" & a1.R.ToString & "," & a1.G.ToString & "," & a1.B.ToString & ")" & " title=" & Chr(34) & Me.tblnam.Rows(i).Item(j).ToString.Trim & Chr(34) & ">" & "<p>&nbsp</p>" & "</td>")

                        Else
                            wr.WriteLine("<td bgcolor=rgb(" & a1.R.ToString & "," & a1.G.ToString & "," & a1.B.ToString & ")>" & "<p>&nbsp</p>" & "</td>")

                        End If

                    End If

                Next

                wr.WriteLine("</tr>")
            Next i
            wr.WriteLine("</table>")
            wr.WriteLine("</body>")
            wr.WriteLine("</html>")
        Catch ex As Exception
            If wr IsNot Nothing Then wr.Close()
            MsgBox("Ошибка записи в файл")
            Exit Sub
        End Try
        wr.Close()
    End Sub

    ''' <summary>
    ''' Opens summa modally; requires a loaded grid.
    ''' </summary>
    Private Sub ГрафикЗаГодToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ГрафикЗаГодToolStripMenuItem.Click
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub
        summa.ShowDialog()
    End Sub

    ''' <summary>
    ''' Refused during the export; nastroi's labels and text boxes supply the colors and state names
    ''' that the painting and exports read.
    ''' </summary>
    Private Sub НастройкаToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НастройкаToolStripMenuItem.Click
        If Me.BackgroundWorker1.IsBusy = True Then
            MsgBox("Дождитесь окончания экспорта в Excel", MsgBoxStyle.OkOnly, "На данный момент функция недоступна")
            Exit Sub
        End If
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub
        nastroi.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens searchkomment modally; requires a loaded grid.
    ''' </summary>
    Private Sub ПоискВКомментарияхToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПоискВКомментарияхToolStripMenuItem.Click
        If Me.DataGridView1.DataSource Is Nothing Then Exit Sub

        searchkomment.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds a new workbook with one sheet: the title in A1, the column names in row 2, and one
    ''' row per grid row from row 3 on. Each cell gets its state color, and object cells with a fio
    ''' comment get a hidden cell comment in quotes. CancellationPending is checked for each row and
    ''' each cell, and a cancel leaves pipez True so RunWorkerCompleted closes Excel without saving.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        pipez = True
        xlApp = New Microsoft.Office.Interop.Excel.ApplicationClass()
        If xlApp Is Nothing Then
            MsgBox("Вероятно у вас на компьютере отсутствует Excel" & vbCrLf & "Для корректного экспорта необходима версия 2002 или более новая", MsgBoxStyle.OkOnly, "Экспорт невозможен")
            Exit Sub
        End If
        wb = xlApp.Workbooks.Add
        sheet = Nothing
        sheet = wb.Worksheets.Add()
        sheet.Name = "График регистрации"
        ' Cells are 1-based: grid column j goes to sheet column j + 1, and grid row i goes to
        ' sheet row i + 3, below the title and header rows.
        sheet.Range(sheet.Cells(1, 1), sheet.Cells(1, 1)).Value = textvexcel

        For i = 0 To Me.DataGridView1.ColumnCount - 1
            sheet.Range(sheet.Cells(2, i + 1), sheet.Cells(2, i + 1)).Value = Me.DataGridView1.Columns(i).Name
        Next

        For i = 0 To Me.DataGridView1.RowCount - 1
            sheet.Range(sheet.Cells(i + 3, 1), sheet.Cells(i + 3, 1)).Value = Mid(Me.DataGridView1.Item(0, i).Value.ToString, 1, 10)
            ' Reported before the cell loop, so the bar advances once per row.
            Me.BackgroundWorker1.ReportProgress(i)

            If Me.BackgroundWorker1.CancellationPending Then Exit Sub

            ' j starts at 0, so the date column is colored too, with a1, since its text is never
            ' 1, 2 or 3.
            For j = 0 To Me.DataGridView1.ColumnCount - 1
                If Me.BackgroundWorker1.CancellationPending = False Then
                    Dim spsost As String
                    spsost = Me.DataGridView1.Item(j, i).Value.ToString

                    If spsost = "2" Then


                        ' RGB packs red into the low byte, which is the order Excel's
                        ' Interior.Color expects.
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Interior.Color = RGB(Me.a3.R, Me.a3.G, Me.a3.B)


                    ElseIf spsost = "1" Then
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Interior.Color = RGB(Me.a2.R, Me.a2.G, Me.a2.B)
                    ElseIf spsost = "3" Then
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Interior.Color = RGB(Me.a4.R, Me.a4.G, Me.a4.B)

                    Else
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Interior.Color = RGB(Me.a1.R, Me.a1.G, Me.a1.B)
                    End If
                    '-----------
                    If Me.tblnam.Rows(i).Item(j).ToString.Trim <> "" And j > 0 Then
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).AddComment()

                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Comment.Visible = False
                        sheet.Range(sheet.Cells(i + 3, j + 1), sheet.Cells(i + 3, j + 1)).Comment.Text(Text:=ChrW(34) & Me.tblnam.Rows(i).Item(j).ToString.Trim & ChrW(34))
                    End If

                End If
            Next j

        Next i

        ' Only a full run widens column A, shows Excel and clears pipez, which hands the open
        ' workbook over to the user.
        If Me.BackgroundWorker1.CancellationPending = False Then
            xlApp.Range("A:A").ColumnWidth = 11
            xlApp.Visible = True
            pipez = False
        End If

    End Sub

    ''' <summary>
    ''' Ignores the reported percentage and simply counts calls.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
    End Sub

    ''' <summary>
    ''' Releases the COM references the worker created. While pipez is still True (cancelled or
    ''' failed), the workbook is closed unsaved and Excel quits; otherwise Excel stays open. Errors
    ''' during release are ignored, GC then runs so the released wrappers are finalised, and the
    ''' controls disabled for the export are enabled again.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then MsgBox("Ошибка при экспорте в Excel: " & e.Error.Message, MsgBoxStyle.Exclamation, "Экспорт невозможен")
        Try

            System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.sheet)
            Me.sheet = Nothing
            If pipez = True Then wb.Close(False)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.wb)

            Me.wb = Nothing

            If pipez = True Then xlApp.Quit()
            System.Runtime.InteropServices.Marshal.ReleaseComObject(Me.xlApp)
            Me.xlApp = Nothing

        Catch
        End Try
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Me.ProgressBar1.Value = 0
        Me.Cursor = Cursors.Default


        Me.tekmes.Enabled = True
        Me.god.Enabled = True
        Me.btnupdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the date column width, which zagruzitdataview applies on the next load.
    ''' </summary>
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        If e.Column.Index = 0 Then My.Settings.stolbez1 = Me.DataGridView1.Columns(0).Width



    End Sub

    ''' <summary>
    ''' Every generated column, including those rebuilt by each load, gets DataGridViewSelCell
    ''' cells, and object columns take the saved width.
    ''' </summary>
    Private Sub DataGridView1_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnAdded
        e.Column.CellTemplate = New DataGridViewSelCell
        If e.Column.Index <> 0 Then e.Column.Width = My.Settings.stolbezWidth
        ' Unsortable columns keep the grid row indexes equal to the positions that the tblnam
        ' lookups use.
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable


    End Sub

    ''' <summary>
    ''' Opens the link in the default browser through the shell.
    ''' </summary>
    Private Sub lblLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLink.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub
End Class
