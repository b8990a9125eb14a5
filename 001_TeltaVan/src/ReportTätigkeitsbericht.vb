' Berichtsklasse: Tätigkeitsbericht einer Reise aus der Abfrage tätigkeitsbericht
' (Reisen.ReiseDrucken.vb setzt OleDbSelectCommand1 auf die Zeilen der Reise, sortiert nach Datum, von, bis).
Public Class ReportTätigkeitsbericht
    Inherits AbfrageBericht

    Public Sub New(Optional ByVal Container As System.ComponentModel.IContainer = Nothing)
        MyBase.New()
        InitializeComponent()
        ' A given container takes the report in, so disposing the container disposes the report
        ' too.
        If Container IsNot Nothing Then Container.Add(Me)
    End Sub

    Private Sub InitializeComponent()
        ' Die Reiseangaben füllt Reisen.ReiseDrucken.vb über FindControl
        Dim ReportHeader As New DevExpress.XtraReports.UI.ReportHeaderBand With {.Name = "ReportHeader", .Height = 180}
        ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Titel("XrLabel1", " Tätigkeitsbericht", 0),
            Reiseangaben(25, "Belegnummer", "Beleg:"),
            Tabelle("XrTable1", 0, 145, 686, Reihe(Zelle("XrTableCell1", "Datum", 0.14, , , True), Zelle("XrTableCell2", "von", 0.09, , , True),
                Zelle("XrTableCell3", "bis", 0.09, , , True), Zelle("XrTableCell4", "Tätigkeit", 0.68, , , True)))})

        Dim Detail As New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail", .Height = 19}
        Detail.Controls.Add(Tabelle("XrTable2", 0, 0, 686, Reihe(Zelle("_Datum", "", 0.14, "Tätigkeitsbericht.Datum", "{0:dd.MM.yyyy}"),
            Zelle("_von", "", 0.09, "Tätigkeitsbericht.von", "{0:HH:mm}"), Zelle("_bis", "", 0.09, "Tätigkeitsbericht.bis", "{0:HH:mm}"),
            Zelle("_Tätigkeit", "", 0.68, "Tätigkeitsbericht.Tätigkeit"))))

        Abfrage("SELECT * FROM tätigkeitsbericht ORDER BY Datum, von, bis", "Tätigkeitsbericht", New System.Data.DataSet("DataSetTätigkeitsbericht"), Detail, ReportHeader)
    End Sub

End Class
