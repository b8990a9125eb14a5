' Berichtsklasse: Reiseantrag (Drucklayout), ohne Datenquelle; ReiseAntrag.DruckenGenehmigen.vb füllt
' die Felder über FindControl, ReportGesamtausdruckAntrag druckt ihn als Unterbericht.
Public Class ReportAntrag
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Section 4 signature block, last in the report header; ReportAntragMail hides it for the
    ''' mailed form.
    ''' </summary>
    Friend WithEvents Unterschriften As DevExpress.XtraReports.UI.XRPanel

    Public Sub New(Optional ByVal Container As System.ComponentModel.IContainer = Nothing)
        MyBase.New()
        InitializeComponent()
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    Private Sub InitializeComponent()
        Me.Unterschriften = New DevExpress.XtraReports.UI.XRPanel With {.Name = "Unterschriften", .Location = New Point(0, 340), .Size = New Size(686, 80)}
        Me.Unterschriften.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Titel("XrLabel5", " 4. Genehmigung", 0),
            New DevExpress.XtraReports.UI.XRLine With {.Name = "XrLine1", .Location = New Point(0, 55), .Size = New Size(300, 4)},
            New DevExpress.XtraReports.UI.XRLine With {.Name = "XrLine2", .Location = New Point(386, 55), .Size = New Size(300, 4)},
            Lbl("XrLabel6", "Datum/Unterschrift des Antragstellers", 0, 60, 300), Lbl("XrLabel7", "Datum/Unterschrift des Vorgesetzten", 386, 60, 300)})

        Dim ReportHeader As New DevExpress.XtraReports.UI.ReportHeaderBand With {.Name = "ReportHeader", .Height = 425}
        ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Titel("XrLabel1", " 1. Angaben zur Reise", 0),
            Reiseangaben(25, "Antragsteller", "Antragsteller:"),
            Titel("XrLabel2", " 2. Voraussichtliche Reisekosten (in EUR)", 140),
            Tabelle("XrTable1", 0, 165, 400, Reihe(Zelle("XrTableCell1", "Kilometergeld", 0.7), Zelle("kmBrutto", "", 0.3)),
                Reihe(Zelle("XrTableCell2", "Pauschale für Verpflegung", 0.7), Zelle("VerpflegungBrutto", "", 0.3)),
                Reihe(Zelle("XrTableCell3", "Pauschale für Übernachtung", 0.7), Zelle("ÜbernachtungBrutto", "", 0.3)),
                Reihe(Zelle("XrTableCell4", "Einzelbelege", 0.7), Zelle("BelegeBrutto", "", 0.3)),
                Reihe(Zelle("XrTableCell5", "REISEKOSTEN GESAMT", 0.7, , , True), Zelle("ReisekostenBrutto", "", 0.3, , , True))),
            Titel("XrLabel3", " 3. Hinweise", 265), Lbl("Bezeichnung", "", 0, 290, 686, False, 40),
            Me.Unterschriften})

        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail", .Height = 0}, ReportHeader})
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
    End Sub

End Class
