' Accounting export: writes the accounted, closed trips (view automatischeKontierung) as a booking file for the financial accounting and marks them in Reisen.FibuExport.
Public Class FibuExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Empty means every traveller. Any other value adds a condition on Reisender to the query in
    ''' btn_export_Click.
    ''' </summary>
    Private ReadOnly _mitarbeiter As String
    ''' <summary>
    ''' At 0, the export is filtered by the booking month range. Above 0, only this trip is
    ''' exported, the month editors are disabled and re-export is preselected.
    ''' </summary>
    Private ReadOnly _reiseID As Integer
    Friend WithEvents MonatVon As New DevExpress.XtraEditors.DateEdit
    Friend WithEvents MonatBis As New DevExpress.XtraEditors.DateEdit
    Friend WithEvents Datei As New DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkErneut As New DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btn_datei As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_export As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_close As New DevExpress.XtraEditors.SimpleButton

    Public Sub New()
        Me.New("", 0)
    End Sub

    Public Sub New(ByVal mitarbeiter As String, Optional ByVal reiseID As Integer = 0)
        _mitarbeiter = mitarbeiter
        _reiseID = reiseID
        Text = "Fibu-Export"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(430, 200)
        Dim info As New DevExpress.XtraEditors.LabelControl
        info.SetBounds(10, 10, 410, 16)
        info.Text = If(reiseID > 0, "Reise " & reiseID, If(mitarbeiter = "", "Alle Mitarbeiter", "Mitarbeiter: " & mitarbeiter))
        Dim l1 As New DevExpress.XtraEditors.LabelControl With {.Text = "Buchungsmonat von / bis:"}
        l1.SetBounds(10, 40, 140, 16)
        MonatVon.SetBounds(160, 36, 120, 20) : MonatBis.SetBounds(290, 36, 130, 20)
        ' The first of the current month. With today on 15 March 2024, both editors start at 1
        ' February 2024, the previous month.
        Dim m As New Date(Today.Year, Today.Month, 1)
        MonatVon.EditValue = m.AddMonths(-1) : MonatBis.EditValue = m.AddMonths(-1)
        ' The query ignores the month range for a single trip, so the editors are locked.
        MonatVon.Enabled = reiseID = 0 : MonatBis.Enabled = reiseID = 0
        Dim l2 As New DevExpress.XtraEditors.LabelControl With {.Text = "Exportdatei:"}
        l2.SetBounds(10, 72, 140, 16)
        Datei.SetBounds(160, 68, 225, 20)
        Datei.EditValue = IO.Path.Combine(Daten.PhysDBPath, "FibuExport.csv")
        btn_datei.SetBounds(390, 67, 30, 22) : btn_datei.Text = "..."
        chkErneut.SetBounds(160, 98, 260, 20) : chkErneut.Text = "Bereits exportierte Reisen erneut exportieren"
        ' A single trip is usually requested on purpose, so it is written even if it is already
        ' flagged as exported.
        chkErneut.Checked = reiseID > 0
        btn_export.SetBounds(234, 162, 90, 26) : btn_export.Text = "Exportieren"
        btn_close.SetBounds(330, 162, 90, 26) : btn_close.Text = "Schließen"
        btn_close.DialogResult = DialogResult.Cancel
        CancelButton = btn_close
        Controls.AddRange(New Control() {info, l1, MonatVon, MonatBis, l2, Datei, btn_datei, chkErneut, btn_export, btn_close})
    End Sub

    Private Sub btn_datei_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_datei.Click
        Using sd As New SaveFileDialog With {.Filter = "CSV-Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*", .FileName = Datei.Text}
            If sd.ShowDialog(Me) = DialogResult.OK Then Datei.EditValue = sd.FileName
        End Using
    End Sub

    Private Sub btn_export_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_export.Click
        Try
            ' OleDb binds "?" placeholders by position, not by name. Each AddWithValue below must
            ' therefore follow the order in which its placeholder is appended to CommandText.
            Dim cmd As New OleDb.OleDbCommand("SELECT * FROM [automatischeKontierung] WHERE ReiseStatus = 'abgeschlossen'", New OleDb.OleDbConnection(Daten.ConnReisen))
            If _reiseID > 0 Then
                cmd.CommandText &= " AND ReiseID = ?"
                cmd.Parameters.AddWithValue("ReiseID", _reiseID)
            Else
                ' An empty or non-date editor value makes CDate throw, and the catch at the end
                ' shows the failure.
                Dim von As Date = CDate(MonatVon.EditValue), bis As Date = CDate(MonatBis.EditValue)
                cmd.CommandText &= " AND Buchungsmonat >= ? AND Buchungsmonat < ?"
                ' The range is half-open and whole months, and any day in the editors is dropped.
                ' For von and bis both in February 2024, this selects Buchungsmonat >= 1 Feb and <
                ' 1 Mar.
                cmd.Parameters.AddWithValue("von", New Date(von.Year, von.Month, 1))
                cmd.Parameters.AddWithValue("bis", New Date(bis.Year, bis.Month, 1).AddMonths(1))
            End If
            If _mitarbeiter <> "" Then
                cmd.CommandText &= " AND Reisender = ?"
                cmd.Parameters.AddWithValue("Reisender", _mitarbeiter)
            End If
            ' Rows of one trip come together and in date order, so the file lists each trip's
            ' bookings in sequence.
            cmd.CommandText &= " ORDER BY ReiseID, Datum"
            Dim tab As New DataTable
            Call New OleDb.OleDbDataAdapter(cmd).Fill(tab)
            Dim exportiert As New List(Of Integer)
            ' Unless re-export is checked, rows of trips already flagged in Reisen are skipped
            ' further down.
            If Not chkErneut.Checked Then
                Dim ex1 As New OleDb.OleDbCommand("SELECT ReiseID FROM Reisen WHERE FibuExport = ?", New OleDb.OleDbConnection(Daten.ConnReisen))
                ex1.Parameters.AddWithValue("FibuExport", True)
                Dim t1 As New DataTable
                Call New OleDb.OleDbDataAdapter(ex1).Fill(t1)
                For Each r As DataRow In t1.Rows
                    exportiert.Add(CInt(r("ReiseID")))
                Next
            End If
            Dim praefix As String = Einstellungen.getKonfigMandant("FirmendatenFibuBeleg")
            Dim reisen As New List(Of Integer), ohneKonto As Integer = 0, n As Integer = 0
            ' Append is False, so an existing file is overwritten. The text is written in the
            ' system's default ANSI code page.
            Using sw As New IO.StreamWriter(Datei.Text, False, System.Text.Encoding.Default)
                sw.WriteLine("Umsatz;Soll/Haben;Konto;Gegenkonto;BU-Schlüssel;Belegdatum;Belegfeld 1;Buchungstext;KOST1;KOST2")
                For Each r As DataRow In tab.Rows
                    Dim id As Integer = CInt(r("ReiseID"))
                    If exportiert.Contains(id) Then Continue For
                    ' A row missing either account is counted and skipped. Its trip is only
                    ' flagged if another of its rows is written.
                    If IsDBNull(r("Gegenkonto")) OrElse IsDBNull(r("Auszahlungskonto")) OrElse r("Gegenkonto").ToString = "" OrElse r("Auszahlungskonto").ToString = "" Then
                        ohneKonto += 1
                        Continue For
                    End If
                    ' The accounted payout wins when present. Otherwise the raw Betrag is used.
                    Dim betrag As Decimal = Hilfsfunktionen.toDec(If(IsDBNull(r("KontAuszahlung")), r("Betrag"), r("KontAuszahlung")))
                    Dim text As String = Strings.Left(r("Reisender").ToString & " " & r("Reisekostenart").ToString, 60)
                    ' The sign moves into the Soll/Haben column: -12.5 gives "12.50;H" and 12.5
                    ' gives "12.50;S". The decimal separator follows the current culture. A date
                    ' of 5 March gives "0503". Inside the quoted text, double quotes become
                    ' apostrophes so they cannot end the field.
                    sw.WriteLine(String.Join(";", Format(Math.Abs(betrag), "0.00"), If(betrag < 0, "H", "S"), r("Gegenkonto"), r("Auszahlungskonto"),
                        r("Steuerschlüssel"), If(IsDBNull(r("Datum")), "", Format(r("Datum"), "ddMM")), praefix & r("Belegnummer").ToString,
                        """" & text.Replace("""", "'") & """", r("Kost1"), r("Kost2")))
                    n += 1
                    ' Holds each trip with at least one written row, once, for flagging after the
                    ' file is closed.
                    If Not reisen.Contains(id) Then reisen.Add(id)
                Next
            End Using
            ' Flags are set only after the writer is disposed, so a failure while writing leaves
            ' every trip unflagged. Each update opens and closes its own connection.
            For Each id In reisen
                Dim up As New OleDb.OleDbCommand("UPDATE Reisen SET FibuExport = ? WHERE ReiseID = ?", New OleDb.OleDbConnection(Daten.ConnReisen))
                up.Parameters.AddWithValue("FibuExport", True)
                up.Parameters.AddWithValue("ReiseID", id)
                up.Connection.Open()
                up.ExecuteNonQuery()
                up.Connection.Close()
            Next
            Dim msg As String = n & " Buchungen aus " & reisen.Count & " Reisen wurden exportiert:" & vbCrLf & Datei.Text
            If ohneKonto > 0 Then msg &= vbCrLf & ohneKonto & " Buchungen ohne Konto/Gegenkonto wurden übergangen. Bitte kontieren Sie diese zuerst."
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, msg, Text)
            ' When nothing was exported, the dialog stays open so the range or options can be
            ' changed.
            If n > 0 Then Close()
        Catch ex As Exception
            ' A failure during the updates can leave the file complete but only some of its trips
            ' flagged.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Der Export ist fehlgeschlagen." & vbCrLf & ex.Message, Text)
        End Try
    End Sub
End Class
