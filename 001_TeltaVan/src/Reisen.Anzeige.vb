' Backs the trip form's display, saving, cancelling and tab navigation, reading and writing trip
' data through ExistRow and a set of DSReisen_* datasets. AnzeigeAktualisieren loads the form from
' ExistRow: it bounds the date pickers, sets vehicle and country controls, calls
' AnzeigeFahrtkostenTAB to lock or unlock the travel-cost tab, then runs every sub-table fill
' routine. Edits are saved either per tab when the user leaves it, or all together in
' ReiseSchließen. Both paths save only while bbiSave is shown as Always. CancelWindow instead
' replaces every changed dataset with a fresh one. Choosing a traveller in Reisender sets the
' status, cost centres, start location and vehicle usage for that person.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' All steps share one Try, so the first failure shows the full exception text and none of the
    ''' later fill or calculation calls run.
    ''' </summary>
    Private Sub AnzeigeAktualisieren()
        Try
            ' Dates are compared through ToShortDateString, so only the day counts: two times on
            ' the same day are equal. On different days the pickers bound each other; on the same
            ' day only LizenzAblaufDatum caps the begin date and the end date has no lower bound.
            If Not CDate(Me.BeginnDatum.EditValue).ToShortDateString = CDate(Me.EndeDatum.EditValue).ToShortDateString And Not IsDBNull(CDate(Me.BeginnDatum.EditValue).ToShortDateString) And Not IsDBNull(CDate(Me.EndeDatum.EditValue).ToShortDateString) Then
                ' The begin date may not pass the end day or LizenzAblaufDatum, whichever comes
                ' first. If the end day is before LizenzAblaufDatum, the cap is the end day;
                ' otherwise it is the licence date.
                If CDate(CDate(Me.EndeDatum.EditValue).ToShortDateString) < LizenzAblaufDatum Then
                    BeginnDatum.Properties.MaxValue = CDate(CDate(EndeDatum.EditValue).ToShortDateString)
                Else
                    BeginnDatum.Properties.MaxValue = LizenzAblaufDatum
                End If
                EndeDatum.Properties.MinValue = CDate(CDate(BeginnDatum.EditValue).ToShortDateString)
            Else
                BeginnDatum.Properties.MaxValue = LizenzAblaufDatum
                EndeDatum.Properties.MinValue = Nothing
            End If

            ' A null Fahrzeugart becomes "KFZ" and a null plate becomes an empty string. IIf
            ' evaluates both branches, but DBNull.ToString returns an empty string, so this does
            ' not throw.
            Me.Fahrzeugart.EditValue = IIf(IsDBNull(ExistRow.Item("Fahrzeugart")), "KFZ", ExistRow.Item("Fahrzeugart").ToString)
            Me.Kennzeichen.EditValue = IIf(IsDBNull(ExistRow.Item("KFZKennzeichen")), "", ExistRow.Item("KFZKennzeichen").ToString)

            ' When Art is null, 1 or 4, the country choice is hidden and locked; when Art is 2, it
            ' is shown and unlocked. When Art is 3, only ReiseArt is forced to 3 and the country
            ' controls keep their state. Any other value changes nothing here.
            If IsDBNull(ExistRow.Item("Art")) OrElse CInt(ExistRow.Item("Art")) = 1 OrElse CInt(ExistRow.Item("Art")) = 4 Then
                Me.AuswahlLand.Visible = False
                Me.Label28.Visible = False
                Me.PauschalenLandLookUp1.ReadOnly = True
            Else
                If CInt(ExistRow.Item("Art")) = 2 Then
                    Me.AuswahlLand.Visible = True
                    Me.Label28.Visible = True
                    Me.PauschalenLandLookUp1.ReadOnly = False
                Else
                    If CInt(ExistRow.Item("Art")) = 3 AndAlso Me.ReiseArt.EditValue <> 3 Then
                        Me.ReiseArt.EditValue = 3
                    End If
                End If
            End If

            tabsEinblenden()
            ' CInt on a null Fahrzeugnutzung throws, which jumps to the Catch and skips every fill
            ' call below.
            AnzeigeFahrtkostenTAB(CInt(ExistRow.Item("Fahrzeugnutzung")))
            pauschalenPrüfen()

            MitfahrerFüllen()
            PauschalenFüllen()
            BelegeFüllen()
            BeköstigungFüllen()
            TätigkeitsberichtFüllen()
            VorschüsseFüllen()
            AuszahlungFüllen()
            ' The evaluation runs last, after every sub-table above has been filled.
            auswertungBerechnen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Maps usage 1 to radio index 0 and usage 2 to radio index 1; any other value gives index 2
    ''' with a prompt to choose a vehicle.
    ''' </summary>
    Private Sub AnzeigeFahrtkostenTAB(ByVal FZNutzung As Integer)
        Try
            If FZNutzung = 1 Then
                Me.rgFahrzeug.EditValue = 0
                Me.WarnungDienstfahrzeug.Visible = False
                For Each _ctrl As Control In Me.TabPage3.Controls
                    _ctrl.Enabled = True
                Next
                ' When bVor2014 is False, the passenger group stays disabled even in
                ' private-vehicle mode.
                If bVor2014 = False Then
                    MitfahrerGroup.Enabled = False
                End If
                Me.btn_fahrtkosten_ret.Enabled = True
                Me.btn_fahtkosten.Enabled = True
            ElseIf FZNutzung = 2 Then
                Me.rgFahrzeug.EditValue = 1
                Me.WarnungDienstfahrzeug.Visible = True
                    ' An empty plate means no vehicle has been chosen yet, so the warning asks for
                    ' one; otherwise it explains that a company vehicle earns no travel costs.
                    If Me.Kennzeichen.EditValue = "" Then
                        Me.WarnungDienstfahrzeug.Text = "Wählen Sie ein Fahrzeug für die Berechnung!"
                    Else
                        Me.WarnungDienstfahrzeug.Text = "Hinweis: Bei Nutzung eines Dienstfahrzeuges werden keine Fahrtkosten berechnet und vergütet."
                    End If
                    ' Every control on TabPage3 is disabled first and selected ones are re-enabled
                    ' after. Only the warning, both travel-cost buttons and the vehicle group stay
                    ' usable.
                    For Each _ctrl As Control In Me.TabPage3.Controls
                        _ctrl.Enabled = False
                    Next
                    Me.WarnungDienstfahrzeug.Enabled = True
                    Me.btn_fahrtkosten_ret.Enabled = True
                    Me.btn_fahtkosten.Enabled = True
                    Me.FahrtkostenFahrzeugGroup.Enabled = True
            Else
                Me.rgFahrzeug.EditValue = 2
                Me.WarnungDienstfahrzeug.Visible = True
                    Me.WarnungDienstfahrzeug.Text = "Wählen Sie ein Fahrzeug für die Berechnung!"
                    For Each _ctrl As Control In Me.TabPage3.Controls
                        _ctrl.Enabled = False
                    Next
                    Me.WarnungDienstfahrzeug.Enabled = True
                    Me.btn_fahrtkosten_ret.Enabled = True
                    Me.btn_fahtkosten.Enabled = True
                    Me.FahrtkostenFahrzeugGroup.Enabled = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Before anything is saved, every Pauschalen row's Datum is checked. The first row with an
    ''' empty date, or a date outside the trip, shows a message and aborts, so nothing is saved or
    ''' closed.
    ''' </summary>
    Private Sub BarLarge_save_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_save.ItemClick
        Try
            With PauschalenGridView
                Dim i As Integer
                For i = 0 To .RowCount - 1
                    ' A null Datum cell makes ToString throw. The Catch then shows an Alert and
                    ' exits without saving.
                    If .GetRowCellValue(.GetRowHandle(i), "Datum").ToString = "" Then
                        XtraMessageBox.Show("In der Pauschalentabelle gibt es Einträge ohne Datum! Bitte berichtigen Sie die Daten.", "Fehlendes Datum", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    ElseIf CDate(.GetRowCellValue(.GetRowHandle(i), "Datum")) > CDate(EndeDatum.EditValue) OrElse CDate(.GetRowCellValue(.GetRowHandle(i), "Datum")) < CDate(BeginnDatum.EditValue).Date Then
                        XtraMessageBox.Show("In der Tabelle über Verpflegungsmehraufwand- und Übernachtungskostenpauschalen oder Beköstigungen" & vbCrLf & _
                                            "sind Daten außerhalb des Reisezeitraums enthalten. Bitte berichtigen Sie die Tabelle/n", _
                                            "Falsche Angaben", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Next
            End With
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
            Exit Sub
        End Try
        ' This line is reached only when every row passed the checks above.
        ReiseSchließen()
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReiseSchließen()
    End Sub

    ''' <summary>
    ''' Saves every sub-table and then the trip itself, refreshes the main list and refocuses this
    ''' trip there. The saving happens only when bbiSave is shown as Always; otherwise the form just
    ''' closes. Passing _close False saves without closing.
    ''' </summary>
    Private Sub ReiseSchließen(Optional ByVal _close As Boolean = True)
        Try
            If bbiSave.Visibility = BarItemVisibility.Always Then
                BeköstigungSpeichern()
                BelegeSpeichern()
                MitfahrerSpeichern()
                PauschalenSpeichern()
                TätigkeitsberichtSpeichern()
                VorschüsseSpeichern()
                AuszahlungSpeichern()

                ReiseSpeichern(False)
                MainForm.ReisenFüllen()
                ' Focus starts at row 0 and moves to the row whose ReiseID matches. The empty
                ' Catch keeps a lookup failure from blocking the close below.
                Try
                    With MainForm.GridView1
                        .FocusedRowHandle = 0
                        Dim i As Integer
                        For i = 0 To .RowCount
                            If .GetRowCellValue(i, "ReiseID") = ReiseID Then
                                .FocusedRowHandle = i
                                Exit For
                            End If
                        Next
                    End With
                Catch
                End Try
            End If
            If _close Then
                ' bCheckOnClose is cleared and the form made invisible before Close. DialogResult
                ' OK tells the ShowDialog caller the trip was accepted.
                Me.bCheckOnClose = False
                Me.Opacity = 0.0
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CancelWindow()
    End Sub

    ''' <summary>
    ''' Discards edits by replacing each changed dataset with a freshly created one, then refreshes
    ''' the main list and closes with Cancel. Beköstigung is checked through its own
    ''' BeköstigungChange flag rather than HasChanges.
    ''' </summary>
    Private Sub CancelWindow()
        Try
            If DSReisen.HasChanges Then
                DSReisen = CreateDSReisen()
            End If

            If BeköstigungChange Then
                DSReisen_Beköst = CreateDSReisen_Beköst()
            End If
            If DSReisen_Belege.HasChanges Then
                DSReisen_Belege = CreateDSReisen_Belege()
            End If
            If DSReisen_Mitfahrer.HasChanges Then
                DSReisen_Mitfahrer = CreateDSReisen_Mitfahrer()
            End If
            If DSReisen_Pauschalen.HasChanges Then
                DSReisen_Pauschalen = CreateDSReisen_Pauschalen()
            End If
            If DSReisen_TtBericht.HasChanges Then
                DSReisen_TtBericht = CreateDSReisen_TtBericht()
            End If
            If DSReisen_Vorschüsse.HasChanges Then
                DSReisen_Vorschüsse = CreateDSReisen_Vorschüsse()
            End If
            If DSReisen_Auszahlung.HasChanges Then
                DSReisen_Auszahlung = CreateDSReisen_Auszahlung()
            End If
            MainForm.ReisenFüllen()

            Me.bCheckOnClose = False
            Me.Opacity = 0.0
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving a tab saves only that tab's data, chosen by the previous page's name. The trip row
    ''' is saved from TabPage1 or TabPage3 only when CheckReiseDetails passes. TabPage3 also saves
    ''' the passengers. When bbiSave is not shown as Always, nothing is saved.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try
            If Me.bbiSave.Visibility = BarItemVisibility.Always Then
                Select Case e.PrevPage.Name
                    Case "TabPage1"
                        If CheckReiseDetails() Then ReiseSpeichern(False)
                    Case "TabPage2"
                        If DSReisen_TtBericht.HasChanges Then TätigkeitsberichtSpeichern()
                    Case "TabPage3"
                        If CheckReiseDetails() Then ReiseSpeichern(False)
                        If DSReisen_Mitfahrer.HasChanges Then MitfahrerSpeichern()
                    Case "TabPage4"
                        If DSReisen_Pauschalen.HasChanges Then PauschalenSpeichern()
                    Case "TabPage5"
                        If BeköstigungChange Then BeköstigungSpeichern()
                    Case "TabPage6"
                        If DSReisen_Belege.HasChanges Then BelegeSpeichern()
                    Case "TabPage7"
                        If DSReisen_Vorschüsse.HasChanges Then VorschüsseSpeichern()
                    Case "TabPage8"
                        If DSReisen_Auszahlung.HasChanges Then AuszahlungSpeichern()
                End Select
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
        ' This is set outside the Try, so it runs even after a failed save.
        bShowMsg = True
    End Sub

    Private Sub btn_gomitarbeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Reisender_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Reisender.ButtonClick
        Try
            ' Button index 1 opens the employee dialog. On OK, the lookup source is rebuilt
            ' through CreateDT with the filter "aktiv = true" and "Name", and extended with
            ' vehicle plate and usage columns.
            If e.Button.Index = 1 Then
                Dim frm As New Mitarbeiter
                If frm.ShowDialog() = DialogResult.OK Then
                    Dim newDT As New DataTable
                    newDT = CreateDT("aktiv = true", "Name", DSMitarbeiter)
                    newDT.Columns.Add("Fahrzeug")
                    newDT.Columns.Add("Nutzung")

                    For Each _row As DataRow In newDT.Rows
                        Try
                            Try
                                ' A missing or unmatched FahrzeugID makes Select or x(0) throw.
                                ' The inner Catch then writes empty strings, so every row ends up
                                ' with both columns filled.
                                Dim x() As DataRow = DSFahrzeuge.Tables(0).Select("ID = " & _row("FahrzeugID"))
                                _row.Item("Fahrzeug") = x(0).Item("Kennzeichen")
                                _row.Item("Nutzung") = x(0).Item("Nutzungsart")
                            Catch
                                _row.Item("Fahrzeug") = ""
                                _row.Item("Nutzung") = ""
                            End Try
                        Catch ex As Exception
                            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
                        End Try
                    Next
                    Me.Reisender.Properties.DataSource = newDT
                    ' The employee chosen in the dialog is selected only while the lookup is
                    ' enabled.
                    If Me.Reisender.Enabled Then _
                        Me.Reisender.EditValue = frm._n
                End If
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Reisender_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reisender.EditValueChanged
        Try
            ' An empty traveller skips all of the updates below.
            If Me.Reisender.EditValue <> "" Then
                ' For an already saved trip, this warns when the newly chosen person's
                ' MitarbeiterArt differs from the status remembered in _status1 for the previous
                ' person.
                If Not ReiseID = 0 AndAlso altAN <> (Me.rgStatus.EditValue = 1) AndAlso Not _status1 = "" Then
                    If _
                    Not (Me.Reisender.GetColumnValue("MitarbeiterArt").ToString) = _status1 Then
                        XtraMessageBox.Show(Me, "Sie haben den Reisenden und dessen Status geändert. Bitte überprüfen Sie Ihre Daten!")
                    End If
                End If

                ' Single quotes are doubled to keep the Select filter valid for names that contain
                ' apostrophes. Each matching row overwrites status, start location and, in variant
                ' 3, both cost centres. With duplicate names the last row wins, and with no match
                ' nothing changes.
                Dim _row As DataRow() = DSMitarbeiter.Tables(0).Select("Name = '" & Replace(Me.Reisender.EditValue.ToString, "'", "''") & "'")
                Dim i As Integer
                For i = 0 To _row.Length - 1
                    If _row(i)("MitarbeiterArt") = "Arbeitnehmer" Then
                        Me.rgStatus.EditValue = 0
                        altAN = True
                        _status1 = "Arbeitnehmer"
                    Else
                        Me.rgStatus.EditValue = 1
                        altAN = False
                        _status1 = "Unternehmer"
                    End If

                    If gl_programmVariante = 3 Then
                        Me.LookUpKoSt1.EditValue = _row(i)("Kost1")
                        Me.LookUpKoSt2.EditValue = _row(i)("Kost2")
                    End If
                    Me.Startort.EditValue = _row(i)("Startort")
                Next

                Dim _fzart As String = ""
                Dim _fznutz As String = ""

                Try
                    ' If reading the Fahrzeug column fails, _fzart stays empty and the code treats
                    ' the person as having no vehicle.
                    _fzart = (CType(sender, LookUpEdit).GetColumnValue("Fahrzeug")).ToString
                Catch
                End Try
                If _fzart <> "" Then
                    Me.Fahrzeugart.Text = "KFZ"
                    Me.Kennzeichen.EditValue = _fzart
                    _fznutz = (CType(sender, LookUpEdit).GetColumnValue("Nutzung")).ToString
                    ' The default index is 2; "Privatfahrzeug" gives 0 and "Dienstfahrzeug" gives
                    ' 1. Unlike AnzeigeFahrtkostenTAB, this branch does not change which controls
                    ' on TabPage3 are enabled.
                    Me.rgFahrzeug.EditValue = 2
                    If _fznutz = "Privatfahrzeug" Then
                        Me.rgFahrzeug.EditValue = 0
                    ElseIf _fznutz = "Dienstfahrzeug" Then
                        Me.rgFahrzeug.EditValue = 1
                    End If
                Else
                    ' With no vehicle, the tab is locked the same way as the fallback in
                    ' AnzeigeFahrtkostenTAB, except the travel-cost buttons are not re-enabled
                    ' here.
                    Me.Fahrzeugart.Text = "KFZ"
                    Me.rgFahrzeug.EditValue = 2
                    Me.WarnungDienstfahrzeug.Visible = True
                    Me.WarnungDienstfahrzeug.Text = "Wählen Sie ein Fahrzeug für die Berechnung!"
                    For Each _ctrl As Control In Me.TabPage3.Controls
                        _ctrl.Enabled = False
                    Next
                    Me.WarnungDienstfahrzeug.Enabled = True
                    Me.FahrtkostenFahrzeugGroup.Enabled = True
                End If

                ' Tab visibility is recomputed after the traveller's status and vehicle have been
                ' set.
                tabsEinblenden()

            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_weiter1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_weiter1.Click
        ReiseSpeichern(False)
    End Sub

    ''' <summary>
    ''' Saves the trip, recomputes tab visibility, then selects the first visible page after index
    ''' 0. If none is visible, the current page stays selected.
    ''' </summary>
    Private Sub Weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Weiter.Click
        ReiseSpeichern(False)
        tabsEinblenden()
        For i As Integer = 1 To Me.XtraTabControl1.TabPages.Count - 1
            If Me.XtraTabControl1.TabPages(i).PageVisible Then
                Me.XtraTabControl1.SelectedTabPage = Me.XtraTabControl1.TabPages(i)
                Exit For
            End If
        Next
    End Sub
End Class
