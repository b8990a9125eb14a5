' Berichtsklasse: Zusammenfassung der Reisekosten nach Kostenart, Vorsteuersatz und Konto
' aus der Abfrage Zusammenfassung (Setup.Update_6_0_29.vb) über tmpAbrechnungDruck.
Public Class ReportZusammenfassung
    Inherits AbfrageBericht

    ''' <summary>
    ''' Unlike the other reports, this constructor takes no container to register with.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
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

        Abfrage("SELECT Kostenart, VoSt, Konto, Kosten FROM Zusammenfassung", "Zusammenfassung", New System.Data.DataSet("DataSetZusammenfassung"), Detail, ReportHeader, ReportFooter)
    End Sub

End Class
