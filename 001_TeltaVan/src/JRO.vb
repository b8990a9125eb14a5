' Module JRO: stands in for compacting an Access database with JRO.JetEngine; here the SQLite file behind the OleDb stand-in is rebuilt with VACUUM INTO.
Imports System.IO
Imports System.Data.OleDb

Public Module JRO

    ' Komprimiert quelle über die Zwischendatei tmpZiel und ersetzt quelle dann durch sie
    Public Function CompactDatabase(ByVal quelle As String, ByVal tmpZiel As String) As Boolean
        Try
            If File.Exists(tmpZiel) Then File.Delete(tmpZiel)
            Dim ziel As String = tmpZiel
            If Path.DirectorySeparatorChar <> "\"c Then ziel = ziel.Replace("\"c, Path.DirectorySeparatorChar)
            Using conn As New OleDbConnection("Provider=" & DBProvider & ";Data Source=" & quelle & ";Jet OLEDB:Database Password=" & UserLog.General)
                Dim cmd As New OleDbCommand("VACUUM INTO ?", conn)
                cmd.Parameters.AddWithValue("@ziel", ziel)
                conn.Open()
                cmd.ExecuteNonQuery()
                conn.Close()
            End Using
            If Not File.Exists(tmpZiel) Then Return False
            File.Copy(tmpZiel, quelle, True)
            File.Delete(tmpZiel)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
