' Berichtsklasse: Lohnsteuerbericht einer Reise, die Zeilen, die Reisen.ReiseDrucken.vb in
' tmpLohnsteuerDruck schreibt, gelesen über die Abfrage Lohnsteuerbericht in DataSetLohnsteuerbericht.
Public Class ReportLohnsteuerbericht
    Inherits AbfrageBericht

    ''' <summary>
    ''' Kept as a field so the print code can show this footer page break, which InitializeComponent
    ''' creates hidden.
    ''' </summary>
    Friend WithEvents Umbruch As DevExpress.XtraReports.UI.XRPageBreak

    Public Sub New(Optional ByVal Container As System.ComponentModel.IContainer = Nothing)
        MyBase.New()
        InitializeComponent()
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    Private Sub InitializeComponent()
        ' Die Reiseangaben füllt Reisen.ReiseDrucken.vb über FindControl
        Dim ReportHeader As New DevExpress.XtraReports.UI.ReportHeaderBand With {.Name = "ReportHeader", .Height = 180}
        ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Titel("XrLabel1", " Lohnsteuerbericht", 0),
            Reiseangaben(25, "Belegnummer", "Beleg:"),
            Tabelle("XrTable1", 0, 145, 686, Reihe(Zelle("XrTableCell1", "Datum", 0.1, , , True), Zelle("XrTableCell2", "Land", 0.14, , , True),
                Zelle("XrTableCell3", "Kostenart", 0.2, , , True), Zelle("XrTableCell4", "Betrag", 0.11, , , True),
                Zelle("XrTableCell5", "steuerfrei", 0.11, , , True), Zelle("XrTableCell6", "Arbeitslohn", 0.12, , , True),
                Zelle("XrTableCell7", "pauschal vers.", 0.11, , , True), Zelle("XrTableCell8", "Sachbezug", 0.11, , , True)))})

        Dim Detail As New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail", .Height = 19}
        Detail.SortFields.Add(New DevExpress.XtraReports.UI.GroupField("Datum"))
        Detail.SortFields.Add(New DevExpress.XtraReports.UI.GroupField("ID"))
        Detail.Controls.Add(Tabelle("XrTable2", 0, 0, 686, Reihe(Zelle("_Datum", "", 0.1, "Lohnsteuerbericht.Datum", "{0:dd.MM.yyyy}"),
            Zelle("_Land", "", 0.14, "Lohnsteuerbericht.Landname"), Zelle("_Kostenart", "", 0.2, "Lohnsteuerbericht.Kostenart"),
            Zelle("_Betrag", "", 0.11, "Lohnsteuerbericht.Betrag", "{0:c}"), Zelle("_Steuerfrei", "", 0.11, "Lohnsteuerbericht.Steuerfrei", "{0:c}"),
            Zelle("_Arbeitslohn", "", 0.12, "Lohnsteuerbericht.Arbeitslohn", "{0:c}"), Zelle("_Pauschal", "", 0.11, "Lohnsteuerbericht.Pauschal", "{0:c}"),
            Zelle("_Sachbezug", "", 0.11, "Lohnsteuerbericht.Sachbezug", "{0:c}"))))

        ' Die Sachbezugszeilen blendet erst Reisen.ReiseDrucken.vb ein, wenn es Sachbezüge gibt; Umbruch, wenn ein Bericht folgt
        Me.Umbruch = New DevExpress.XtraReports.UI.XRPageBreak With {.Name = "Umbruch", .Location = New Point(0, 70), .Visible = False}
        Dim ReportFooter As New DevExpress.XtraReports.UI.ReportFooterBand With {.Name = "ReportFooter", .Height = 80}
        ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {
            Tabelle("XrTable3", 0, 4, 686, Reihe(Zelle("XrTableCell9", "Summe", 0.44, , , True), Summe("SummeBetrag", 0.11, "Lohnsteuerbericht.Betrag"),
                Summe("SummeSteuerfrei", 0.11, "Lohnsteuerbericht.Steuerfrei"), Summe("SummeArbeitslohn", 0.12, "Lohnsteuerbericht.Arbeitslohn"),
                Summe("SummePauschal", 0.11, "Lohnsteuerbericht.Pauschal"), Summe("SummeSachbezug", 0.11, "Lohnsteuerbericht.Sachbezug"))),
            Lbl("_s1", "davon verrechnete Sachbezüge:", 300, 30, 240), Lbl("_s3Summe", "", 600, 30, 86),
            Lbl("_s2", "steuerpflichtige Sachbezüge:", 300, 48, 240), Lbl("_s4steuerpfl", "", 600, 48, 86, True),
            Me.Umbruch})
        For Each name As String In New String() {"_s1", "_s2", "_s3Summe", "_s4steuerpfl"}
            ReportFooter.FindControl(name, False).Visible = False
        Next

        Abfrage("SELECT Arbeitslohn, Betrag, Datum, ID, Kostenart, LandID, Landname, Pauschal, Sachbezug, Steuerfrei, verrechnet FROM Lohnsteuerbericht", "Lohnsteuerbericht", New DataSetLohnsteuerbericht, Detail, ReportHeader, ReportFooter)
    End Sub

End Class
