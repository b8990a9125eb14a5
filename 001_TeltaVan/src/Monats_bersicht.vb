' This form lets the user choose either a month or a date range, and either one traveller or all
' travellers. It counts the matching trips and, if there are any, builds a monthly overview report
' for preview/PDF or for the print dialog. Load fills the month and traveller combos and restores
' the last saved choices. Two pairs of radio groups act as exclusive options and are kept in step
' by SetZeitSelect and SetMASelect under the bInRGCheck guard. monatsübersichtDrucken builds one
' filter string that serves both the count query and the report's select command.
Imports System.IO
Imports DevExpress.XtraReports.UI

Public Class Monatsübersicht
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set while a handler changes radio group indexes, so the SelectedIndexChanged events raised
    ''' by those assignments return at once instead of re-entering.
    ''' </summary>
    Dim bInRGCheck As Boolean = False

    Private Sub ReiseExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtMonat As New DataTable
        dtMonat = Hilfsfunktionen.SetMonat()
        For Each dr As DataRow In dtMonat.Rows
            ' Items use the "MM.yyyy" text form, which is later compared against
            ' Format(EndeDatum,'MM.yyyy') in the filter and split with Left/Right for the report
            ' caption.
            Monat.Properties.Items.Add(Format(dr("Monate"), "MM.yyyy"))
        Next

        Dim cLastMonat As String
        Try
            Dim Key As String = "LetzterMonat"
            cLastMonat = Einstellungen.getKonfigMandant(Key)
            Monat.SelectedItem = cLastMonat
            ' If the stored month is not among the items, nothing is selected and the first entry
            ' is chosen; if the lookup throws, the Catch leaves no month selected at all.
            If IsNothing(Monat.SelectedItem) Then
                Monat.SelectedIndex = 0
            End If
        Catch
        End Try

        Dim myHelper As DataSetHelper = New DataSetHelper()
        ' Traveller names come from the distinct Reisender values of the first table in DSReisen.
        Dim myTable As DataTable = myHelper.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")
        For Each dr As DataRow In myTable.Rows
            Mitarbeiter.Properties.Items.Add(dr("Reisender"))
        Next


        Dim cLastMitarbeiter As String
        Try
            Dim Key As String = "LetzterMitarbeiter"

            cLastMitarbeiter = Einstellungen.getKonfigMandant(Key)

            ' Unlike the month, there is no fallback to a first entry here.
            Mitarbeiter.SelectedItem = cLastMitarbeiter
        Catch
        End Try

        ' The form opens in month mode with all travellers, so the traveller combo starts
        ' disabled.
        SetZeitSelect("ZEIT1")
        SetMASelect("MA2")
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub btn_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_print.Click
        Try
            monatsübersichtDrucken(False)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub btn_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_preview.Click
        Try
            monatsübersichtDrucken(True)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub ReiseExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Druckvorschau True leads to preview plus PDFReport; False opens the print dialog.
    ''' </summary>
    Private Sub monatsübersichtDrucken(ByRef Druckvorschau As Boolean)
        Dim angezMonatsDaten As Object
        Dim lbar As New Ladebalken
        Try
            ' An empty traveller forces the all-travellers option, which also hides the name
            ' fields in the report header further down.
            If Me.Mitarbeiter.EditValue = "" Then
                SetMASelect("MA2")
            End If
            ' The progress bar has two steps: one after the count query, one after the report is
            ' configured.
            lbar.PB1.Properties.Maximum = 2
            lbar.PB1.Position = 0
            lbar.Label1.Text = "Die Reporte werden erstellt..."
            lbar.Show()
            Application.DoEvents()
            If lbar.action = True Then
                ' Starting with "True" lets every clause be appended as " AND ...", and with no
                ' clause the WHERE True matches all rows.
                Dim cFilter As String = "True"
                Dim cSort As String
                Dim cBeginnDate As String
                Dim cEndeDate As String
                'Export-SQL zusammenbauen
                If rgZeit1.SelectedIndex = 0 And Me.Monat.Text <> "" Then
                    ' In month mode a trip is matched by the month in which it ends.
                    cFilter = cFilter & " AND Format(EndeDatum,'MM.yyyy')=" & Hilfsfunktionen.notIsNull(Me.Monat.Text)
                Else
                    If Not Me.BeginnDatum.EditValue Is Nothing Then
                        ' Builds a #M/D/YYYY# literal; for example, day 5 of month 3 of year Y
                        ' gives #3/5/Y#.
                        cBeginnDate = "#" & Month(Me.BeginnDatum.EditValue) & "/" & DateAndTime.Day(Me.BeginnDatum.EditValue) & "/" & _
                                        Year(Me.BeginnDatum.EditValue) & "#"
                        ' Either bound is optional, and both are inclusive: the start bound
                        ' applies to BeginnDatum and the end bound to EndeDatum.
                        cFilter = cFilter & " AND BeginnDatum >= " & cBeginnDate
                    End If
                    If Not Me.EndeDatum.EditValue Is Nothing Then
                        cEndeDate = "#" & Month(Me.EndeDatum.EditValue) & "/" & DateAndTime.Day(Me.EndeDatum.EditValue) & "/" & _
                                        Year(Me.EndeDatum.EditValue) & "#"
                        cFilter = cFilter & " AND  EndeDatum <= " & cEndeDate
                    End If
                End If
                Dim dsCount As New DataSet
                ' A traveller clause is added only when the single-traveller option is active and
                ' a name is present.
                If Me.rgMA1.SelectedIndex = 0 And Me.Mitarbeiter.Text <> "" Then
                    cFilter = cFilter & " AND Reisender=" & Hilfsfunktionen.notIsNull(Me.Mitarbeiter.Text)
                End If

                ' The same filter runs against table Reisen here and against Monatsübersicht for
                ' the report, so every column in it must exist in both.
                Dim cSQL As String = "SELECT Count(ReiseID) AS anzahlExportierte FROM Reisen WHERE " + cFilter
                'Daten abfragen, ob Reisen vorhanden sind.
                dsCount = DBDaten.CreateDS(Daten.ConnReisen, cSQL)
                If dsCount.Tables(0).Rows.Count > 0 Then
                    angezMonatsDaten = dsCount.Tables(0).Rows(0).Item("anzahlExportierte")
                End If
                ' A DBNull or zero count closes the progress bar, shows a message and ends the run
                ' before any report is built.
                If IsDBNull(angezMonatsDaten) Or angezMonatsDaten = 0 Then
                    lbar.Close()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Application.DoEvents()
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Für die getroffene Auswahl wurden keine Reisen gefunden. Druck abgebrochen.")
                    Exit Sub
                End If
                lbar.PB1.Position += 1
                lbar.Label1.Text = "Die Monatsübersicht wird erstellt..."
                Application.DoEvents()
                Dim rep As New ReportMonatsübersicht()

                ' The report query is also stored in ModuleMain.RepMonatSQL, next to the sorted
                ' command text set below.
                ModuleMain.RepMonatSQL = "SELECT * FROM Monatsübersicht WHERE " + cFilter

                With rep
                    '******** Druckdefaults Seiteneigenschaften setzen
                    .StatusDruck = chkStatus.Checked
                    ' _PrintEA follows the CheckDetails box.
                    If CheckDetails.Checked Then rep._PrintEA = True Else rep._PrintEA = False

                    cSort = "SELECT * FROM Monatsübersicht"
                    cSort = cSort & " WHERE " + cFilter
                    cSort = cSort & " ORDER BY BeginnDatum"
                    .OleDbSelectCommand1.CommandText = cSort
                    Try
                        ' The header logo comes from configured image bytes; any failure here
                        ' (missing control, no data, unreadable image) is swallowed and the report
                        ' goes on without it.
                        Dim tmpPic As XRPictureBox = CType(.FindControl("Logo", True), XRPictureBox)
                        Dim key As String = "FirmendatenFirmenlogo"
                        Dim imageData As Byte() = Einstellungen.getKonfigFirmenDatenLogo(key)
                        Dim memoryStreamip As New MemoryStream(imageData)
                        memoryStreamip.Seek(0, SeekOrigin.Begin)
                        tmpPic.Image = Image.FromStream(memoryStreamip)
                    Catch
                    End Try
                    Dim PrintLogo As String = Setup.PrintLogo
                    ' The footer logo is set only when the configured file path exists.
                    If File.Exists(PrintLogo) Then
                        Dim tempPic As XRPictureBox = CType(.FindControl("LogoFuß", True), XRPictureBox)
                        tempPic.ImageUrl = PrintLogo
                    End If

                    .FindControl("lbVersion", True).Text = Setup.ProgName & ", " + "Version " + Application.ProductVersion.ToString

                    ' Index 0 of rgMA2 means all travellers, so the name fields are hidden;
                    ' otherwise the selected name is shown.
                    If rgMA2.SelectedIndex = 0 Then
                        .FindControl("Reisender", True).Visible = False
                        .FindControl("NameBez", True).Visible = False
                    Else
                        .FindControl("Reisender", True).Text = Me.Mitarbeiter.Text
                    End If
                    Try
                        If Not Me.BeginnDatum.EditValue Is Nothing Then
                            ' A begin date means range mode, and the caption shows both dates;
                            ' BeginnDatum_EditValueChanged normally has already filled the end
                            ' date.
                            .FindControl("Zeitraum", True).Text = CDate(Me.BeginnDatum.EditValue).ToShortDateString & " - " & CDate(Me.EndeDatum.EditValue).ToShortDateString
                        Else
                            If Me.rgZeit1.SelectedIndex = 0 Then
                                ' Left two characters give the month number and only its month
                                ' name is formatted; e.g. "03.2023" yields the culture's name for
                                ' month 3 followed by " 2023".
                                .FindControl("Zeitraum", True).Text = Format(DateSerial(2004, CInt(Strings.Left(Me.Monat.Text, 2)), 1), "MMMM") & " " & Strings.Right(Me.Monat.Text, 4)
                            Else
                                .FindControl("Zeitraum", True).Text = "Alle Monate"
                            End If
                        End If
                    Catch
                        ' Any failure building the caption, such as empty or malformed month text,
                        ' falls back to "Alle Monate".
                        .FindControl("Zeitraum", True).Text = "Alle Monate"
                    End Try
                    lbar.PB1.Position += 1
                    If Druckvorschau Then
                        lbar.Label1.Text = "Die Monatsübersicht wird in der Vorschau angezeigt..."
                    Else
                        lbar.Label1.Text = "Die Monatsübersicht wird an das Druckmenü übergeben..."
                    End If
                    Application.DoEvents()
                    ' Pauses 150 ms with the final label shown, then closes the bar before the
                    ' report output starts.
                    Threading.Thread.Sleep(150)
                    lbar.Close()

                    .FindControl("lab_firma", True).Text = Einstellungen.getKonfigMandant("FirmendatenFirma") & ", " & Einstellungen.getKonfigMandant("FirmendatenOrt")

                    ' Both branches apply the same page setup (A4 landscape, margins 80/60/40/40)
                    ' and differ only in PDFReport versus PrintDialog.
                    If Druckvorschau = True Then
                        .PaperKind = System.Drawing.Printing.PaperKind.A4
                        .Margins.Left = 80
                        .Margins.Right = 60
                        .Margins.Top = 40
                        .Margins.Bottom = 40
                        .Landscape = True
                        PrintPreview.SetPrintPreview(.PrintingSystem)
                        Hilfsfunktionen.PDFReport(rep)
                    Else
                        .PaperKind = System.Drawing.Printing.PaperKind.A4
                        .Margins.Left = 80
                        .Margins.Right = 60
                        .Margins.Top = 40
                        .Margins.Bottom = 40
                        .Landscape = True
                        PrintPreview.SetPrintPreview(.PrintingSystem)
                        .PrintDialog()
                    End If
                End With

            End If
        Catch ex As Exception
            ' Any error closes the progress bar and shows the full exception text.
            lbar.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub BeginnDatum_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeginnDatum.EditValueChanged
        Try
            ' Fills the end date only when it is empty, so choosing a begin date first defaults to
            ' a one-day range.
            If Me.EndeDatum.EditValue Is Nothing Then Me.EndeDatum.EditValue = Me.BeginnDatum.EditValue
        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Monat_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles Monat.Closed
        ' Closing the month dropdown clears the range dates, so the caption logic, which checks
        ' BeginnDatum first, falls through to the month name.
        Me.EndeDatum.EditValue = Nothing
        Me.BeginnDatum.EditValue = Nothing
    End Sub


    Private Sub rgZeit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgZeit1.SelectedIndexChanged, rgZeit2.SelectedIndexChanged
        If bInRGCheck Then Exit Sub

        bInRGCheck = True
        ' Whichever group raised the event becomes the active option: it gets index 0 and the
        ' other group gets -1.
        If TypeOf sender Is DevExpress.XtraEditors.RadioGroup Then
            If CType(sender, DevExpress.XtraEditors.RadioGroup).Name = rgZeit1.Name Then
                SetZeitSelect("ZEIT1")
            Else
                SetZeitSelect("ZEIT2")
            End If
        End If
        bInRGCheck = False
    End Sub

    Private Sub SetZeitSelect(ByVal cKey As String)
        Select Case cKey.ToUpper()
            Case "ZEIT1"
                ' Month mode clears and disables both date editors; ZEIT2 enables them and keeps
                ' any values they already hold. An unknown key changes nothing.
                rgZeit1.SelectedIndex = 0
                rgZeit2.SelectedIndex = -1
                Monat.Enabled = True
                Me.BeginnDatum.EditValue = Nothing
                BeginnDatum.Enabled = False
                Me.EndeDatum.EditValue = Nothing
                EndeDatum.Enabled = False
            Case "ZEIT2"
                rgZeit1.SelectedIndex = -1
                rgZeit2.SelectedIndex = 0
                Monat.Enabled = False
                BeginnDatum.Enabled = True
                EndeDatum.Enabled = True
        End Select
    End Sub

    Private Sub rgMA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgMA1.SelectedIndexChanged, rgMA2.SelectedIndexChanged
        If bInRGCheck Then Exit Sub

        bInRGCheck = True
        If TypeOf sender Is DevExpress.XtraEditors.RadioGroup Then
            If CType(sender, DevExpress.XtraEditors.RadioGroup).Name = rgMA1.Name Then
                SetMASelect("MA1")
            Else
                SetMASelect("MA2")
            End If
        End If
        bInRGCheck = False
    End Sub
    Private Sub SetMASelect(ByVal cKey As String)
        Select Case cKey.ToUpper()
            Case "MA1"
                ' The single-traveller option enables the traveller combo; MA2 disables it, and
                ' the filter then omits the Reisender clause.
                rgMA1.SelectedIndex = 0
                rgMA2.SelectedIndex = -1
                Mitarbeiter.Enabled = True
            Case "MA2"
                rgMA1.SelectedIndex = -1
                rgMA2.SelectedIndex = 0
                Mitarbeiter.Enabled = False
        End Select
    End Sub

End Class
