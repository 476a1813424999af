' Stand-in for the Jet OLE DB engine (System.Data.OleDb with Provider=Microsoft.Jet.OLEDB.4.0).
' Jet is Windows-only and Mono's System.Data.OleDb is not implemented, so these classes, compiled
' into each program, take the place of System.Data's OleDb classes there and hand the work on to
' SQLite through Mono.Data.Sqlite: under this stand-in a database file (*.mdb) is a SQLite
' database. The Jet SQL that the programs send is turned into SQLite's on the way: #m/d/yyyy# date
' literals, dates written as text in the current culture, Counter, WITH COMPRESSION and ALTER
' DATABASE PASSWORD. Dates are stored as "yyyy-MM-dd HH:mm:ss", so they compare as they should.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits Global.System.Runtime.InteropServices.ExternalException

        Public Sub New(ByVal message As String, ByVal errorCode As Integer)
            MyBase.New(message, errorCode)
        End Sub
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Enum OleDbType
        [Date] = 7
    End Enum

    Public Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        ' Jet's error codes: a password that is missing or wrong, and a file it cannot open.
        Friend Const WrongPassword As Integer = -2147217843
        Friend Const UnrecognizedFile As Integer = -2147467259
        Private Const PasswordKey As String = "Jet OLEDB:Database Password"

        Public ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public ReadOnly Property State() As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        ''' <summary>
        ''' Open on a connection that is already open opens the file again and replaces Sqlite,
        ''' where OleDbConnection throws InvalidOperationException.
        ''' </summary>
        Public Sub Open()
            Dim csb As New OleDbConnectionStringBuilder(ConnectionString)
            Dim path As String = csb("Data Source").ToString
            Dim given As String = ""
            If csb.ContainsKey(PasswordKey) Then given = csb(PasswordKey).ToString
            If Not Global.System.IO.File.Exists(path) Then Throw New OleDbException("Could not find file '" & path & "'.", UnrecognizedFile)
            Dim db As New SqliteConnection("Data Source=" & path)
            Dim stored As String
            Try
                db.Open()
                stored = StoredPassword(db)
            Catch ex As SqliteException
                db.Dispose()
                Throw New OleDbException("Unrecognized database format '" & path & "'.", UnrecognizedFile)
            End Try
            If stored <> "" And stored <> given Then
                db.Dispose()
                Throw New OleDbException("Not a valid password.", WrongPassword)
            End If
            Sqlite = db
        End Sub

        ' The password is kept in a table of its own, which Jet would list as a system table.
        Friend Shared Function StoredPassword(ByVal db As SqliteConnection) As String
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE name='MSysPassword'", db)
                If cmd.ExecuteScalar() Is Nothing Then Return ""
                cmd.CommandText = "SELECT pwd FROM MSysPassword"
                Return Convert.ToString(cmd.ExecuteScalar())
            End Using
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' Every user table, as TABLE_NAME with TABLE_TYPE "TABLE"; SQLite's own tables and the
        ' password table are left out, as Jet lists its MSys tables as SYSTEM TABLE.
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            ' schema and restrictions are ignored, and only two columns are made, where OleDb's
            ' Tables schema also has TABLE_CATALOG, TABLE_SCHEMA, DESCRIPTION, dates and more,
            ' filtered by restrictions.
            Dim tables As New DataTable
            tables.Columns.Add("TABLE_NAME")
            tables.Columns.Add("TABLE_TYPE")
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'MSys%'", Sqlite)
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        tables.Rows.Add(reader.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return tables
        End Function
    End Class

    Public Class OleDbParameter
        Public Value As Object
    End Class

    ' Parameters bind to the ? marks by position, as with Jet; their names are not used.
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function

        ''' <summary>
        ''' oleDbType is ignored, where OleDb would bind the value with that type.
        ''' </summary>
        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Private Const StoredDate As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly JetDate As New Regex("#(\d{1,2})/(\d{1,2})/(\d{4})#")
        Private Shared ReadOnly TextDate As New Regex("'(\d{1,4}[./-]\d{1,2}[./-]\d{1,4}(?: \d{1,2}:\d{2}(?::\d{2})?(?: [AP]M)?)?)'")
        Private Shared ReadOnly PasswordStatement As New Regex("^\s*ALTER\s+DATABASE\s+PASSWORD\s+(null|\[([^\]]*)\])\s+(null|\[([^\]]*)\])\s*$", RegexOptions.IgnoreCase)

        Public Connection As OleDbConnection
        Public CommandText As String
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Dim m As Match = PasswordStatement.Match(CommandText)
            If m.Success Then
                ChangePassword(m.Groups(2).Value, m.Groups(4).Value)
                Return 0
            End If
            Using cmd As SqliteCommand = ToSqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite())
        End Function

        ''' <summary>
        ''' Empty: each execution makes its own SqliteCommand, and the reader's Close disposes the
        ''' one behind ExecuteReader.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' ALTER DATABASE PASSWORD new old: old must be the file's password, null standing for none.
        Private Sub ChangePassword(ByVal newPassword As String, ByVal oldPassword As String)
            ' The connection need not be opened exclusively, which Jet requires for this
            ' statement.
            If OleDbConnection.StoredPassword(Connection.Sqlite) <> oldPassword Then Throw New OleDbException("Not a valid password.", OleDbConnection.WrongPassword)
            Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS MSysPassword (pwd text); DELETE FROM MSysPassword; INSERT INTO MSysPassword VALUES (?)", Connection.Sqlite)
                cmd.Parameters.Add(New SqliteParameter With {.Value = newPassword})
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function ToSqlite() As SqliteCommand
            Dim cmd As New SqliteCommand(Translate(CommandText), If(Connection Is Nothing, Nothing, Connection.Sqlite))
            For Each p As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return cmd
        End Function

        Friend Shared Function Translate(ByVal sql As String) As String
            sql = JetDate.Replace(sql, Function(m) "'" & New Date(CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)).ToString(StoredDate, CultureInfo.InvariantCulture) & "'")
            ' Any quoted literal shaped like a date is rewritten, even one bound for a text
            ' column, where Jet keeps the text as written; a literal the current culture cannot
            ' parse stays unchanged.
            sql = TextDate.Replace(sql, Function(m)
                                            Dim d As Date
                                            If Not Date.TryParse(m.Groups(1).Value, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return m.Value
                                            Return "'" & d.ToString(StoredDate, CultureInfo.InvariantCulture) & "'"
                                        End Function)
            sql = Regex.Replace(sql, "\s+WITH\s+COMPRESSION\b", "", RegexOptions.IgnoreCase)
            ' Only a Counter followed by PRIMARY KEY becomes INTEGER; elsewhere it stays a type
            ' name that SQLite does not number.
            Return Regex.Replace(sql, "\bCounter(?=\s+PRIMARY\s+KEY)", "INTEGER", RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly cmd As SqliteCommand
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal command As SqliteCommand)
            cmd = command
            reader = command.ExecuteReader()
        End Sub

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return reader.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return reader.GetValue(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetName(ByVal ordinal As Integer) As String
            Return reader.GetName(ordinal)
        End Function

        Public Sub Close()
            reader.Close()
            cmd.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Public SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText, .Connection = selectConnection}
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Run(Function(adapter) adapter.Fill(dataTable))
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Run(Function(adapter) adapter.Fill(dataSet, srcTable))
        End Function

        ' Like Jet's adapter, Fill opens a closed connection itself and closes it again.
        Private Function Run(ByVal fill As Func(Of SqliteDataAdapter, Integer)) As Integer
            Dim wasClosed As Boolean = SelectCommand.Connection.State = ConnectionState.Closed
            If wasClosed Then SelectCommand.Connection.Open()
            Try
                Using cmd As SqliteCommand = SelectCommand.ToSqlite(), adapter As New SqliteDataAdapter(cmd)
                    Return fill(adapter)
                End Using
            Finally
                If wasClosed Then SelectCommand.Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
