' Master-data export to the cloud: writes the company's master data as XML, zips it and uploads it to the FTP account of Online > Einstellungen.
Public Class CloudExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each name serves as a check-list entry and as the table in "SELECT * FROM [name]", and it
    ''' becomes that table's name in the written XML.
    ''' </summary>
    Private Shared ReadOnly Tabellen As String() = {"Mitarbeiter", "Fahrzeuge", "Belegarten", "Zahlungsarten", "Kost1", "Kost2", "Zielorte", "Startorte", "Entfernungen", "Kontierungsdaten"}
    Friend WithEvents Auswahl As New DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents btn_export As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_close As New DevExpress.XtraEditors.SimpleButton
    Private lbl As New DevExpress.XtraEditors.LabelControl

    Public Sub New()
        Text = "Stammdaten-Export in Cloud"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(340, 300)
        lbl.SetBounds(10, 10, 320, 16) : lbl.Text = "Zu übertragende Stammdaten:"
        Auswahl.SetBounds(10, 32, 320, 220)
        For Each t In Tabellen
            ' Every table starts checked, so exporting without changes sends all of them.
            Auswahl.Items.Add(t, CheckState.Checked, True)
        Next
        btn_export.SetBounds(144, 262, 90, 26) : btn_export.Text = "Exportieren"
        btn_close.SetBounds(240, 262, 90, 26) : btn_close.Text = "Schließen"
        btn_close.DialogResult = DialogResult.Cancel
        CancelButton = btn_close
        Controls.AddRange(New Control() {lbl, Auswahl, btn_export, btn_close})
    End Sub

    Private Sub btn_export_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_export.Click
        Dim gewaehlt As New List(Of String)
        For Each it In Auswahl.Items
            If it.CheckState = CheckState.Checked Then gewaehlt.Add(it.Value.ToString)
        Next
        ' Only checked entries are collected, in list order. With none checked the export stops
        ' before FTP access data are read.
        If gewaehlt.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Bitte wählen Sie mindestens eine Tabelle aus.", Text)
            Return
        End If
        ' Zugang has already shown its own message when no FTP user is configured, so the click
        ' just ends here.
        Dim ftp = FTPBrowser.Zugang(Me, Text)
        If ftp Is Nothing Then Return
        Dim ordner As String = IO.Path.Combine(Daten.PhysDBPath, "CloudExport")
        ' The name is stamped to the minute, so two exports in the same minute reuse the same
        ' local and remote file names.
        Dim name As String = "Stammdaten-rk-" & Format(Now, "yyyy-MM-dd-HHmm")
        Dim xml As String = IO.Path.Combine(ordner, name & ".xml")
        Dim zip As String = IO.Path.Combine(ordner, name & ".zip")
        Try
            Cursor = Cursors.WaitCursor
            IO.Directory.CreateDirectory(ordner)
            Dim ds As New DataSet("Stammdaten")
            For Each t In gewaehlt
                ' Copy detaches the table from the DataSet that CreateDS returned, because a
                ' DataTable can belong to only one DataSet at a time.
                Dim tab As DataTable = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM [" & t & "]").Tables(0).Copy()
                tab.TableName = t
                ds.Tables.Add(tab)
            Next
            ' A one-row table Firma carries the configured company name alongside the chosen
            ' tables.
            Dim firma As New DataTable("Firma")
            firma.Columns.Add("Firmenname")
            firma.Rows.Add(Einstellungen.getKonfigMandant("FirmendatenFirma"))
            ds.Tables.Add(firma)
            ' WriteSchema puts the schema into the file, so column types survive a later read.
            ds.WriteXml(xml, XmlWriteMode.WriteSchema)
            ' A failed archive jumps to the catch before the delete, so the XML file stays in the
            ' folder. After success only the ZIP remains locally.
            If Not ZipLib.CreateArchive(zip, xml) Then Throw New ApplicationException("Das ZIP konnte nicht erstellt werden.")
            IO.File.Delete(xml)
            ftp.Upload(zip, "/" & name & ".zip")
            Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Stammdaten wurden erfolgreich übertragen (" & name & ".zip).", Text)
            ' OK closes the dialog only after a successful upload. On any error it stays open.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Übertragung ist fehlgeschlagen." & vbCrLf & ex.Message, Text)
        End Try
    End Sub
End Class
