' Keeps the travel form's receipt amounts in foreign currency and in euros in step with the
' focused row of BelegeGridView, and drives the trip's payout, print, delete, lock and navigation
' commands. The foreign gross, the subtotal and the currency code are the inputs, and the euro
' fields are derived from them by dividing by the row's rate. That rate is read back through
' GetKurs, which other handlers also use. The currency handlers only act while Belegfelder is
' visible. Status changes write to ExistRow and then persist through ReiseSpeichern.
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Waehrung"

    ''' <summary>
    ''' Picks the rate for the chosen currency and the receipt date, stores it and the currency code
    ''' in the focused receipt row, and recomputes the euro gross and subtotal from the foreign
    ''' values.
    ''' </summary>
    Private Sub Waehrung_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Waehrung.EditValueChanged
        Try

            Dim rowsWaehrung() As DataRow
            Dim derKurs As Decimal
            If Belegfelder.Visible Then
                derKurs = 1
                If Waehrung.EditValue <> "EUR" AndAlso Waehrung.Text <> "" Then
                    ' The daily rate table is filtered by the receipt date as a short date string
                    ' plus the currency code. When no row matches, the user is asked for a rate
                    ' through KursAbfrage.
                    rowsWaehrung = DBDaten.DSTageskurse.Tables(0).Select("Datum='" & CDate(Belegdatum.EditValue).ToShortDateString & "' AND Code='" & Waehrung.EditValue & "'")
                    If rowsWaehrung.Length <= 0 Then
                        derKurs = KursAbfrage()
                    Else
                        derKurs = rowsWaehrung(0)("Kurs")
                    End If

                    With BelegeGridView
                        ' The stored foreign gross is only reloaded into the editor when the row's
                        ' saved currency differs from the selected one and the editor text differs
                        ' from the stored amount. These conditions use And, so both sides are
                        ' always evaluated.
                        If .GetRowCellValue(.FocusedRowHandle, "Waehrung").ToString <> Waehrung.Text And BruttoW.Text <> .GetRowCellValue(.FocusedRowHandle, "BetragBruttoW").ToString Then
                            BruttoW.EditValue = CDbl(.GetRowCellValue(.FocusedRowHandle, "BetragBruttoW"))
                        End If

                        If .GetRowCellValue(.FocusedRowHandle, "Waehrung").ToString <> Waehrung.Text And Brutto.Text <> .GetRowCellValue(.FocusedRowHandle, "BetragBrutto").ToString Then
                            Brutto.EditValue = CDbl(.GetRowCellValue(.FocusedRowHandle, "BetragBrutto"))
                        End If

                        'Zw.Summe
                        Zwischensumme.EditValue = CDbl(BruttoW.EditValue) - CDbl(AbzugFrühstückW.EditValue) - CDbl(AbzugSonstigesW.EditValue)
                        If Waehrung.Text = "" Then Waehrung.Text = "EUR"

                        .SetRowCellValue(.FocusedRowHandle, "Kurs", derKurs)
                        .SetRowCellValue(.FocusedRowHandle, "Waehrung", Waehrung.Text)
                        ' The rate counts foreign units per euro, so the euro amount is the
                        ' foreign amount divided by it. For example, 110 with a rate of 1.10 gives
                        ' 100.00.
                        Brutto.EditValue = FormatNumber(BruttoW.EditValue / derKurs, 2)
                        ZwischensummeEUR.EditValue = FormatNumber(Zwischensumme.EditValue / derKurs, 2)
                    End With
                Else
                    With BelegeGridView
                        ' For EUR the rate is always 1, so both euro fields just take the foreign
                        ' values.
                        .SetRowCellValue(.FocusedRowHandle, "Kurs", 1)
                        .SetRowCellValue(.FocusedRowHandle, "Waehrung", Waehrung.Text)
                    End With

                    Brutto.EditValue = FormatNumber(BruttoW.EditValue, 2)
                    ' The euro subtotal is the foreign gross minus the breakfast and other
                    ' deductions, taken at a rate of 1.
                    ZwischensummeEUR.EditValue = FormatNumber(CDbl(BruttoW.EditValue) - CDbl(AbzugFrühstückW.EditValue) - CDbl(AbzugSonstigesW.EditValue), 2)
                End If
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the rate entry dialog for the current currency, subtotal and receipt date, then looks
    ''' the rate up again in the daily rate table. Every path either recurses or returns a stored
    ''' rate, so the dialog keeps reappearing, even after Cancel, until a rate for that date and
    ''' currency exists.
    ''' </summary>
    Private Function KursAbfrage() As Decimal
        Dim derKurs As Decimal
        Dim KA As New KurseAbfrage(Waehrung.EditValue, Zwischensumme.Text, CDate(Belegdatum.EditValue))
        derKurs = 1
        Dim rowsWaehrung() As DataRow

        If KA.ShowDialog = DialogResult.OK Then
            rowsWaehrung = DBDaten.DSTageskurse.Tables(0).Select("Datum='" & CDate(Belegdatum.EditValue).ToShortDateString & "' AND Code='" & Waehrung.EditValue & "'")
            If rowsWaehrung.Length <= 0 Then
                derKurs = KursAbfrage()
            Else
                derKurs = rowsWaehrung(0)("Kurs")
            End If
        Else
            derKurs = KursAbfrage()
        End If

        Return derKurs
    End Function

    ''' <summary>
    ''' Writes a typed foreign gross into the focused receipt row and recalculates the dependent
    ''' values. Text that cannot be converted to Decimal stops the handler with a format message,
    ''' and nothing is written to the row.
    ''' </summary>
    Private Sub BruttoW_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BruttoW.EditValueChanged
        Try

            Dim derKurs As Decimal
            Dim bw As Decimal
            derKurs = GetKurs()

            If Belegfelder.Visible Then
                With BelegeGridView
                    If BruttoW.Text <> "" Then
                        Try
                            bw = CDec(BruttoW.Text)
                        Catch ex As Exception
                            XtraMessageBox.Show(Me, "Sie müssen den Betrag im korrekten Format eingeben!")
                            Exit Sub
                        End Try

                        ' When the row has no foreign gross yet, it is seeded. For a EUR row it
                        ' takes the euro gross, because the two are equal at rate 1. Otherwise it
                        ' starts at 0.
                        Select Case IsDBNull(.GetRowCellValue(.FocusedRowHandle, "BetragBruttoW"))

                            Case True
                                If toDec(.GetRowCellValue(.FocusedRowHandle, "BetragBrutto")) <> 0 Then
                                    If .GetRowCellValue(.FocusedRowHandle, "Waehrung") = "EUR" Then
                                        .SetRowCellValue(.FocusedRowHandle, "BetragBruttoW", .GetRowCellValue(.FocusedRowHandle, "BetragBrutto"))
                                        BruttoW.Text = CStr(.GetRowCellValue(.FocusedRowHandle, "BetragBruttoW"))
                                    Else
                                        .SetRowCellValue(.FocusedRowHandle, "BetragBruttoW", 0)
                                    End If
                                Else
                                    .SetRowCellValue(.FocusedRowHandle, "BetragBruttoW", 0)
                                End If

                            Case False
                                ' The update runs only when the amount really differs from the
                                ' stored one. This stops a repeated EditValueChanged from firing
                                ' the tax and document-type handlers again.
                                If toDec(.GetRowCellValue(.FocusedRowHandle, "BetragBruttoW")) <> toDec(BruttoW.Text) Then
                                    ' This flag makes BruttoW_Leave rerun the breakfast
                                    ' calculation once, when the user leaves the field after a
                                    ' real change.
                                    _bruttochange = True
                                    .SetRowCellValue(.FocusedRowHandle, "BetragBruttoW", toDec(BruttoW.Text))
                                    Brutto.EditValue = BruttoW.EditValue / derKurs

                                    ' The tax handler and the document-type handler are called
                                    ' directly after the row and the euro gross are updated, so
                                    ' they work from the new amount.
                                    VorsteuerProzent_EditValueChanged(VorsteuerProzent, New EventArgs)
                                    Belegart_EditValueChanged(Belegart, EventArgs.Empty)
                                End If
                        End Select
                    End If
                End With
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' An empty amount only triggers a reminder, and focus is not kept in the field. The breakfast
    ''' recalculation runs at most once for each change, because the flag is cleared before the
    ''' call.
    ''' </summary>
    Private Sub BruttoW_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BruttoW.Leave
        Try
            If BruttoW.Text = "" Then
                XtraMessageBox.Show(Me, "Bitte geben Sie einen Betrag ein!")
                Exit Sub
            End If
            If Belegfelder.Visible Then
                With BelegeGridView
                    If _bruttochange Then
                        _bruttochange = False
                        FrühstückBerechnen_Click(Me, EventArgs.Empty)
                    End If

                End With
            End If
            BruttoW.Refresh()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BruttoW_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles BruttoW.Validating
        Try
            ' Normalises the entry to two decimal places in the current culture's number format.
            ' For example, 12.5 becomes 12.50.
            BruttoW.EditValue = FormatNumber(toDec(BruttoW.EditValue), 2)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the rate from the focused receipt row. A DBNull, non-numeric or zero rate yields 1, so
    ''' the divisions that use this result never divide by zero.
    ''' </summary>
    Private Function GetKurs() As Decimal
        Dim derKurs As Decimal
        derKurs = 1

        If Not IsDBNull(BelegeGridView.GetRowCellValue(BelegeGridView.FocusedRowHandle, "Kurs")) Then
            If IsNumeric(BelegeGridView.GetRowCellValue(BelegeGridView.FocusedRowHandle, "Kurs")) Then
                derKurs = BelegeGridView.GetRowCellValue(BelegeGridView.FocusedRowHandle, "Kurs")
            End If
        End If
        If derKurs = 0 Then
            derKurs = 1
        End If
        Return derKurs
    End Function

    ''' <summary>
    ''' Keeps the euro subtotal equal to the foreign subtotal divided by the row's rate. For
    ''' example, 55 at a rate of 1.10 gives 50.
    ''' </summary>
    Private Sub Zwischensumme_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zwischensumme.EditValueChanged
        Dim derKurs As Decimal
        derKurs = GetKurs()

        Try
            ZwischensummeEUR.EditValue = Zwischensumme.EditValue / derKurs
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Auszahlungen"


    Private Sub btn_Save_Abrechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save_Abrechnung.Click
        AuszahlungSpeichern()
    End Sub


    ''' <summary>
    ''' Checks the first seven tab pages from the last one to the first and selects the highest one
    ''' that is visible. For example, with pages 7 and 6 hidden, page 5 is selected.
    ''' </summary>
    Private Sub btn_ret_Abrechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ret_Abrechnung.Click
        For i = 7 To 1 Step -1
            If XtraTabControl1.TabPages(i - 1).PageVisible Then

                XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(i - 1)
                Exit For
            End If
        Next
    End Sub

    Private Sub btn_Abrechnung_Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abrechnung_Neu.Click
        AuszahlungNeu_Click()
    End Sub

    Private Sub btn_Abrechnung_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abrechnung_Delete.Click
        AuszahlungDelete_Click()
    End Sub

    Private Sub btn_Abrechnung_DeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abrechnung_DeleteAll.Click
        AuszahlungDeleteAll_Click()
    End Sub

    ''' <summary>
    ''' Only edits made while the BetragBrutto column has focus trigger the payout evaluation. The
    ''' check uses the focused column, not the column in the event arguments.
    ''' </summary>
    Private Sub AuszahlungGridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles AuszahlungGridView.CellValueChanged

        Dim view As GridView = sender
        Try
            With view
                If .FocusedColumn.FieldName = "BetragBrutto" Then auswertungBerechnen()
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Events BarItems"

    Private Sub bbiVorschau_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVorschau.ItemClick
        Vorschau()
    End Sub

    ''' <summary>
    ''' A trip that has not been saved yet, with ReiseID 0, is saved first. If that save fails, no
    ''' preview is produced.
    ''' </summary>
    Private Sub Vorschau()
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        reiseDrucken(True, True, True, Tätigkeitsbericht.Checked, True, True)
    End Sub

    Private Sub bbiAbrechnung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbrechnung.ItemClick
        PrintReisen()
    End Sub

    Private Sub bbiDruck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        ' This call differs from the preview call only in its fifth argument, which is False here
        ' instead of True.
        reiseDrucken(True, True, True, Tätigkeitsbericht.Checked, False, True)
    End Sub

    Private Sub RibbonPageGroup_Ausgabe_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Ausgabe.CaptionButtonClick
        Vorschau()
    End Sub

    Private Sub bbiSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSave.ItemClick
        ReiseSpeichern(False)
    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelete.ItemClick
        Try

            Dim Row As DataRow
            ' With the user system on, deletion is allowed if the trip's traveller appears in the
            ' user's comma-and-space separated owner list, if the user holds the ReiGenehmigen
            ' right, or if the user is that traveller.
            If Daten.ConnLog Then
                If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), ExistRow("Reisender").ToString) < 0 Then
                    If Not DBDaten.CheckZugriff("ReiGenehmigen") Then
                        If ExistRow("Reisender").ToString <> UserLog.Reisender.ToString Then
                            XtraMessageBox.Show(Me, "Für diese Reisekostenabrechnung haben Sie keine Berechtigung!")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' A locked trip cannot be deleted by a non-admin. An admin is warned first and then
            ' gets the normal confirmation prompt.
            If CBool(ExistRow("gesperrt")) Then
                If Not UserLog.IstAdmin Then
                    XtraMessageBox.Show(Me, "Eine abgeschlossene Reise kann nicht gelöscht werden!")
                    Exit Sub
                Else
                    XtraMessageBox.Show(Me, "Eine abgeschlossene Reise kann nicht gelöscht werden!" & vbCrLf & "Da Sie aber Administratorrechte besitzen, werden Sie jetzt danach gefragt.")
                End If

            End If
            If XtraMessageBox.Show(Me, "Möchten Sie die Reise wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.OKCancel) <> DialogResult.OK Then
                Exit Sub
            End If

            If ReiseID > 0 Then
                Dim rowSelect() As DataRow
                ' Every row of the trip dataset with this ReiseID is marked deleted. The deletions
                ' only reach storage through the Update_DSReisen call that follows.
                rowSelect = DBDaten.DSReisen.Tables(0).Select("Reiseid = " & CInt(ExistRow("ReiseID")))
                Dim i As Integer
                For i = 0 To rowSelect.Length - 1
                    Row = rowSelect(i)
                    Row.Delete()
                Next
            End If

            DBDaten.Update_DSReisen(True)

            ' The main form is reloaded so that the deleted trip disappears from its list before
            ' this form closes.
            MainForm.Form1_Load(Me, EventArgs.Empty)
            bCheckOnClose = False
            Me.Close()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub bbiZurück_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZurück.ItemClick
        Try

            Dim ZurückChecken As Boolean = False
            Dim zurückSetzen As Boolean = False

            ' Decides whether reopening needs a code. ReiZurück allows it freely. ReiZurueck24
            ' allows it freely within 24 hours of closing. ReiZurueckCode requires the reset code.
            ' For example, a trip closed at 10:00 and reopened at 09:00 the next day is 23 hours
            ' old, so it is inside the 24-hour window.
            If DBDaten.CheckZugriff("ReiZurück") Then
                ZurückChecken = False
            Else
                If DBDaten.CheckZugriff("ReiZurueck24") AndAlso DateDiff(DateInterval.Hour, CDate(ExistRow("x_abgeschlossen")), Date.Now) <= 24 Then
                    bbiZurück.Visibility = BarItemVisibility.Always
                    ZurückChecken = False

                ElseIf DBDaten.CheckZugriff("ReiZurueckCode") Then
                    ZurückChecken = True
                ElseIf ConnLog Then
                    ' Without the user system reopening stays open to everyone, as the button is.
                    Exit Sub
                End If
            End If
            If ZurückChecken Then
                ' The reset code the user enters is compared with the value ReiseCode derives from
                ' the trip's closing timestamp. Any other value leaves the trip locked.
                Dim iDate As Integer = CInt(toDec(InputBox("Geben Sie den Rücksetz-Code ein:", "Status zurücksetzen")))

                If iDate = ReiseCode(CDate(ExistRow("x_abgeschlossen"))) Then
                    zurückSetzen = True
                Else
                    XtraMessageBox.Show(Me, "Der Code ist falsch!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                zurückSetzen = True
            End If

            If zurückSetzen Then
                Status.Caption = "angelegt"
                beiStatus.EditValue = "angelegt"

                bbiStatus.Caption = "ENTWURF"
                bbiStatus.Visibility = BarItemVisibility.Always
                bbiStatusAbgeschl.Visibility = BarItemVisibility.Never

                ' Reopening also clears the export flags, so the trip counts as not exported again
                ' once it is saved.
                ExistRow("gesperrt") = False
                ExistRow("exportiert") = False
                ExistRow("FibuExport") = False

                ReiseSpeichern(False)
            End If

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub bbiAbschließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschließen.ItemClick
        Try
            Status.Caption = "abgeschlossen"
            beiStatus.EditValue = "abgeschlossen"

            bbiStatus.Caption = "fertig"
            bbiStatus.Visibility = BarItemVisibility.Never
            bbiStatusAbgeschl.Visibility = BarItemVisibility.Always

            ExistRow("gesperrt") = True
            ' The closing timestamp stored here is the time that bbiZurück later uses for the
            ' 24-hour window and the reset code.
            ExistRow("x_abgeschlossen") = DateTime.Now

            ' An automatic number is only assigned when automatic numbering is enabled and the
            ' trip has no Belegnummer. The number is taken from the trip's start year, and
            ' SetAutonummer is called right after GetAutoNummer with the same year.
            If gl_autonummer Then
                If toStr(ExistRow("Belegnummer")) = "" Then
                    BelegnummerDATEV.EditValue = GetAutoNummer(CDate(BeginnDatum.EditValue).Year)
                    SetAutonummer(CDate(BeginnDatum.EditValue).Year)
                End If
            End If
            ReiseSpeichern(False)
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub bbiBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBack.ItemClick
        With MainForm.GridView1
            Dim iID As Integer
            ' In Visual Basic, CInt(True) is -1, so this condition skips the move while a group
            ' row has focus. It also skips the move when the main grid has no data rows.
            If Not CInt(.IsGroupRow(.FocusedRowHandle)) = -1 And .DataRowCount > 0 Then
                bInMove = True
                ' Hiding Belegfelder makes the currency and amount handlers in this file do
                ' nothing while Reisen_Load refills the form for the previous trip.
                Belegfelder.Visible = False
                MainForm.GridView1.FocusedRowHandle = MainForm.GridView1.FocusedRowHandle - 1
                _status1 = ""

                iID = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))
                ReiseID = iID
                Reisen_Load(Me, New System.EventArgs)
                bInMove = False
            End If
        End With
    End Sub

    Private Sub bbiForward_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiForward.ItemClick
        With MainForm.GridView1
            Dim iID As Integer
            ' This works like bbiBack, but moves focus to the next row of the main grid.
            If Not CInt(.IsGroupRow(.FocusedRowHandle)) = -1 And .DataRowCount > 0 Then
                bInMove = True
                Belegfelder.Visible = False
                MainForm.GridView1.FocusedRowHandle = MainForm.GridView1.FocusedRowHandle + 1
                _status1 = ""

                iID = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))
                ReiseID = iID
                Reisen_Load(Me, New System.EventArgs)
                bInMove = False
            End If
        End With
    End Sub

#End Region

End Class
