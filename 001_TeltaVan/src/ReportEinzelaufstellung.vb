' Berichtsklasse: Einzeldarstellung einer Reise, die Zeilen, die Reisen.ReiseDrucken.vb in
' tmpAbrechnungDruck schreibt, gelesen über die Abfrage Einzelaufstellung (wie ReportEinzelaufstellungAnlagen).
Public Class ReportEinzelaufstellung
    Inherits AbfrageBericht

    Friend WithEvents SummeReisekosten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents FirmenIntern As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' Starts hidden; only _BlendBreak changes its visibility.
    ''' </summary>
    Friend WithEvents Umbruch As DevExpress.XtraReports.UI.XRPageBreak

    Public Sub New(Optional ByVal Container As System.ComponentModel.IContainer = Nothing)
        ' InitializeComponent then builds the bands and binds them through Abfrage.
        MyBase.New()
        InitializeComponent()
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    ' Seitenumbruch nach der Aufstellung, damit der folgende Bericht auf einer neuen Seite beginnt
    Public Sub _BlendBreak(ByVal einblenden As Boolean)
        ' The break sits at y 100 in the 104-high report footer, after both footnotes.
        Umbruch.Visible = einblenden
    End Sub

    Private Sub InitializeComponent()
        Dim ReportHeader As New DevExpress.XtraReports.UI.ReportHeaderBand With {.Name = "ReportHeader", .Height = 45}
        ReportHeader.Controls.Add(Titel("XrLabel1", " 4. Einzeldarstellung der Reisekosten", 0))
        ReportHeader.Controls.Add(Tabelle("XrTable1", 0, 25, 686, Reihe(Zelle("XrTableCell1", "Datum", 0.11, , , True),
            Zelle("XrTableCell2", "Land", 0.15, , , True), Zelle("XrTableCell3", "Bemerkung", 0.17, , , True),
            Zelle("XrTableCell4", "Kostenart", 0.2, , , True), Zelle("XrTableCell5", "Kosten", 0.11, , , True),
            Zelle("XrTableCell6", "Beleg 1)", 0.08, , , True), Zelle("XrTableCell7", "Z 2)", 0.03, , , True),
            Zelle("XrTableCell8", "VoSt", 0.07, , , True), Zelle("XrTableCell9", "Konto", 0.08, , , True))))

        Dim Detail As New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail", .Height = 19}
        Detail.SortFields.Add(New DevExpress.XtraReports.UI.GroupField("ID", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
        Detail.Controls.Add(Tabelle("XrTable2", 0, 0, 686, Reihe(Zelle("_Datum", "", 0.11, "Einzelaufstellung.Datum", "{0:dd.MM.yyyy}"),
            Zelle("_Land", "", 0.15, "Einzelaufstellung.Landname"), Zelle("_Zusatztext", "", 0.17, "Einzelaufstellung.Zusatztext"),
            Zelle("_Kostenart", "", 0.2, "Einzelaufstellung.Kostenart"), Zelle("_Kosten", "", 0.11, "Einzelaufstellung.Kosten", "{0:c}"),
            Zelle("_Beleg", "", 0.08, "Einzelaufstellung.Beleg"), Zelle("_Z", "", 0.03, "Einzelaufstellung.Z"),
            Zelle("_VoSt", "", 0.07, "Einzelaufstellung.VoSt", "{0:0.##} %"), Zelle("_Konto", "", 0.08, "Einzelaufstellung.Konto"))))

        ' Die Summen der Reise schreibt der Aufrufer in SummeReisekosten und FirmenIntern
        Me.SummeReisekosten = Zelle("SummeReisekosten", "", 0.17, , , True)
        Me.FirmenIntern = Zelle("FirmenIntern", "", 0.17)
        Me.Umbruch = New DevExpress.XtraReports.UI.XRPageBreak With {.Name = "Umbruch", .Location = New Point(0, 100), .Visible = False}
        Dim ReportFooter As New DevExpress.XtraReports.UI.ReportFooterBand With {.Name = "ReportFooter", .Height = 104}
        ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {
            Tabelle("XrTable3", 215, 8, 471, Reihe(Zelle("XrTableCell31", "Summe", 0.43, , , True), Me.SummeReisekosten, Zelle("XrTableCell33", "", 0.4)),
                Reihe(Zelle("XrTableCell34", "davon direkt durch die Firma gezahlt:", 0.43), Me.FirmenIntern, Zelle("XrTableCell36", "", 0.4))),
            Lbl("XrLabel2", "1) P = Pauschale", 212, 58, 375), Lbl("XrLabel3", "2) Zahlung durch F=Firma, P=Privat (Arbeitnehmer)", 212, 75, 375),
            Me.Umbruch})

        Abfrage("SELECT Beleg, Datum, ID, Konto, Kosten, Kostenart, Kürzung, LandID, Landname, VoSt, Z, Zusatztext FROM Einzelaufstellung", "Einzelaufstellung", New DataSetEinzelaufstellung, Detail, ReportHeader, ReportFooter)
    End Sub

End Class
