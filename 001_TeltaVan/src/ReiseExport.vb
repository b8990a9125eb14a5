' Exports completed trips (x_status 'abgeschlossen') and their detail rows into a separate export
' database file, then can mark them as exported, record a month close and send the file by mail.
' Load fills the month, employee and trip pickers from the existing data and restores the last
' choices from the mandant settings. The pickers clear each other, so either one trip or a
' month/employee filter is in effect. btn_ok turns the pickers into one WHERE fragment and uses it
' for the count, for every copy into the target file and for the export marking. RG1 chooses the
' target: 0 is a user path, 1 a fixed file on drive A:, 2 a folder under the database path with
' mail delivery.
Option Strict Off
Option Explicit On

Imports System.IO
Imports DevExpress.XtraEditors

Public Class ReiseExport
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Trip id passed in by the caller. Load preselects it in Reise only if it is among the
    ''' completed trips; 0 or less means no preselection.
    ''' </summary>
    Dim iReiseId As Integer

    Public Sub New(ByVal ReiseID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        iReiseId = ReiseID
    End Sub

    ''' <summary>
    ''' Each inner Try ignores a stored last value that is missing or cannot be selected. Any other
    ''' exception goes to the outer handler, and the steps after the failing one are skipped.
    ''' </summary>
    Private Sub ReiseExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DS As DataSet
        Dim DSH As DataSetHelper
        Dim DR As DataRow
        Dim dt As DataTable
        Dim dtMA As DataTable
        Dim lastBook As String
        Dim lastUser As String
        Dim drs As DataRow()

        Try
            dt = New DataTable
            dt = SetBuchungsMonat()

            For Each DR In dt.Rows
                ' Each entry uses the two-digit month, a dot and the four-digit year, which is the
                ' same text btn_ok compares with Format(x_Buchungsmonat,'MM.yyyy').
                Monat.Properties.Items.Add(Format$(DR("Monate"), "MM.yyyy"))
            Next

            Try
                lastBook = getKonfigMandant("LetzterMonat")
                Monat.SelectedItem = lastBook
            Catch
            End Try

            'Set Mitarbeiter Combobox + Ende
            DSH = New DataSetHelper
            ' Offers each Reisender value once, taken from the first table of DBDaten.DSReisen.
            dtMA = DSH.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")

            For Each DR In dtMA.Rows
                Mitarbeiter.Properties.Items.Add(DR("Reisender"))
            Next

            Try
                lastUser = getKonfigMandant("LetzterMitarbeiter")
                Mitarbeiter.SelectedItem = lastUser
            Catch
            End Try


            DS = New DataSet
            ' Only completed trips are offered, matching the status condition that btn_ok always
            ' appends to its filter.
            DS = (CreateDS(ConnReisen, "Select * from  Reisen where x_status = 'abgeschlossen' Order by Reisender"))
            Reise.Properties.DataSource = DS.Tables(0)

            If iReiseId > 0 Then
                ' The id is only assigned when a matching row exists, so the lookup never holds a
                ' value that is absent from its data source.
                drs = DS.Tables(0).Select("ReiseID=" & iReiseId)
                If drs.Length > 0 Then
                    Reise.EditValue = iReiseId
                End If
            End If

            ' Setting the path fires txt_path_EditValueChanged, which forces RG1 to 0. The stored
            ' export mode must therefore be applied afterwards, as done below.
            txt_path.Text = getKonfigMandant("ExportPfad")

            If getKonfigMandant("ExportKennzeichnen") = "1" Then exportierteMarkieren.Checked = True
            If getKonfigMandant("ExportSperren") = "1" Then exportierteSperren.Checked = True
            If getKonfigMandant("ExportAlle") = "1" Then AlleExportieren.Checked = True
            ' An empty ExportArt gives mode 0. A non-numeric value makes CInt throw, and the outer
            ' handler catches it.
            RG1.EditValue = If(getKonfigMandant("ExportArt") <> "", CInt(getKonfigMandant("ExportArt")), 0)

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub btn_path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_path.Click
        ' Picking a file means exporting to a user path, so mode 0 is selected.
        RG1.EditValue = 0

        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Reisekosten Exportformat (*.rkr)|*.rkr"
            saveFileDialog1.FilterIndex = 2
            saveFileDialog1.RestoreDirectory = True

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                txt_path.Text = saveFileDialog1.FileName
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' With all three pickers empty, btn_ok keeps only the exported and status conditions, so it
    ''' exports every completed trip that qualifies.
    ''' </summary>
    Private Sub btn_zuruck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_zuruck.Click
        Monat.Text = ""
        Mitarbeiter.Text = ""
        Reise.EditValue = Nothing
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing a month switches from single-trip export to filter export by clearing the trip.
    ''' </summary>
    Private Sub Monat_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Monat.CloseUp
        If e.Value <> "" Then
            Reise.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same rule as for the month: an employee filter and a single trip are never combined.
    ''' </summary>
    Private Sub Mitarbeiter_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Mitarbeiter.CloseUp
        If e.Value <> "" Then
            Reise.EditValue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Choosing a trip clears month and employee, so the trip id alone selects the rows.
    ''' </summary>
    Private Sub Reise_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Reise.CloseUp
        If e.Value <> 0 Then
            Monat.Text = ""
            Mitarbeiter.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Order matters: validate the target, build the filter, count the matches, create the file,
    ''' copy the tables, mark or close, save the options, then mail and refresh. Any exception stops
    ''' the sequence and shows a message. Statements that already ran are not undone.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim anzahlExportierte As Integer
        Try
            Dim endWithDisk As Object = True
            Dim gl_ExportPfad As String
            ' RG1 values: 0 user path from txt_path, 1 fixed file on A:, 2 fixed file in a
            ' ReisekostenExport folder under Daten.PhysDBPath. Any other value aborts.
            If RG1.EditValue = 0 Then
                If txt_path.Text = "" Then
                    XtraMessageBox.Show("Es muß ein Pfad zur exportierten Datei angegeben werden.")
                    Exit Sub
                End If

                ' Overwrite confirmation is only asked in mode 0; the fixed files of modes 1 and 2
                ' are reused without asking.
                If File.Exists(txt_path.Text) Then
                    If XtraMessageBox.Show(Me, "Die Datei existiert bereits. Soll sie überschrieben werden?", "Aktion bestätigen", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If

                gl_ExportPfad = txt_path.Text
            ElseIf RG1.EditValue = 1 Then
                gl_ExportPfad = "a:\export.rkr"
            ElseIf RG1.EditValue = 2 Then
                If Not Directory.Exists(Daten.PhysDBPath & "\ReisekostenExport") Then
                    Directory.CreateDirectory(Daten.PhysDBPath & "\ReisekostenExport")
                End If
                gl_ExportPfad = Daten.PhysDBPath & "\ReisekostenExport\ExportReisekosten.rkr"
            Else
                XtraMessageBox.Show("Sie müssen ein Ziel für den Datenexport angeben.")
                Exit Sub
            End If

            ' The path check also catches a user path in mode 0 that points to A:.
            ' Directory.Exists on the drive root serves as the test for an inserted disk.
            If gl_ExportPfad.StartsWith("a:\") Then
                If Not Directory.Exists("a:\") Then
                    XtraMessageBox.Show("Bitte legen Sie eine Diskette in Laufwerk A: ein!")
                    Exit Sub
                End If
            End If


            Dim _select As String
            ' Seeding with "True" lets every later condition start with " AND ". Example: no trip,
            ' a month and an employee chosen, AlleExportieren unchecked gives True AND
            ' Format(...)=... AND Reisen.Reisender=... AND Reisen.exportiert=False AND
            ' Reisen.x_status = 'abgeschlossen'.
            _select = "True"

            ' A chosen trip replaces the seed but still gets the exported and status conditions. A
            ' trip that was already exported is only included when AlleExportieren is checked.
            If Reise.EditValue <> 0 Then
                _select = "Reisen.ReiseID=" & CInt(Reise.EditValue)
            Else
                If Monat.Text <> "" Then
                    ' For month prefixes 99, 13 or 14, only the year from the last four characters
                    ' is compared. Any other value must match the month text exactly.
                    If Val(Strings.Left(Monat.Text, 2)) = 99 Or Val(Strings.Left(Monat.Text, 2)) = 13 Or Val(Strings.Left(Monat.Text, 2)) = 14 Then
                        _select += " AND Year(Reisen.x_Buchungsmonat)=" & Strings.Right(Monat.Text, 4)
                    Else
                        _select += " AND Format(Reisen.x_Buchungsmonat,'MM.yyyy')=" & notIsNull(Monat.Text)
                    End If
                End If

                If Mitarbeiter.Text <> "" Then
                    _select = _select & " AND Reisen.Reisender=" & notIsNull(Mitarbeiter.Text)
                End If
            End If

            If AlleExportieren.Checked = False Then
                _select = _select & " AND Reisen.exportiert=False"
            End If
            _select = _select & "  AND Reisen.x_status = 'abgeschlossen'"

            Dim conn As New System.Data.OleDb.OleDbConnection(ConnReisen)
            ' Counts with the same filter as the copy statements, so the number reported
            ' afterwards matches the rows that were copied.
            Dim dad As New System.Data.OleDb.OleDbDataAdapter("SELECT Count(ReiseID) AS anzahlExportierte FROM Reisen WHERE " & _select, conn)

            Dim DS As New DataSet
            DS.Clear()
            conn.Open()
            dad.Fill(DS)
            conn.Close()

            If DS.Tables(0).Rows.Count > 0 Then
                anzahlExportierte = CInt(DS.Tables(0).Rows(0).Item("anzahlExportierte"))
            End If

            ' With no matches the method stops before the target file is created, so an existing
            ' export file stays untouched.
            If IsDBNull(anzahlExportierte) Or anzahlExportierte = 0 Then
                XtraMessageBox.Show("Für die getroffene Auswahl wurden keine Reisen gefunden. Exportvorgang abgebrochen.")
                Exit Sub
            End If

            ' SELECT ... INTO ... IN needs the target database file to exist, so it is created
            ' before any table is copied.
            ReiseExportFTP.createNewDatabase(gl_ExportPfad)

            ' Each detail table is joined to Reisen so that the same filter on Reisen columns
            ' picks exactly the details of the exported trips. In the target the detail tables get
            ' names with " - ".
            sqlExecute("SELECT * INTO Reisen IN """ & gl_ExportPfad & """ FROM Reisen WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenBeköstigung].* INTO [Reisen - Beköstigung] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenBeköstigung] INNER JOIN Reisen ON [ReisenBeköstigung].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenBelege].* INTO [Reisen - Belege] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenBelege] INNER JOIN Reisen ON [ReisenBelege].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenMitfahrer].* INTO [Reisen - Mitfahrer] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenMitfahrer] INNER JOIN Reisen ON [ReisenMitfahrer].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenPauschalen].* INTO [Reisen - Pauschalen] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenPauschalen] INNER JOIN Reisen ON [ReisenPauschalen].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenTätigkeitsbericht].* INTO [Reisen - Tätigkeitsbericht] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenTätigkeitsbericht] INNER JOIN Reisen ON [ReisenTätigkeitsbericht].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            sqlExecute("SELECT [ReisenVorschüsse].* INTO [Reisen - Vorschüsse] IN """ & gl_ExportPfad & """ " _
            & "FROM [ReisenVorschüsse] INNER JOIN Reisen ON [ReisenVorschüsse].ReiseID=Reisen.ReiseID " _
            & " WHERE " & _select, Daten.ConnReisen)

            ' The full set of reference tables is copied only when CheckZugriff allows it and the
            ' user agrees. Otherwise only the Version setting and Optionen go along.
            If CheckZugriff("ImExpEinstell") AndAlso XtraMessageBox.Show(Me, "Möchten Sie die Einstellungen mit exportieren?", "Aktion bestätigen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                '11.09.07 Gemeinsame Einstellungen mitnhemen
                sqlExecute("SELECT * INTO Einstellungen IN """ & gl_ExportPfad & """ FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' or Einstellung like 'Version%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", Daten.ConnReisen)

                sqlExecute("SELECT * INTO Optionen IN """ & gl_ExportPfad & """ FROM Optionen", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Belegarten IN """ & gl_ExportPfad & """ FROM Belegarten", Daten.ConnReisen)


                sqlExecute("SELECT * INTO Mitarbeiter IN """ & gl_ExportPfad & """ FROM Mitarbeiter", Daten.ConnReisen)


                sqlExecute("SELECT * INTO Fahrzeuge IN """ & gl_ExportPfad & """ FROM Fahrzeuge", Daten.ConnReisen)


                sqlExecute("SELECT * INTO Zahlungsarten IN """ & gl_ExportPfad & """ FROM Zahlungsarten", Daten.ConnReisen)

                sqlExecute("SELECT * INTO ÜbernachtungFI IN """ & gl_ExportPfad & """ FROM ÜbernachtungFI", Daten.ConnReisen)
                sqlExecute("SELECT * INTO VerpflegungFI IN """ & gl_ExportPfad & """ FROM VerpflegungFI", Daten.ConnReisen)
                sqlExecute("SELECT * INTO FahrtkostenpauschalenFI IN """ & gl_ExportPfad & """ FROM FahrtkostenpauschalenFI", Daten.ConnReisen)

                sqlExecute("SELECT * INTO Zielorte IN """ & gl_ExportPfad & """ FROM Zielorte", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Startorte IN """ & gl_ExportPfad & """ FROM Startorte", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Passtabelle IN """ & gl_ExportPfad & """ FROM Passtabelle", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Entfernungen IN """ & gl_ExportPfad & """ FROM Entfernungen", Daten.ConnReisen)


                sqlExecute("SELECT * INTO Waehrung IN """ & gl_ExportPfad & """ FROM Waehrung", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Tageskurse IN """ & gl_ExportPfad & """ FROM Tageskurse", Daten.ConnReisen)


                sqlExecute("SELECT * INTO Kost1 IN """ & gl_ExportPfad & """ FROM Kost1", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Kost2 IN """ & gl_ExportPfad & """ FROM Kost2", Daten.ConnReisen)

            Else
                sqlExecute("SELECT * INTO Einstellungen IN """ & gl_ExportPfad & """ FROM Einstellungen WHERE Einstellung='Version'", Daten.ConnReisen)
                sqlExecute("SELECT * INTO Optionen IN """ & gl_ExportPfad & """ FROM Optionen", Daten.ConnReisen)

            End If

            ' Marking runs after copying and reuses the filter. With AlleExportieren unchecked,
            ' marked trips are left out of the next export.
            If exportierteMarkieren.Checked = True Then
                sqlExecute("UPDATE Reisen SET exportiert=True WHERE " & _select, Daten.ConnReisen)
            End If

            ' The close month is the chosen month text. When a single trip was chosen, Monat is
            ' empty, so the user is asked whether to use the current month instead.
            If exportierteSperren.Checked = True Then
                If Monat.Text.ToString <> "" Then
                    Einstellungen.setKonfigMandant("AbgeschlossenBis", Monat.Text.ToString)
                    DBDaten.Update_DSEinstellungen(True)
                Else
                    If XtraMessageBox.Show(Me, "Möchten Sie den Monatsabschluss mit dem heutigen Monat durchführen?", "Monatsabschluss durchführen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Einstellungen.setKonfigMandant("AbgeschlossenBis", Format$(DateTime.Now, "MM.yyyy"))
                        DBDaten.Update_DSEinstellungen(True)
                    Else
                        XtraMessageBox.Show("Der Monatsabschluss wurde nicht durchgeführt.")
                    End If

                End If
            End If

            ' These values are read back by Load, so the next opening restores path, checkboxes
            ' and mode. Modes 1 and 2 store their fixed path.
            Einstellungen.setKonfigMandant("ExportPfad", gl_ExportPfad)
            Einstellungen.setKonfigMandant("ExportKennzeichnen", IIf(exportierteMarkieren.Checked = True, "1", "0"))
            Einstellungen.setKonfigMandant("ExportSperren", IIf(exportierteSperren.Checked = True, "1", "0"))
            Einstellungen.setKonfigMandant("ExportAlle", IIf(AlleExportieren.Checked = True, "1", "0"))
            Einstellungen.setKonfigMandant("ExportArt", RG1.EditValue.ToString)


            ' If saving the settings returns False, Load runs again to refill the controls from
            ' the stored configuration.
            If DBDaten.Update_DSEinstellungen(True) = False Then ReiseExport_Load(Me, System.EventArgs.Empty)

            gl_DateiUngesichert = True
            ' In mode 2 the count message is skipped; the mail result message is shown instead.
            If RG1.EditValue <> 2 Then
                If anzahlExportierte = 1 Then
                    XtraMessageBox.Show(anzahlExportierte & " Reise erfolgreich exportiert.")
                Else
                    XtraMessageBox.Show(anzahlExportierte & " Reisen erfolgreich exportiert.")
                End If
            End If

            If RG1.EditValue = 2 Then
                XtraMessageBox.Show(Me, "Bitte stellen Sie sicher, dass Sie mit dem Internet verbunden sind!")
                ' endWithDisk is passed to both mail senders as False.
                endWithDisk = False  'Indikator, dass keine Diskette erzeugt werden soll
                Threading.Thread.Sleep(50)


                Dim rh As New MailData

                If rh.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' _mailtype 0 sends through CDOMail and 1 through SMTPMailer. In both cases
                    ' the sender's _mess is shown whether sending succeeded or failed.
                    Select Case rh._mailtype
                        Case 0
                            If CDOMail.SendMail(rh.txt_to.Text.ToString, rh.txt_cc.Text.ToString, rh.txt_bcc.Text.ToString, rh.txt_from.Text.ToString, rh.txt_from_name.Text.ToString, gl_ExportPfad, rh.txt_subject.Text.ToString, rh.txt_body.Text.ToString, endWithDisk) Then
                                XtraMessageBox.Show(Me, CDOMail._mess.ToString())
                            Else
                                XtraMessageBox.Show(Me, CDOMail._mess.ToString())
                            End If

                        Case 1
                            If SMTPMailer.SendMailSMTP(rh.txt_to.Text.ToString, rh.txt_cc.Text.ToString, rh.txt_bcc.Text.ToString, gl_ExportPfad, rh.txt_subject.Text.ToString, rh.txt_body.Text.ToString, endWithDisk) Then
                                XtraMessageBox.Show(Me, SMTPMailer._mess.ToString())
                            Else
                                XtraMessageBox.Show(Me, SMTPMailer._mess.ToString())
                            End If

                    End Select
                End If
            End If

            'Form-Text der Main setzen
            Call DBDaten.CreateDataSets()
            ' The data sets are rebuilt and the main form's load handler runs again, so the main
            ' window reflects the changed exported flags and settings.
            MainForm.Form1_Load(Me, System.EventArgs.Empty)
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes like the cancel button, with DialogResult Cancel.
    ''' </summary>
    Private Sub ReiseExport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub


    Private Sub RG1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RG1.EditValueChanged
        ' Focus is only moved while the form is visible, because Load also changes RG1 through the
        ' stored mode and through the path text.
        If RG1.EditValue = 0 And Me.Visible = True Then txt_path.Focus()
        If RG1.EditValue = 2 Then
            txt_path.Enabled = False
        Else
            txt_path.Enabled = True
        End If
    End Sub

    Private Sub txt_path_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_path.EditValueChanged
        ' Any edit of the path, typed or set in code, selects mode 0.
        RG1.EditValue = 0
    End Sub

End Class
