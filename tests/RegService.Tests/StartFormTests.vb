Imports RegService

Public Class StartFormTests
    ''' <summary>
    ''' The number of rows expected for the current year, one a day: 366 in a leap year such as
    ''' 2024, else 365.
    ''' </summary>
    Private Shared ReadOnly DaysNow As Integer = If(Date.IsLeapYear(Now.Year), 366, 365)

    ''' <summary>
    ''' Reads the first column of the first row straight from the SQLite file, as text, so a count
    ''' compares with a string such as "365" and a date with its stored form.
    ''' </summary>
    Private Shared Function Count(ByVal path As String, ByVal sql As String) As String
        Return Ui.Values(path, sql)(0)
    End Function

    <Fact>
    Public Sub CreatesTheFileWithTheCurrentYearAndTheFourStates()
        Ui.Run(Sub(ui)
                   Dim path As String = IO.Path.Combine(Ui.NewFolder(), "new.mdb")
                   Dim form As New StartForm
                   form.Show()
                   Ui.WithDll("Interop.ADOX.dll", Sub()
                                                      ui.Reply(Ui.File(path))
                                                      form.Button1.PerformClick()
                                                      ' Creation may finish after the click returns;
                                                      ' WaitFor runs queued events until Button1 is
                                                      ' enabled again, and only then is the file read.
                                                      Ui.WaitFor(Function() form.Button1.Enabled)
                                                  End Sub)
                   Assert.Equal({"data", "fio", "status"}, Ui.Values(path, "SELECT name FROM sqlite_master WHERE type='table' ORDER BY name"))
                   Assert.Equal(DaysNow.ToString, Count(path, "SELECT count(*) FROM data"))
                   Assert.Equal(DaysNow.ToString, Count(path, "SELECT count(*) FROM fio"))
                   Assert.Equal(Now.Year & "-01-01 00:00:00", Count(path, "SELECT min(дата) FROM data"))
                   Assert.Equal(Now.Year & "-12-31 00:00:00", Count(path, "SELECT max(дата) FROM fio"))
                   Assert.Equal({"свободно", "бронь", "занято", "оплачено"}, Ui.Values(path, "SELECT статус FROM status ORDER BY код"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CreatingRefusesWithoutAdoxAndOverAnExistingFile()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim before As Date = IO.File.GetLastWriteTime(path)
                   Dim form As New StartForm
                   form.Show()
                   form.Button1.PerformClick()
                   Ui.WithDll("Interop.ADOX.dll", Sub()
                                                      ui.Reply(Ui.File(path))
                                                      form.Button1.PerformClick()
                                                  End Sub)
                   Assert.Equal({"Создание файла невозможно", "Создаем-то ведь НОВЫЙ файл"}, ui.Seen)
                   Assert.True(form.Button1.Enabled)
                   ' An unchanged write time shows that the existing database was not replaced.
                   Assert.Equal(before, IO.File.GetLastWriteTime(path))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddsTheChosenYear()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim form As New StartForm
                   form.Show()
                   form.godik.Value = Now.Year + 1
                   ui.Reply(Ui.File(path))
                   form.Button2.PerformClick()
                   Ui.WaitFor(Function() form.Button2.Enabled)
                   ' This year's rows plus next year's: starting from 2024, 366 + 365 = 731.
                   Dim both As String = CStr( DaysNow + If(Date.IsLeapYear(Now.Year + 1), 366, 365))
                   Assert.Equal(both, Count(path, "SELECT count(*) FROM data"))
                   Assert.Equal(both, Count(path, "SELECT count(*) FROM fio"))
                   Assert.Equal(Now.Year + 1 & "-12-31 00:00:00", Count(path, "SELECT max(дата) FROM data"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddingRefusesAnotherFileAndAYearAlreadyThere()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim form As New StartForm
                   form.Show()
                   ' A year already in the file: the counts below must stay at one year.
                   form.godik.Value = Now.Year
                   ui.Reply(Ui.File(path))
                   form.Button2.PerformClick()
                   Ui.WaitFor(Function() form.Button2.Enabled)
                   Assert.Equal(DaysNow.ToString, Count(path, "SELECT count(*) FROM data"))
                   Assert.Equal(DaysNow.ToString, Count(path, "SELECT count(*) FROM fio"))

                   ' A table that the program's own files lack makes this file count as another;
                   ' Ok answers the refusal, and the count shows that no rows were added.
                   Ui.Query(path, "CREATE TABLE other (x text)")
                   form.godik.Value = Now.Year + 1
                   ui.Reply(Ui.File(path), Ui.Ok)
                   form.Button2.PerformClick()
                   Ui.WaitFor(Function() form.Button2.Enabled)
                   Assert.Equal("Вы выбрали не тот файл", ui.Seen.Last)
                   Assert.Equal(DaysNow.ToString, Count(path, "SELECT count(*) FROM data"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SetsChangesAndRemovesThePassword()
        Ui.Run(Sub(ui)
                   Dim path As String = ui.NewDatabase()
                   Dim form As New StartForm
                   form.Show()
                   ui.Reply(Ui.File(path), Ui.Type("abc"))
                   form.Button3.PerformClick()
                   ui.Reply(Ui.File(path), Ui.Type("wrong"), Ui.Ok)
                   form.Button3.PerformClick()
                   ui.Reply(Ui.File(path), Ui.Type("abc"), Ui.Type("xyz"))
                   form.Button3.PerformClick()
                   ui.Reply(Ui.File(path), Ui.Type("xyz"), Ui.Type(""))
                   form.Button3.PerformClick()
                   ui.Reply(Ui.File(path), Ui.Cancel)
                   form.Button3.PerformClick()
                   ' Captions by click: the first sets "abc"; the second gives the protected
                   ' prompt and then the error; the third and fourth each give the protected
                   ' prompt, then a new password ("xyz", then empty); the fifth, with its file
                   ' dialog cancelled, gives only the set prompt.
                   Assert.Equal({"Устанавливаем пароль",
                                 "Защищено паролем", "Ошибка авторизации",
                                 "Защищено паролем", "Устанавливаем пароль",
                                 "Защищено паролем", "Устанавливаем пароль",
                                 "Устанавливаем пароль"}, ui.Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChkflWantsAnExistingMdbFile()
        ' chkfl opens no dialog, so it runs outside Ui.Run: an existing file ending in .MDB in
        ' capitals passes, while an existing .txt file and a missing .mdb file fail.
        Dim folder As String = Ui.NewFolder()
        IO.File.WriteAllText(IO.Path.Combine(folder, "a.MDB"), "")
        IO.File.WriteAllText(IO.Path.Combine(folder, "a.txt"), "")
        Using form As New StartForm
            Assert.True(form.chkfl(IO.Path.Combine(folder, "a.MDB")))
            Assert.False(form.chkfl(IO.Path.Combine(folder, "a.txt")))
            Assert.False(form.chkfl(IO.Path.Combine(folder, "b.mdb")))
        End Using
    End Sub
End Class
