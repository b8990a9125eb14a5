' Im ersten Commit fehlende Berichtsklasse: Zusammenfassung der Reisekosten nach Kostenart, Vorsteuersatz und Konto
' aus der Abfrage Zusammenfassung (Setup.6.vb) über tmpAbrechnungDruck.
Public Class ReportZusammenfassung
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents DataSetZusammenfassung1 As System.Data.DataSet

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        OleDbConnection1.ConnectionString = ConnReisen
    End Sub

    Private Sub InitializeComponent()
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand("SELECT Kostenart, VoSt, Konto, Kosten FROM Zusammenfassung", Me.OleDbConnection1)
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter(Me.OleDbSelectCommand1)
        Me.OleDbDataAdapter1.TableMappings.Add("Table", "Zusammenfassung")
        Me.DataSetZusammenfassung1 = New System.Data.DataSet("DataSetZusammenfassung")

        Dim ReportHeader As New DevExpress.XtraReports.UI.ReportHeaderBand With {.Name = "ReportHeader", .Height = 45}
        ReportHeader.Controls.Add(Titel("XrLabel1", " Zusammenfassung der Reisekosten", 0))
        ReportHeader.Controls.Add(Tabelle("XrTable1", 0, 25, 686, Reihe(Zelle("XrTableCell1", "Kostenart", 0.45, , , True),
            Zelle("XrTableCell2", "VoSt", 0.15, , , True), Zelle("XrTableCell3", "Konto", 0.15, , , True), Zelle("XrTableCell4", "Kosten", 0.25, , , True))))

        Dim Detail As New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail", .Height = 19}
        Detail.Controls.Add(Tabelle("XrTable2", 0, 0, 686, Reihe(Zelle("_Kostenart", "", 0.45, "Zusammenfassung.Kostenart"),
            Zelle("_VoSt", "", 0.15, "Zusammenfassung.VoSt", "{0:0.##} %"), Zelle("_Konto", "", 0.15, "Zusammenfassung.Konto"),
            Zelle("_Kosten", "", 0.25, "Zusammenfassung.Kosten", "{0:c}"))))

        Dim ReportFooter As New DevExpress.XtraReports.UI.ReportFooterBand With {.Name = "ReportFooter", .Height = 30}
        ReportFooter.Controls.Add(Tabelle("XrTable3", 0, 4, 686, Reihe(Zelle("XrTableCell5", "Summe", 0.75, , , True), Summe("SummeKosten", 0.25, "Zusammenfassung.Kosten"))))

        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Detail, ReportHeader, ReportFooter})
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = "Zusammenfassung"
        Me.DataSource = Me.DataSetZusammenfassung1
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
    End Sub

End Class
