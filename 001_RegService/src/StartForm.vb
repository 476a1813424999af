''' <summary>
''' Lets the user create Jet .mdb files, fill them and protect them with a password, through three
''' buttons. Button1 checks for the ADOX interop assembly and then calls createmdb. createmdb
''' creates an empty file with ADOX and starts bgWorker1 with argument 1, which adds the data, fio
''' and status tables and seeds them. Button2 starts the same worker with argument 2, which checks
''' the tables of an existing file and then adds one date row per day of the year chosen in godik.
''' Button3 stays on the UI thread and issues ALTER DATABASE PASSWORD over an exclusive connection.
''' chkfl checks every path picked for createmdb, Button2 and Button3, and con is shared by Button3
''' and the worker.
''' </summary>
Public Class StartForm
    ''' <summary>
    ''' Connection shared by Button3 and both worker branches; each of them assigns a new instance
    ''' before using it.
    ''' </summary>
    Dim con As OleDb.OleDbConnection
    ''' <summary>
    ''' Used only inside createmdb to build the empty file, and set back to Nothing whether the
    ''' create succeeds or fails.
    ''' </summary>
    Dim catNewDB As ADOX.Catalog


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' createmdb builds the file through ADOX.Catalog, so the interop assembly must sit next to
        ' the executable; without it the click stops with a warning before any dialog opens.
        Dim fil As New IO.FileInfo(Application.StartupPath & "\Interop.ADOX.dll")
        If fil.Exists Then
        Else
            MsgBox("В директории расположения программы отсутствует необходимый файл Interop.ADOX.dll", MsgBoxStyle.Exclamation, "Создание файла невозможно")
            Exit Sub
        End If
        createmdb()
    End Sub

    ''' <summary>
    ''' Creates the file synchronously, then hands table creation and seeding to bgWorker1. Every
    ''' early exit before RunWorkerAsync restores the buttons and cursor itself, because
    ''' RunWorkerCompleted, which normally does that, only fires once the worker has run.
    ''' </summary>
    Public Sub createmdb()
        svFileDialog.FileName = ""
        If svFileDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        If svFileDialog.FileName = "" Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' chkfl is True only for an existing file ending in .mdb, so this refuses to overwrite an
        ' existing database.
        If chkfl(svFileDialog.FileName) Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Me.Cursor = Cursors.Default
            MsgBox("Такой файл уже существует", MsgBoxStyle.Information, "Создаем-то ведь НОВЫЙ файл")
            Exit Sub
        End If

        Try
            catNewDB = New ADOX.Catalog
            ' Catalog.Create writes an empty Jet 4.0 database at the chosen path; it has no tables
            ' until the worker adds them.
            catNewDB.Create("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & svFileDialog.FileName)
            catNewDB = Nothing

        Catch ex As Exception
            catNewDB = Nothing
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Создание файла невозможно")
            Exit Sub
        End Try
        ' Argument 1 selects the create branch of bgWorker1_DoWork, which reads the path from
        ' svFileDialog again.
        bgWorker1.RunWorkerAsync(1)

    End Sub

    ''' <summary>
    ''' Adds one row per day of the year in godik to an existing database, after the worker checks
    ''' that the file has the expected tables.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        opFileDialog.FileName = ""
        If opFileDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        ' Only an existing .mdb path goes on; otherwise the buttons are restored here, since no
        ' worker runs.
        If Not chkfl(opFileDialog.FileName) Then
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Argument 2 selects the fill branch of DoWork, which rereads opFileDialog.FileName.
        bgWorker1.RunWorkerAsync(2)
    End Sub

    ''' <summary>
    ''' Sets, changes or removes the database password. Runs entirely on the UI thread and leaves
    ''' the buttons enabled. OldPassword stays empty when the file opens without a password, and
    ''' that emptiness later picks the SQL form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim NewPassword As String
        Dim OldPassword As String = ""
        opFileDialog.FileName = ""
        If opFileDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim pthbd As String = opFileDialog.FileName
        If Not chkfl(opFileDialog.FileName) Then Exit Sub
        con = New OleDb.OleDbConnection
        If con.State <> ConnectionState.Closed Then con.Close()

        ' Share Exclusive is required here because the password change below runs on this
        ' connection. If another user holds the file, the open fails, and the -2147467259 branch
        ' below reports that case.
        Dim strConnect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pthbd & ";Mode=Share Exclusive;Jet OLEDB:Database Locking Mode=0"
        Try
            If con.State = ConnectionState.Closed Then
                con.ConnectionString = strConnect
            End If
            If con.State <> ConnectionState.Open Then
                con.Open()
            End If
        Catch exept As OleDb.OleDbException
            ' The code treats this error code as a password-protected file: it asks for the
            ' password through frmenter and retries once, and a second failure with the same code
            ' is reported as a wrong password.
            If exept.ErrorCode = -2147217843 Then
                ' frmenter is a shared dialog, so its caption, prompt and mask are set again
                ' before every use.
                frmenter.Text = "Защищено паролем"
                frmenter.lblenter.Text = "Введите пароль"
                frmenter.txtenter.PasswordChar = "*"
                If frmenter.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                OldPassword = frmenter.txtenter.Text

                ' The builder adds the Jet password key to the existing string while keeping the
                ' exclusive mode and locking settings.
                Dim csb As New OleDb.OleDbConnectionStringBuilder(strConnect)
                csb("Jet OLEDB:Database Password") = OldPassword
                strConnect = csb.ConnectionString
                Try
                    ' A connection whose Open failed stays Closed, which lets ConnectionString be
                    ' reassigned here; OleDbConnection refuses a new string while open.
                    If con.State = ConnectionState.Closed Then
                        con.ConnectionString = strConnect
                    End If
                    If con.State <> ConnectionState.Open Then
                        con.Open()
                    End If
                Catch ex2 As OleDb.OleDbException
                    If ex2.ErrorCode = -2147217843 Then
                        con.Close()
                        con.Dispose()
                        MsgBox("Неверный пароль!", MsgBoxStyle.Exclamation, "Ошибка авторизации") : Exit Sub
                    Else
                        con.Close()
                        con.Dispose()
                        MsgBox("Ошибка при подключении к базе данных.", , "Не подключились к базе данных") : Exit Sub
                    End If
                Catch exc As Exception
                    con.Close()
                    con.Dispose()
                    MsgBox("Ошибка при подключении к базе данных.", , "Не подключились к базе данных") : Exit Sub
                End Try
            Else
                If exept.ErrorCode = -2147467259 Then
                    con.Close()
                    con.Dispose()
                    MsgBox("Для установки/изменения пароля база данных не должна быть открыта другими пользователями", , "Ошибка подключения") : Exit Sub
                Else
                    con.Close()
                    con.Dispose()
                    MsgBox("Ошибка подключения к базе данных", , "Ошибка подключения") : Exit Sub
                End If
            End If
        Catch ex3 As Exception
            con.Close()
            con.Dispose()
            MsgBox("Ошибка подключения к базе данных", , "Ошибка подключения") : Exit Sub
        End Try
        ' Reached only with con open, because every failing path above exits.
        NewPassword = ""
        frmenter.Text = "Устанавливаем пароль"
        frmenter.lblenter.Text = "Введите новый пароль"
        frmenter.txtenter.PasswordChar = "*"
        If frmenter.ShowDialog = Windows.Forms.DialogResult.Cancel Then con.Close() : con.Dispose() : Exit Sub
        NewPassword = frmenter.txtenter.Text

        Dim comm As New OleDb.OleDbCommand
        comm.Connection = con
        ' ALTER DATABASE PASSWORD takes the new password and then the old one, with null standing
        ' for none. With the old one empty and the new one "abc" it reads "[abc] null" and sets a
        ' first password; with the new one empty and the old one "abc" it reads "null [abc]" and
        ' removes it; with both present it changes it.
        If OldPassword = "" And NewPassword <> "" Then
            comm.CommandText = "ALTER DATABASE PASSWORD [" & NewPassword & "] null"
        ElseIf NewPassword = "" Then
            comm.CommandText = "ALTER DATABASE PASSWORD null [" & OldPassword & "]"
        Else
            comm.CommandText = "ALTER DATABASE PASSWORD [" & NewPassword & "] [" & OldPassword & "]"
        End If
        Try
            comm.ExecuteNonQuery()
        Catch
            MsgBox("Пароль не задан! Возможно он содержал недопустимые символы, такие как ! # или пробел", MsgBoxStyle.Information, "Внимание!")
        End Try
        comm.Dispose()
        con.Close()
        con.Dispose()

    End Sub

    ''' <summary>
    ''' e.Argument chooses the job: 2 fills an existing file picked in opFileDialog, any other value
    ''' creates tables in the new file picked in svFileDialog. The worker reads the dialog and
    ''' control values directly and may show the same password dialog as Button3. Each MsgBox
    ''' followed by Exit Sub ends the job early, and RunWorkerCompleted still re-enables the buttons
    ''' afterwards.
    ''' </summary>
    Private Sub bgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker1.DoWork
        Dim whatdo As Integer = e.Argument
        If whatdo = 2 Then
            Dim strConnect As String
            Dim pathbd As String = opFileDialog.FileName
            con = New OleDb.OleDbConnection
            If con.State <> ConnectionState.Closed Then con.Close()
            ' Share Deny None lets other users keep the file open during the fill, unlike the
            ' exclusive mode that the password change needs.
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathbd & ";Mode=Share Deny None;Jet OLEDB:Database Locking Mode=0"
            Try
                If con.State = ConnectionState.Closed Then
                    con.ConnectionString = strConnect
                End If
                If con.State <> ConnectionState.Open Then
                    con.Open()
                End If
            Catch exept As OleDb.OleDbException
                ' Same password prompt and single retry as in Button3; any other open error ends
                ' the job.
                If exept.ErrorCode = -2147217843 Then
                    frmenter.Text = "Защищено паролем"
                    frmenter.lblenter.Text = "Введите пароль"
                    frmenter.txtenter.PasswordChar = "*"
                    If frmenter.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    Dim sPass As String = frmenter.txtenter.Text

                    Dim csb As New OleDb.OleDbConnectionStringBuilder(strConnect)
                    csb("Jet OLEDB:Database Password") = sPass
                    strConnect = csb.ConnectionString
                    Try
                        If con.State = ConnectionState.Closed Then
                            con.ConnectionString = strConnect
                        End If
                        If con.State <> ConnectionState.Open Then
                            con.Open()
                        End If
                    Catch ex2 As OleDb.OleDbException
                        If ex2.ErrorCode = -2147217843 Then
                            con.Close()
                            con.Dispose()
                            MsgBox("Неверный пароль!", MsgBoxStyle.Exclamation, "Ошибка авторизации") : Exit Sub
                        Else
                            con.Close()
                            con.Dispose()
                            MsgBox("Ошибка при подключении к базе данных.", , "Не подключились к базе данных") : Exit Sub
                        End If
                    Catch ex As Exception
                        con.Close()
                        con.Dispose()
                        MsgBox("Ошибка при подключении к базе данных.", , "Не подключились к базе данных") : Exit Sub
                    End Try
                Else
                    con.Close()
                    con.Dispose()
                    MsgBox("Ошибка при подключении к базе данных.", , "Не подключились к базе данных") : Exit Sub
                End If
            Catch ex As Exception
                con.Close()
                con.Dispose()
                MsgBox("Ошибка подключения к базе данных", , "Ошибка подключения") : Exit Sub
            End Try
            ' The fourth restriction value limits the rows to tables of type TABLE, so system
            ' tables are not counted.
            Dim tabl As DataTable = con.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "table"})
            ' Table names in one database are unique, so at least three rows plus every name being
            ' fio, status or data means the file has exactly those three tables.
            If tabl.Rows.Count < 3 Then
                tabl.Dispose()
                con.Close()
                con.Dispose()
                MsgBox("Неверный файл базы данных", MsgBoxStyle.Exclamation, "Вы выбрали не тот файл") : Exit Sub
            End If
            For i As Integer = 0 To tabl.Rows.Count - 1
                If (tabl.Rows(i)("TABLE_NAME").ToString <> "fio" And tabl.Rows(i)("TABLE_NAME").ToString <> "status" And tabl.Rows(i)("TABLE_NAME").ToString <> "data") Then
                    tabl.Dispose()
                    con.Close()
                    con.Dispose()
                    MsgBox("Неверный файл базы данных", MsgBoxStyle.Exclamation, "Вы выбрали не тот файл") : Exit Sub
                End If
            Next
            tabl.Dispose()

            Dim insData As New OleDb.OleDbCommand
            insData.Connection = con
            ' Day and month are both 1, so the string converts to 1 January of the chosen year
            ' whatever day and month order the current culture uses.
            Dim dt As Date = "1.1." & godik.Value.ToString
            Dim K As Integer
            ' For example, godik at 2024 gives K = 366, so the loop adds 1.1.2024 through
            ' 31.12.2024; 2023 gives 365 rows.
            If DateTime.IsLeapYear(CInt(godik.Value)) Then K = 366 Else K = 365
            ' дата is the primary key, so when the year is already present the first duplicate
            ' insert throws and the empty Catch ends the loop, leaving the existing rows
            ' unchanged.
            Try
                For i As Integer = 1 To K
                    ' Each day gets one row in data and one in fio; only дата is set, so номер 1
                    ' stays unset.
                    insData.CommandText = "INSERT INTO data ( дата ) VALUES ('" & dt.ToString & "')"
                    insData.ExecuteNonQuery()
                    insData.CommandText = "INSERT INTO fio ( дата ) VALUES ('" & dt.ToString & "')"
                    insData.ExecuteNonQuery()
                    dt = DateAdd(DateInterval.Day, 1, dt)
                Next
            Catch ex As Exception

            End Try
            insData.Dispose()
            con.Close()

            con.Dispose()
        Else
            Dim strConnect As String
            ' Create branch: svFileDialog still holds the path that createmdb passed to
            ' Catalog.Create.
            Dim pathbd As String = svFileDialog.FileName
            con = New OleDb.OleDbConnection
            If con.State <> ConnectionState.Closed Then con.Close()
            strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathbd & ";Mode=Share Deny None;Jet OLEDB:Database Locking Mode=0"
            Try
                If con.State = ConnectionState.Closed Then
                    con.ConnectionString = strConnect
                End If
                If con.State <> ConnectionState.Open Then
                    con.Open()
                End If
            Catch ex As Exception
                MsgBox(Err.Description) : Exit Sub
            End Try
            Dim commnd As New OleDb.OleDbCommand
            commnd.Connection = con
            ' data and fio share one shape, a date primary key plus a 77-character text column;
            ' status gets an auto-incrementing Counter key.
            commnd.CommandText = "create table data ([дата] date PRIMARY KEY, [номер 1] text(77) )"
            commnd.ExecuteNonQuery()
            commnd.CommandText = "create table fio ([дата] date PRIMARY KEY, [номер 1] text(77) )"
            commnd.ExecuteNonQuery()
            commnd.CommandText = "create table status ([код] Counter PRIMARY KEY, [статус] text(24) )"
            commnd.ExecuteNonQuery()
            ' Seeds the current year in the same way that the fill branch seeds the year from
            ' godik.
            Dim dt As Date = "1.1." & Now.Year.ToString
            Dim K As Integer
            If DateTime.IsLeapYear(Now.Year) Then K = 366 Else K = 365
            Try
                For i As Integer = 1 To K
                    commnd.CommandText = "INSERT INTO data ( дата ) VALUES ('" & dt.ToString & "')"
                    commnd.ExecuteNonQuery()
                    commnd.CommandText = "INSERT INTO fio ( дата ) VALUES ('" & dt.ToString & "')"
                    commnd.ExecuteNonQuery()
                    dt = DateAdd(DateInterval.Day, 1, dt)
                Next
            Catch ex As Exception

            End Try
            Try
                ' The Counter column hands out codes in insertion order, so the four statuses take
                ' consecutive codes in the order written here.
                commnd.CommandText = "INSERT INTO status ( статус ) VALUES ('свободно')"
                commnd.ExecuteNonQuery()
                commnd.CommandText = "INSERT INTO status ( статус ) VALUES ('бронь')"
                commnd.ExecuteNonQuery()
                commnd.CommandText = "INSERT INTO status ( статус ) VALUES ('занято')"
                commnd.ExecuteNonQuery()
                commnd.CommandText = "INSERT INTO status ( статус ) VALUES ('оплачено')"
                commnd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            If con.State <> ConnectionState.Closed Then con.Close()
            commnd.Dispose()
            con.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs after every DoWork return, early exits included, so this is the one place where the
    ''' buttons and cursor come back after a worker job.
    ''' </summary>
    Private Sub bgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker1.RunWorkerCompleted
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' True only when the file exists and its last four characters are .mdb in any letter case. Mid
    ''' is 1-based, so for "C:\a.mdb" (8 characters) it starts at position 5 and takes ".mdb".
    ''' </summary>
    Function chkfl(ByVal pathbd As String) As Boolean
        Dim fil As New IO.FileInfo(pathbd)
        If fil.Exists And Mid(pathbd, pathbd.Length - 3, 4).ToUpper = ".MDB" Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
