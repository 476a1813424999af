Imports System.Runtime.ExceptionServices

' Runs each test's body on the one thread that shows forms here (Mono posts a BackgroundWorker's
' completion to the first thread that made a control), with the forms' default instances new,
' and answers each modal dialog that the code opens with the next of the answers given, in
' order. A dialog with no answer left is cancelled, so that no test hangs.
Friend Class Ui
    Private Shared ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly formsThread As Threading.Thread = StartThread()
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    ' The captions of the dialogs that opened, in order, but for the system's file, folder and
    ' colour dialogs.
    Public ReadOnly Seen As New List(Of String)

    Private Shared Function StartThread() As Threading.Thread
        Dim t As New Threading.Thread(Sub()
                                          For Each a As Action In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Return t
    End Function

    Public Shared Sub Run(ByVal body As Action(Of Ui))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim
        work.Add(Sub()
                     Dim ui As New Ui
                     Try
                         Using timer As New Timer With {.Interval = 50}
                             AddHandler timer.Tick, AddressOf ui.Answer
                             timer.Start()
                             body(ui)
                         End Using
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         ForgetForms()
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Closes every form and drops the programs' default instances (My.Forms).
    Private Shared Sub ForgetForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        For Each program As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
            Dim project As Type = program.GetType(program.GetName.Name & ".My.MyProject")
            Dim formsProperty As Reflection.PropertyInfo = If(project Is Nothing, Nothing, project.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic))
            If formsProperty Is Nothing Then Continue For
            Dim forms As Object = formsProperty.GetValue(Nothing)
            For Each p As Reflection.PropertyInfo In forms.GetType.GetProperties()
                If GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(forms, Nothing)
            Next
        Next
    End Sub

    Public Sub Reply(ByVal ParamArray steps As Action(Of Form)())
        For Each s As Action(Of Form) In steps
            answers.Enqueue(s)
        Next
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Modal AndAlso f.Visible AndAlso answered.Add(f) Then
                ' A dialog that is shown again, such as a default instance, is answered again.
                AddHandler f.VisibleChanged, Sub() If Not f.Visible Then answered.Remove(f)
                If Not f.GetType.FullName.StartsWith("System.Windows.Forms.CommonDialog") Then Seen.Add(f.Text)
                Dim a As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Cancel)
                ' Posted, so that a dialog opened by the answer is answered in its turn.
                f.BeginInvoke(Sub() a(f))
            End If
        Next
    End Sub

    Public Shared ReadOnly Ok As Action(Of Form) = Sub(f) If f.AcceptButton Is Nothing Then Find(Of Button)(f).First(Function(b) b.Text = "OK").PerformClick() Else CType(f.AcceptButton, Button).PerformClick()
    Public Shared ReadOnly Cancel As Action(Of Form) = Sub(f) If f.CancelButton Is Nothing Then f.Close() Else CType(f.CancelButton, Button).PerformClick()

    ' Types into the dialog's first text box, then OK: frmenter's answer.
    Public Shared Function Type(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of TextBox)(f).First().Text = text
                   Ok(f)
               End Sub
    End Function

    ' Names the file in Mono's open or save dialog, then opens or saves it.
    Public Shared Function File(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of ComboBox)(f).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Find(Of Button)(f).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

    Public Shared Function Find(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.OfType(Of T).Concat(parent.Controls.Cast(Of Control).SelectMany(Function(c) Find(Of T)(c)))
    End Function

    ' Lets the form's queued work run until done() holds, for at most twenty seconds.
    Public Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim stopAt As Date = Now.AddSeconds(20)
        Do Until done()
            If Now > stopAt Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Shared Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ' A new database file, made by RegService's own createmdb.
    Public Function NewDatabase() As String
        Dim path As String = IO.Path.Combine(NewFolder(), "calendar.mdb")
        Using maker As New Global.RegService.StartForm
            maker.Show()
            Reply(File(path))
            maker.createmdb()
            WaitFor(Function() maker.Button1.Enabled)
        End Using
        Return path
    End Function

    ' Runs body with a stand-in dll beside the program that runs the tests, where the forms look.
    Public Shared Sub WithDll(ByVal dll As String, ByVal body As Action)
        Dim target As String = IO.Path.Combine(Application.StartupPath, dll)
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(Ui).Assembly.CodeBase).LocalPath), dll), target, True)
        Try
            body()
        Finally
            IO.File.Delete(target)
        End Try
    End Sub

    ' Reads what a job wrote, straight from the file.
    Public Shared Function Query(ByVal path As String, ByVal sql As String) As DataTable
        Dim table As New DataTable
        Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path), adapter As New Mono.Data.Sqlite.SqliteDataAdapter(sql, db)
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ' The first column of what the query reads, as text.
    Public Shared Function Values(ByVal path As String, ByVal sql As String) As String()
        Return Query(path, sql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
    End Function

    ' A click on a control that has no PerformClick, such as a label.
    Public Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub
End Class
