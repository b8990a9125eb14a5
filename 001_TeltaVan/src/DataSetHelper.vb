' Klasse DataSetHelper: Tabelle der verschiedenen Werte einer Spalte (für Auswahllisten)
Public Class DataSetHelper

    ' Neue Tabelle mit der Spalte feld, jeder Wert (ohne Null) einmal, aufsteigend sortiert
    Public Function SelectDistinct(ByVal tabellenName As String, ByVal quelle As DataTable, ByVal feld As String) As DataTable
        Dim dt As New DataTable(tabellenName)
        dt.Columns.Add(feld, quelle.Columns(feld).DataType)
        Dim letzter As Object = Nothing
        For Each dr As DataRow In quelle.Select("[" & feld & "] IS NOT NULL", "[" & feld & "]")
            If letzter Is Nothing OrElse Not letzter.Equals(dr(feld)) Then
                letzter = dr(feld)
                dt.Rows.Add(letzter)
            End If
        Next
        Return dt
    End Function

End Class
