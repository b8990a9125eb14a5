' Bausteine der Berichtsklassen (ReportAntrag, ReportEinzelaufstellung,
' ReportLohnsteuerbericht, ReportTätigkeitsbericht, ReportZusammenfassung), im Layout von ReportAbrechnung.
Friend Module ReportBausteine

    Private ReadOnly Normal As New Font("Arial", 8.25!)
    Private ReadOnly Fett As New Font("Arial", 8.25!, FontStyle.Bold)

    Friend Function Lbl(name As String, text As String, x As Integer, y As Integer, w As Integer, Optional bold As Boolean = False, Optional h As Integer = 17) As DevExpress.XtraReports.UI.XRLabel
        Return New DevExpress.XtraReports.UI.XRLabel With {.Name = name, .Text = text, .Location = New Point(x, y), .Size = New Size(w, h), .Font = If(bold, Fett, Normal), .Multiline = h > 17}
    End Function

    ' Abschnittstitel, weiß auf schwarz über die Seitenbreite
    Friend Function Titel(name As String, text As String, y As Integer) As DevExpress.XtraReports.UI.XRLabel
        Dim t As DevExpress.XtraReports.UI.XRLabel = Lbl(name, text, 0, y, 686, True, 20)
        t.BackColor = Color.Black
        t.ForeColor = Color.White
        Return t
    End Function

    ' Tabellenzelle; mit Datenfeld zeigt sie diese Spalte der aktuellen Zeile im angegebenen Format
    Friend Function Zelle(name As String, text As String, weight As Double, Optional member As String = Nothing, Optional format As String = "", Optional bold As Boolean = False) As DevExpress.XtraReports.UI.XRTableCell
        Dim c As New DevExpress.XtraReports.UI.XRTableCell With {.Name = name, .Text = text, .Weight = weight, .Font = If(bold, Fett, Normal)}
        If member IsNot Nothing Then c.DataBindings.Add("Text", Nothing, member, format)
        Return c
    End Function

    ' Zelle mit der Summe ihrer Spalte über den ganzen Bericht
    Friend Function Summe(name As String, weight As Double, member As String) As DevExpress.XtraReports.UI.XRTableCell
        Dim c As DevExpress.XtraReports.UI.XRTableCell = Zelle(name, "", weight, member, "{0:c}", True)
        c.Summary = New DevExpress.XtraReports.UI.XRSummary With {.Running = DevExpress.XtraReports.UI.SummaryRunning.Report, .FormatString = "{0:c}", .IgnoreNullValues = True}
        Return c
    End Function

    Friend Function Reihe(ParamArray cells As DevExpress.XtraReports.UI.XRTableCell()) As DevExpress.XtraReports.UI.XRTableRow
        Dim r As New DevExpress.XtraReports.UI.XRTableRow
        r.Cells.AddRange(cells)
        Return r
    End Function

    ' Tabelle mit Zeilen von 18 Einheiten Höhe
    Friend Function Tabelle(name As String, x As Integer, y As Integer, w As Integer, ParamArray rows As DevExpress.XtraReports.UI.XRTableRow()) As DevExpress.XtraReports.UI.XRTable
        Dim t As New DevExpress.XtraReports.UI.XRTable With {.Name = name, .Location = New Point(x, y), .Size = New Size(w, 18 * rows.Length)}
        t.Rows.AddRange(rows)
        Return t
    End Function

    ' Reiseangaben wie in ReportAbrechnung: Beschriftungen und die Felder, die die Aufrufer über FindControl füllen.
    ' Drittes Feld: Belegnummer (Berichte einer Reise) oder Antragsteller (Reiseantrag)
    Friend Function Reiseangaben(y As Integer, drittesFeld As String, drittesLabel As String) As DevExpress.XtraReports.UI.XRPanel
        Dim p As New DevExpress.XtraReports.UI.XRPanel With {.Name = "Reiseangaben", .Location = New Point(0, y), .Size = New Size(686, 110)}
        p.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {
            Lbl("lbReisender", "Name:", 0, 0, 110), Lbl("Reisender", "", 110, 0, 230, True),
            Lbl("lbArt", "Art:", 350, 0, 110), Lbl("Art", "", 460, 0, 226),
            Lbl("lb" & drittesFeld, drittesLabel, 0, 18, 110), Lbl(drittesFeld, "", 110, 18, 230),
            Lbl("lbReisebeginn", "Beginn der Reise:", 0, 36, 110), Lbl("Reisebeginn", "", 110, 36, 230),
            Lbl("lbReiseende", "Ende der Reise:", 350, 36, 110), Lbl("Reiseende", "", 460, 36, 226),
            Lbl("lbAbfahrtsort", "Abfahrtsort:", 0, 54, 110), Lbl("Abfahrtsort", "", 110, 54, 230),
            Lbl("lbZielort", "Zielort:", 350, 54, 110), Lbl("Zielort", "", 460, 54, 226),
            Lbl("lbReiseanlass", "Reiseanlass:", 0, 72, 110), Lbl("Reiseanlass", "", 110, 72, 576, False, 34)})
        Return p
    End Function

End Module

' Basis der Berichte, die eine Abfrage lesen (ReportEinzelaufstellung, ReportLohnsteuerbericht, ReportTätigkeitsbericht,
' ReportZusammenfassung): Verbindung, Abfrage und Adapter wie im Designer-Code der übrigen Berichte.
Public Class AbfrageBericht
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter

    ' Die Bänder zeigen die Zeilen, die sql in die Tabelle von daten liest
    Protected Sub Abfrage(sql As String, tabelle As String, daten As System.Data.DataSet, ParamArray bands As DevExpress.XtraReports.UI.Band())
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection(ConnReisen)
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand(sql, Me.OleDbConnection1)
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter(Me.OleDbSelectCommand1)
        Me.OleDbDataAdapter1.TableMappings.Add("Table", tabelle)
        Me.Bands.AddRange(bands)
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = tabelle
        Me.DataSource = daten
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
    End Sub

End Class
