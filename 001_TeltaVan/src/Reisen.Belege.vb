' Handles the receipt (Beleg) editor of the Reisen form. Clicking a row in BelegeGridView copies
' that row's values into the edit fields, and edits in those fields are written back into the
' focused grid row. Amounts in the receipt currency are divided by the rate from GetKurs to get
' euro values, and Vorsteuer is taken out of the euro gross. The flag bInBelChange keeps
' VorsteuerProzent_EditValueChanged from writing back while the click handler fills the fields.
' binLeave and cBelegdatumTab let Belegdatum_Leave repeat a Tab or Shift+Tab after its date checks
' without re-entering itself.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports TeltaVan.Visitenkarten

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variablen"

#Region "Belege"

    ''' <summary>
    ''' Copies the focused receipt row into the edit controls and derives the dependent totals from
    ''' it. Empty cells are read as 0, and an empty Datum is read as today.
    ''' </summary>
    Private Sub BelegeGridView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BelegeGridView.Click
        Try
            With BelegeGridView
                If Not .IsGroupRow(.FocusedRowHandle) = -1 And .RowCount > 0 Then
                    ' Set before any EditValue is assigned, so VorsteuerProzent_EditValueChanged
                    ' returns at once instead of writing half-loaded values back into the row.
                    ' Both the normal path and the Catch clear it again.
                    bInBelChange = True
                    Belegfelder.Visible = True
                    Belegart.Visible = True
                    VorsteuerProzent.Visible = True
                    ' Saving is only enabled when btn_belege_neu is enabled.
                    BelegSpeichernSchließen.Enabled = btn_belege_neu.Enabled

                    ' A missing or zero Kurs counts as 1, as in GetKurs.
                    Dim decKurs As Decimal = GetKurs()
                    Belegnummer.Text = .GetRowCellValue(.FocusedRowHandle, "Belegnummer").ToString
                    Belegdatum.EditValue = IIf(.GetRowCellValue(.FocusedRowHandle, "Datum").ToString = "", Date.Today, .GetRowCellValue(.FocusedRowHandle, "Datum"))
                    VorsteuerProzent.EditValue = Format(IIf(.GetRowCellValue(.FocusedRowHandle, "VorsteuerProzent").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "VorsteuerProzent")), "Standard")
                    VorsteuerBetrag.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "Vorsteuer").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "Vorsteuer")))
                    Belegart.EditValue = .GetRowCellValue(.FocusedRowHandle, "Art").ToString
                    'Abzug Frühstück
                    If toStr(DBDaten.DSBelegarten.Tables(0).Select("Belegart='" & Belegart.Text & "'")(0)("Kostenart")) = "Übernachtung" Then
                        ' AbzugFrühstück is stored in euros and shown in the receipt currency, so
                        ' it is multiplied by the rate. For example, 10 at Kurs 1.5 shows 15.
                        AbzugFrühstückW.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück"))) * decKurs
                        AbzugFrühstückW.Visible = True
                        ' A flat-rate deduction is read-only. A DBNull flag counts as not
                        ' flat-rate.
                        If IIf(Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "PauschaleAbzugFrühstück")), CBool(.GetRowCellValue(.FocusedRowHandle, "PauschaleAbzugFrühstück")), False) = True Then
                            'pauschal
                            AbzugFrühstückW.Properties.ReadOnly = True
                        Else
                            'einzeln
                            Dim decFrühstück As Decimal = toDec(.GetRowCellValue(.FocusedRowHandle, "WertF")) + toDec(.GetRowCellValue(.FocusedRowHandle, "WertM")) + toDec(.GetRowCellValue(.FocusedRowHandle, "WertA"))
                            ' With individual meals, the field is locked whenever WertF, WertM and
                            ' WertA add up to something other than 0. It is editable only when all
                            ' three are empty or zero.
                            If decFrühstück <> 0 Then
                                AbzugFrühstückW.Properties.ReadOnly = True
                            Else
                                AbzugFrühstückW.Properties.ReadOnly = False
                            End If
                        End If
                        FrühstückBerechnen.Visible = True
                        Label2.Visible = True
                    Else
                        ' Non-overnight receipts carry no breakfast deduction, so the field is
                        ' zeroed and hidden together with its button and label.
                        AbzugFrühstückW.EditValue = 0.0
                        AbzugFrühstückW.Visible = False
                        FrühstückBerechnen.Visible = False
                        Label2.Visible = False
                    End If
                    'Betrag Brutto
                    Brutto.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "BetragBrutto").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "BetragBrutto")))
                    ' Brutto holds the euro gross and BruttoW the gross in the receipt currency.
                    ' AbzugSonstiges is scaled by the rate like the breakfast deduction, and then
                    ' both are subtracted from BruttoW.
                    BruttoW.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "BetragBruttoW").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "BetragBruttoW")))
                    'Abzug Sonstiges
                    AbzugSonstigesW.EditValue = (CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "AbzugSonstiges").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AbzugSonstiges"))) * decKurs)
                    'Zwischensumme
                    Zwischensumme.EditValue = BruttoW.Text - AbzugFrühstückW.Text - AbzugSonstigesW.Text
                    ' Example: BruttoW 230, breakfast 15 and other deductions 0 give Zwischensumme
                    ' 215, which at Kurs 1.5 is 143.33 in euros. If the division fails,
                    ' ZwischensummeEUR keeps its old value. Netto then subtracts the euro
                    ' Vorsteuer from this subtotal.
                    Try
                        ZwischensummeEUR.EditValue = Zwischensumme.EditValue / decKurs
                    Catch
                    End Try
                    'Netto
                    Netto.EditValue = ZwischensummeEUR.Text - VorsteuerBetrag.Text
                    'weiter
                    Waehrung.EditValue = .GetRowCellValue(.FocusedRowHandle, "Waehrung")
                    Zahlung.EditValue = .GetRowCellValue(.FocusedRowHandle, "Zahlung").ToString
                    Bemerkung.Text = .GetRowCellValue(.FocusedRowHandle, "Bemerkung").ToString
                End If
            End With

            ' Focus moves to the receipt number even when the focused row was not loaded.
            Belegnummer.Focus()

            bInBelChange = False
        Catch ex As Exception
            bInBelChange = False
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to a change of receipt type. The comparison with the row's current Art makes it do
    ''' nothing while the click handler loads a row or when the value is reset after a refused
    ''' prompt. A zero BruttoW also skips the change.
    ''' </summary>
    Private Sub Belegart_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Belegart.EditValueChanged
        Try
            Dim decKurs As Decimal = GetKurs()

            If Belegfelder.Visible Then
                'Übernachtung je Tag nur einmal
                With BelegeGridView
                    If Not .GetRowCellValue(.FocusedRowHandle, "Art").ToString = Belegart.Text And toDec(BruttoW.Text) <> 0 Then
                        Dim rRows() As DataRow = DBDaten.DSBelegarten.Tables(0).Select("Belegart='" & Belegart.Text & "'")
                        If rRows.Length > 0 AndAlso toStr(rRows(0)("Kostenart")) = "Übernachtung" Then
                            'neu
                            Dim bHatÜbernachtung As Boolean
                            ' Scans all receipts of this trip on the same date, compared as short
                            ' date text. Each Art is mapped to its Kostenart, so any type booked
                            ' as Übernachtung counts. Arts unknown to DSBelegarten are skipped.
                            For Each r As DataRow In DBDaten.DSReisen_Belege.Tables(0).Select("ReiseID=" & ReiseID & " AND Datum='" & CDate(Belegdatum.EditValue).ToShortDateString & "'")
                                If DBDaten.DSBelegarten.Tables(0).Select("Belegart='" & toStr(r("Art")) & "'").Length > 0 Then
                                    If toStr(DBDaten.DSBelegarten.Tables(0).Select("Belegart='" & toStr(r("Art")) & "'")(0)("Kostenart")) = "Übernachtung" Then
                                        bHatÜbernachtung = True
                                    End If
                                End If
                            Next
                            If bHatÜbernachtung Then
                                If XtraMessageBox.Show(Me, "Für das eingegebene Datum ist bereits eine Übernachtung vorhanden." + Chr(13) + Chr(10) + "Trotzdem eintragen?", "Aktion bestätigen", MessageBoxButtons.YesNo) = DialogResult.No Then
                                    ' Declining restores the row's old Art. The resulting
                                    ' EditValueChanged finds Art unchanged and does nothing, so
                                    ' the row keeps its previous type.
                                    Belegart.EditValue = .GetRowCellValue(.FocusedRowHandle, "Art").ToString
                                    Exit Sub
                                End If
                            End If

                            AbzugFrühstückW.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück"))) * decKurs
                            AbzugFrühstückW.Visible = True
                            Label2.Visible = True
                            FrühstückBerechnen.Visible = True
                        Else
                            ' Switching to a non-overnight type clears the breakfast deduction and
                            ' the Anreise and Abreise cells, both in the row and in the editor.
                            AbzugFrühstückW.EditValue = 0.0
                            .SetRowCellValue(.FocusedRowHandle, "AbzugFrühstück", 0D)
                            .SetRowCellValue(.FocusedRowHandle, "Anreise", "")
                            .SetRowCellValue(.FocusedRowHandle, "Abreise", "")
                            AbzugFrühstückW.Visible = False
                            Label2.Visible = False
                            FrühstückBerechnen.Visible = False
                        End If
                        ' The new type is written only after the overnight checks, so a refused
                        ' prompt leaves the row untouched. The Vorsteuer handler is then called
                        ' directly to recompute subtotal, tax and net.
                        .SetRowCellValue(.FocusedRowHandle, "Art", Belegart.Text)
                        VorsteuerProzent_EditValueChanged(VorsteuerProzent, New System.EventArgs)
                    End If
                End With
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the editor amounts back to the focused row and recomputes the tax. Vorsteuer is the
    ''' tax contained in the euro gross, Brutto × (p/100)/(1 + p/100), so Brutto 119 at 19 gives 119
    ''' × 0.19/1.19 = 19. Netto subtracts it from the ZwischensummeEUR currently shown, which this
    ''' method does not recompute.
    ''' </summary>
    Private Sub VorsteuerProzent_EditValueChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles VorsteuerProzent.EditValueChanged
        If bInBelChange Then Exit Sub

        Try
            If Belegfelder.Visible Then
                With BelegeGridView
                    ' The gross values are compared with the row as text and written only when
                    ' they differ.
                    If Not Brutto.Text = .GetRowCellValue(.FocusedRowHandle, "BetragBrutto").ToString Then
                        .SetRowCellValue(.FocusedRowHandle, "BetragBrutto", CDec(Brutto.EditValue))
                    End If
                    If Not BruttoW.Text = .GetRowCellValue(.FocusedRowHandle, "BetragBruttoW").ToString Then
                        .SetRowCellValue(.FocusedRowHandle, "BetragBruttoW", CDec(BruttoW.EditValue))
                    End If

                    Zwischensumme.EditValue = CDbl(BruttoW.EditValue) - CDbl(AbzugFrühstückW.EditValue) - CDbl(AbzugSonstigesW.EditValue)
                    ' An empty percentage is replaced by 0 before it is stored and used in the
                    ' formula.
                    If VorsteuerProzent.Text = "" Then VorsteuerProzent.Text = 0
                    .SetRowCellValue(.FocusedRowHandle, "VorsteuerProzent", VorsteuerProzent.Text)

                    VorsteuerBetrag.EditValue = CDbl(Brutto.EditValue) * ((VorsteuerProzent.Text / 100) / (1 + VorsteuerProzent.Text / 100))
                    .SetRowCellValue(.FocusedRowHandle, "Vorsteuer", CDec(VorsteuerBetrag.Text))

                    Netto.EditValue = CDbl(ZwischensummeEUR.EditValue) - CDbl(VorsteuerBetrag.EditValue)

                    ' auswertungBerechnen runs last, after the row holds the new gross, percentage
                    ' and tax.
                    auswertungBerechnen()
                End With
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the date when the field is left and writes it to the row. While binLeave is set, a
    ''' Leave raised by this code's own focus moves or by the deletion in CheckBelegdatum is
    ''' ignored.
    ''' </summary>
    Private Sub Belegdatum_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Belegdatum.Leave
        Try
            If binLeave Then Exit Sub
            If Belegfelder.Visible Then
                With BelegeGridView
                    If Not CheckBelegdatum() Then
                        cBelegdatumTab = ""
                        Exit Sub
                    End If

                    ' Dates at or before OLE Automation day 2 (1 January 1900) are treated as
                    ' empty and are not written to the row.
                    If CDate(Belegdatum.EditValue).ToOADate > 2 Then
                        .SetRowCellValue(.FocusedRowHandle, "Datum", IIf(CDate(Belegdatum.EditValue).ToOADate < 2, "", CDate(Belegdatum.EditValue)))
                    End If

                    ' If the field was left with Tab or Shift+Tab, focus is moved again in that
                    ' direction from the active control. binLeave is held meanwhile so the nested
                    ' Leave returns at once, and the recorded key is cleared afterwards.
                    If cBelegdatumTab <> "" Then
                        If cBelegdatumTab = "TabShift" Then
                            binLeave = True
                            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                        ElseIf cBelegdatumTab = "Tab" Then
                            binLeave = True
                            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                        End If

                        cBelegdatumTab = ""
                        binLeave = False
                    End If
                End With
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Records whether Tab or Shift+Tab caused the coming Leave, and any other key clears the
    ''' record. PreviewKeyDown runs before the focus change, so Belegdatum_Leave can read it.
    ''' </summary>
    Private Sub Belegdatum_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles Belegdatum.PreviewKeyDown
        cBelegdatumTab = ""
        If e.KeyCode = Keys.Tab Then
            If e.Modifiers = Keys.Shift Then
                cBelegdatumTab = "TabShift"
            Else
                cBelegdatumTab = "Tab"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns False when the user rejects the date, after the receipt has been deleted through
    ''' btn_belege_delete_Click, and True otherwise. An exception shows its message and then falls
    ''' through to the Boolean default False.
    ''' </summary>
    Private Function CheckBelegdatum() As Boolean
        Try
            With BelegeGridView
                If CDate(Belegdatum.EditValue).ToOADate > 2 Then
                    ' The trip period runs from BeginnDatum to EndeDatum inclusive. An empty or
                    ' near-zero date skips all checks and counts as valid.
                    If CDate(Belegdatum.EditValue) < CDate(BeginnDatum.EditValue) Or CDate(Belegdatum.EditValue) > CDate(EndeDatum.EditValue) Then
                        If XtraMessageBox.Show(Me, "Das gewählte Datum liegt nicht im Reisezeitraum." + Chr(13) + Chr(10) + "Trotzdem eintragen?", "Aktion bestätigen", MessageBoxButtons.YesNo) = DialogResult.No Then
                            ' binLeave is set before deleting, so a Leave raised during the
                            ' deletion is ignored.
                            binLeave = True
                            btn_belege_delete_Click(Me, EventArgs.Empty)
                            Return False
                        End If
                    Else
                        cBelegdatumTab = ""
                    End If

                    'Datum neu
                    Dim rRows() As DataRow = DBDaten.DSBelegarten.Tables(0).Select("Belegart='" & Belegart.Text & "'")
                    If rRows.Length > 0 AndAlso toStr(rRows(0)("Kostenart")) = "Übernachtung" Then
                        Dim bHatÜbernachtung As Boolean
                        Dim count As Integer = 0
                        ' Unlike Belegart_EditValueChanged, this match uses the literal Art
                        ' 'Übernachtung' instead of the Kostenart. It needs more than one matching
                        ' row, so a single receipt for the date passes without a prompt.
                        For Each r As DataRow In DBDaten.DSReisen_Belege.Tables(0).Select("ReiseID=" & ReiseID & " AND Art='Übernachtung' AND Datum='" & CDate(Belegdatum.EditValue).ToShortDateString & "'")
                            count += 1
                        Next
                        If count > 1 Then
                            bHatÜbernachtung = True
                        End If
                        If bHatÜbernachtung Then
                            If XtraMessageBox.Show(Me, "Für das eingegebene Datum ist bereits eine Übernachtung vorhanden." + Chr(13) + Chr(10) + "Trotzdem eintragen?", "Aktion bestätigen", MessageBoxButtons.YesNo) = DialogResult.No Then
                                btn_belege_delete_Click(Me, EventArgs.Empty)
                                Return False
                            End If
                        End If
                    End If
                End If
            End With

            Return True
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Function

    ''' <summary>
    ''' Writes the euro gross to the row as soon as the text parses as Decimal. Unparsable text
    ''' shows a format warning and leaves the row unchanged.
    ''' </summary>
    Private Sub Brutto_EditValueChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Brutto.EditValueChanged
        Try
            If Belegfelder.Visible Then
                With BelegeGridView
                    Dim bruttoText As Decimal
                    Try
                        bruttoText = CDec(Brutto.Text)
                    Catch exBrutto As Exception
                        XtraMessageBox.Show(Me, "Sie müssen den Betrag im korrekten Format eingeben!")
                        Exit Sub
                    End Try
                    ' Writing only on a real difference avoids setting the cell to the value it
                    ' already holds.
                    If toDec(.GetRowCellValue(.FocusedRowHandle, "BetragBrutto")) <> CDec(Brutto.Text) Then
                        .SetRowCellValue(.FocusedRowHandle, "BetragBrutto", CDec(Brutto.Text))
                    End If
                End With
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#End Region

End Class
