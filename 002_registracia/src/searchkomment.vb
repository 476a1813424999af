' Searches one year's records in the fio table of an Access database for a piece of text and lists
' every matching field. btnFind_Click builds the Jet connection string from forma's file name and
' password and opens the shared connection myConn. It then hands the year and the search text to
' bw_DoWork, which queries the year one month at a time off the UI thread. Each hit passes through
' bw_ProgressChanged into lvwComments, and bw_RunWorkerCompleted closes myConn, re-enables btnFind
' and selects the first row.
Imports System.Data.OleDb

Public Class searchkomment
    Dim der As OleDbDataReader
    Public myConn As OleDbConnection
    Dim connString As String
    Dim mesyaz As Integer
    Dim Comm2 As OleDbCommand

    Public Sub MakeListViewDoubleBuffered(ByVal lvw As ListView)

        'Double buffering can make any control that is updating its display
        'look much smoother because it dumps the 'finished' image to the screen.
        'This is demonstrated best when resizing a data-bound listview control
        'that is displaying several columns and many rows of data.

        'The double buffering is enabled by default for the DataGridView control,
        'however, the Listview is not so enabled.  We can use Reflection to gain
        'access the protected 'DoubleBuffered' property of the control.

        Dim lvwType As Type = lvw.[GetType]()
        Dim pi As System.Reflection.PropertyInfo = lvwType.GetProperty( _
        "DoubleBuffered", System.Reflection.BindingFlags.Instance Or _
        System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(lvw, True, Nothing)

    End Sub 'MakeListViewDoubleBuffered

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim ee As Exception
        ' A search needs grid data on forma and a file that forma.chkflexst accepts; otherwise the
        ' click does nothing.
        If forma.DataGridView1.DataSource Is Nothing Then Exit Sub
        If forma.chkflexst(forma.flname) = False Then Exit Sub

        connString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + forma.flname + _
        ";Mode=Share Deny None;Jet OLEDB:Database Locking Mode=0;Jet OLEDB:Database Password=" + forma.par + ";"
        ' Stays disabled until bw_RunWorkerCompleted, so the Enter shortcut in TextBox1_KeyUp
        ' cannot start a second run while one is busy.
        btnFind.Enabled = False

        lvwComments.Items.Clear()
        Me.Cursor = Cursors.AppStarting
        myConn = New OleDbConnection
        Try
            myConn.ConnectionString = connString
            If myConn.State <> ConnectionState.Open Then myConn.Open()
        Catch ee
            If myConn.State <> ConnectionState.Closed Then myConn.Close()
            Me.Cursor = Cursors.Default
            btnFind.Enabled = True
            MsgBox("Ошибка подключения! Возможно изменен пароль")
            Exit Sub
        End Try
        ' The argument order, year then trimmed text, must match e.Argument(0) and e.Argument(1)
        ' in bw_DoWork; myConn stays open for the worker to use.
        bw.RunWorkerAsync(New Object() {forma.god.Value, TextBox1.Text.Trim})

        ' Reset right away, since the search goes on asynchronously after this handler returns.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lvwComments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwComments.SelectedIndexChanged
        lvwComments.FullRowSelect = True
        lvwComments.HideSelection = False

        If lvwComments.SelectedItems.Count <> 0 Then
            For Each lvi As ListViewItem In lvwComments.SelectedItems
                lvi.Focused = True
            Next
        End If
    End Sub

    Private Sub searchkomment_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBox1.Focus()
        TextBox1.SelectionStart = 0
    End Sub

    Private Sub searchkomment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the search runs. After cancellation the loops stop querying and
        ' checking rows, and the user has to close the form again once the search completes.
        If bw.IsBusy Then
            bw.CancelAsync()
            e.Cancel = True
        End If
    End Sub

    Private Sub searchkomment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MakeListViewDoubleBuffered(lvwComments)
        TextBox1.Text = ""
        Me.Text = "Поиск в комментариях за " + forma.god.Value.ToString + " год"

        lvwComments.Items.Clear()
    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If e.KeyCode = Keys.Enter AndAlso btnFind.Enabled Then btnFind_Click(sender, e)
    End Sub

    Private Sub bw_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw.DoWork
        ' The year and the search text come from the UI thread: forma named on this thread would be a
        ' new default instance, and TextBox1 belongs to the UI thread.
        Dim god As Decimal = e.Argument(0)
        Dim iskomoe As String = e.Argument(1)
        mesyaz = 1
        Do
            If bw.CancellationPending = False Then
                Comm2 = New OleDbCommand
                Comm2.Connection = myConn
                ' December's upper bound rolls into the next year: for god 2015 the range is
                ' #12/1/2015# up to #1/1/2016#, while month 3 gives #3/1/2015# up to #4/1/2015#,
                ' in Jet's month/day/year literal form.
                If mesyaz = 12 Then
                    Comm2.CommandText = "Select * from fio where дата>=#12/1/" + god.ToString + "# and дата<#1/1/" + (god + 1).ToString + "#"
                Else
                    Comm2.CommandText = "Select * from fio where дата>=#" + mesyaz.ToString + "/1/" + god.ToString + "# and дата<#" + (mesyaz + 1).ToString + "/1/" + god.ToString + "#"
                End If

                der = Comm2.ExecuteReader
                Dim h As Integer
                Dim i As Integer
                h = der.FieldCount

                Do While der.Read = True
                    If bw.CancellationPending = False Then
                        ' Column 0 is not searched; its text, cut to 10 characters, labels each
                        ' hit. Field values are trimmed before InStr, and an empty search text
                        ' matches every field because InStr returns 1 for it.
                        For i = 1 To h - 1
                            If InStr(der.Item(i).ToString.Trim, iskomoe) > 0 Then
                                bw.ReportProgress(1, New String() {Mid(der.Item(0).ToString, 1, 10), der.GetName(i), der.Item(i).ToString})
                            End If
                        Next
                    End If
                Loop
                ' Closed before the next month's query reuses myConn.
                der.Close()
                der = Nothing
            End If
            mesyaz = mesyaz + 1
        Loop Until mesyaz > 12
    End Sub

    Private Sub bw_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bw.ProgressChanged
        ' UserState holds the three strings from ReportProgress: first-column text, column name
        ' and field value; the progress number 1 is not read.
        Dim vals() As String = CType(e.UserState, String())
        Dim lvi As New ListViewItem
        lvi.Text = vals(0)
        lvi.SubItems.Add(vals(1))
        lvi.SubItems.Add(vals(2))
        lvwComments.Items.Add(lvi)
    End Sub
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw.RunWorkerCompleted
        btnFind.Enabled = True
        ' The connection opened in btnFind_Click is closed here, after all twelve monthly queries
        ' or a failure; an exception thrown in bw_DoWork arrives as e.Error.
        If myConn.State <> ConnectionState.Closed Then myConn.Close()
        If e.Error IsNot Nothing Then MsgBox("Ошибка при поиске в комментариях", MsgBoxStyle.Exclamation, "Поиск не завершен")
        If lvwComments.SelectedItems.Count = 0 And lvwComments.Items.Count > 0 Then lvwComments.Items(0).Selected = True
    End Sub


End Class
