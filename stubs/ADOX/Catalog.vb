' Stand-in for ADOX (Interop.ADOX.dll), the Windows COM library that creates Jet database files.
' Catalog.Create makes an empty database file at the connection string's Data Source; under the
' Jet stand-in of stubs/OleDb a database file is a SQLite database.
Namespace ADOX
    Public Class Catalog
        Public Sub Create(ByVal connectString As String)
            Dim csb As New System.Data.Common.DbConnectionStringBuilder()
            csb.ConnectionString = connectString
            Dim path As String = csb("Data Source").ToString
            If System.IO.File.Exists(path) Then Throw New System.IO.IOException("Database already exists: " & path)
            Mono.Data.Sqlite.SqliteConnection.CreateFile(path)
        End Sub
    End Class
End Namespace
