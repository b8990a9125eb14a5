' Stands in for ADOX (Microsoft ADO Ext. for DDL and Security), as far as the program uses it: Catalog.Create makes an empty database file.
Namespace Global.ADOX
    Public Class Catalog
        Public Sub Create(connectString As String)
            Dim src = System.Data.OleDb.JetSql.DataSourceOf(connectString)
            Dim path = System.Data.OleDb.JetSql.FilePath(src)
            If src = "" Then Throw New ArgumentException("Die Verbindungszeichenfolge nennt keine Datei (Data Source).")
            If System.IO.File.Exists(path) Then Throw New System.IO.IOException("Die Datenbank '" & src & "' ist bereits vorhanden.")
            Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path & ";Version=3;Pooling=False")
                c.Open()
                Using cmd = c.CreateCommand()
                    cmd.CommandText = "VACUUM"
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
