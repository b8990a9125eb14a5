' Computes the trip settlement totals and checks the per-day meal allowance and meal-provision
' grids of the travel form. auswertungBerechnen gets each amount from Berechnungen for the current
' ReiseID, writes it into ExistRow and shows it formatted with the _whrg currency text, then
' derives the reimbursement and payout totals. The grid handlers first commit pending edits. They
' reject dates outside the trip or already used, and cap the allowance at the value from
' berechnePauschalenCheck. Meal checkboxes are copied into their data columns, and
' SetVerpflPauschaleKuerzung turns the meal flags into a reduction on the allowance row with the
' same date. Edits in these grids trigger recalculation, so auswertungBerechnen runs repeatedly as
' the user works.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting


Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Does nothing while DSOpen is True. Otherwise each amount follows the same three steps:
    ''' compute it, store it in the matching ExistRow column, and show it in its label. Labels whose
    ''' format starts with "- " show a literal minus because that amount is subtracted in the
    ''' payout, while the stored value keeps its own sign. Some variants (pauschalbesteuert,
    ''' direktbesteuert, offiziell) are only stored in the row and never shown.
    ''' </summary>
    Private Sub auswertungBerechnen()
        Try

            ' DataRow is a reference type, so writing to this local changes the row held by
            ' Me.ExistRow.
            Dim ExistRow As DataRow = Me.ExistRow

            Dim dAbzüge, dBelege, dBelegeDienstlich, dKilometer, dSachbezüge, _
                dVerpflegung, dVorschuss, dVerpflKuerzung, dUebernachtung As Decimal

            If Not DSOpen Then

                ' The period labels join the date editor's value with the separate time editor's
                ' value.
                Me.AuswertungVon.Text = CDate(Me.BeginnDatum.EditValue).ToShortDateString & " " & Me.BeginnUhrzeit.Time.ToShortTimeString & " Uhr"
                Me.AuswertungBis.Text = CDate(Me.EndeDatum.EditValue).ToShortDateString & " " & Me.EndeUhrzeit.Time.ToShortTimeString & " Uhr"

                dBelege = Berechnungen.berechneBelege(ReiseID, False)
                ExistRow.Item("Belege") = dBelege
                Me.AuswertungBelege.Text = Format(dBelege, "#,##0.00 " & _whrg.ToString)


                ' The True flag gives the business part of the receipts, which is shown as a
                ' deduction and subtracted from the payout only.
                dBelegeDienstlich = Berechnungen.berechneBelege(ReiseID, True)
                ExistRow.Item("belegeDienstlich") = dBelegeDienstlich
                Me.AuswertungDienstlich.Text = Format(dBelegeDienstlich, "- #,##0.00 " & _whrg.ToString)


                dAbzüge = Berechnungen.berechneAbzüge(ReiseID)
                ExistRow.Item("Abzüge") = dAbzüge
                Me.AuswertungAbzüge.Text = Format(dAbzüge, "- #,##0.00 " & _whrg.ToString)

                dVerpflegung = Berechnungen.berechneVerpflegung(ReiseID, False)
                ExistRow.Item("Verpflegung") = dVerpflegung
                Me.AuswertungVerpflegung.Text = Format(dVerpflegung, "#,##0.00 " & _whrg.ToString)

                ExistRow.Item("verpflegungPauschalbesteuert") = Berechnungen.berechneVerpflegung(ReiseID, True)

                ExistRow.Item("VerpflegungDirektbesteuert") = Berechnungen.berechneVerpflegungDirektbesteuert(ReiseID)

                ' bVor2014 is passed on to both the reduction and the non-cash benefit
                ' calculation.
                dVerpflKuerzung = Berechnungen.berechneVerpflKuerzung(ReiseID, bVor2014)
                ExistRow.Item("VerpflPauschKuerzung") = dVerpflKuerzung
                Me.AuswertungKuerzung.Text = Format(dVerpflKuerzung, "- #,##0.00 " & _whrg.ToString)

                dUebernachtung = Berechnungen.berechneÜbernachtung(ReiseID, False)
                ExistRow.Item("Übernachtung") = dUebernachtung
                Me.AuswertungÜbernachtung.Text = Format(dUebernachtung, "#,##0.00 " & _whrg.ToString)

                ExistRow.Item("übernachtungOffiziell") = Berechnungen.berechneÜbernachtung(ReiseID, True)

                dKilometer = Berechnungen.berechneFahrtkosten(ReiseID, False)
                ExistRow.Item("Kilometergeld") = dKilometer
                Me.AuswertungKilometer.Text = Format(dKilometer, "#,##0.00 " & _whrg.ToString)

                ExistRow.Item("KilometergeldOffiziell") = Berechnungen.berechneFahrtkosten(ReiseID, True)

                dVorschuss = Berechnungen.berechneVorschuss(ReiseID)
                ExistRow.Item("Vorschuss") = dVorschuss
                Me.AuswertungVorschuss.Text = Format(dVorschuss, "- #,##0.00 " & _whrg.ToString)

                dSachbezüge = Berechnungen.berechneSachbezüge(ReiseID)
                ExistRow.Item("Sachbezüge") = dSachbezüge
                Me.AuswertungSachbezüge.Text = Format(dSachbezüge, "- #,##0.00 " & _whrg.ToString)

                ' The non-cash benefit is stored and shown but is not part of either total below.
                Dim dGeldwerterVorteil As Decimal = Berechnungen.berechneGeldwertenVorteil(ReiseID, bVor2014)
                ExistRow.Item("geldwerterVorteil") = dGeldwerterVorteil
                geldwerterVorteil.Text = Format(dGeldwerterVorteil, "#,##0.00 " & _whrg.ToString)

                ' Example: km 100, meals 28, reduction 5.60, lodging 80, receipts 20, deductions 0
                ' gives 222.40 travel costs.
                Me.AuswertungReisekosten.Text = Format((dKilometer + dVerpflegung - _
                                                        dVerpflKuerzung + dUebernachtung + _
                                                        dBelege - dAbzüge), "#,##0.00 " & _whrg.ToString)

                ' Continuing the example: advance 50, business receipts 20 and benefits in kind 0
                ' leave a payout of 152.40.
                Me.AuswertungAuszahlungsbetrag.Text = Format((dKilometer + dVerpflegung - _
                                                            dVerpflKuerzung + dUebernachtung + _
                                                            dBelege - dAbzüge - dVorschuss - dBelegeDienstlich - dSachbezüge), "#,##0.00 " & _whrg.ToString)

                Dim ctrl As Control
                ' Repaints every control on the Abrechnung page so the new label texts appear at
                ' once.
                For Each ctrl In Abrechnung.Controls
                    ctrl.Update()
                Next
                ' Marks the evaluation as computed before pauschalenPrüfen runs.
                _auswertung = True
                pauschalenPrüfen()
            End If


            ' Clears only the local reference; Me.ExistRow keeps the row.
            ExistRow = Nothing

        Catch ex As Exception
            ' Any error during the calculation is shown with its full exception text, and the
            ' labels computed before it keep their new values.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try


    End Sub


    ''' <summary>
    ''' Posts the editor value and commits the focused row first; if either step fails, the handler
    ''' stops without refreshing the grid for the new country.
    ''' </summary>
    Private Sub PauschalenLandLookUp1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauschalenLandLookUp1.EditValueChanged
        Try

            With PauschalenGridView
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = PauschalenGrid.FocusedView
                If Not view.PostEditor() = True Or Not view.UpdateCurrentRow() = True Then Exit Sub

                PauschGridAnzeige_NeuesLand()
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Same commit guard, then recalculates. pauschalenPrüfen also runs at the end of
    ''' auswertungBerechnen when DSOpen is False.
    ''' </summary>
    Private Sub PauschalenCheckEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauschalenCheckEdit1.EditValueChanged
        Try

            With PauschalenGridView
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = PauschalenGrid.FocusedView
                If Not view.PostEditor() = True Or Not view.UpdateCurrentRow() = True Then Exit Sub

                auswertungBerechnen()
                pauschalenPrüfen()
            End With


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Bold font created once, on first use, from the selected-row font and then reused for every
    ''' highlighted cell.
    ''' </summary>
    Private _fettSchrift As System.Drawing.Font

    ''' <summary>
    ''' Styles only the Verpflegungspauschale column. The row's country, date and hours go to
    ''' berechnePauschalenCheck, and dPauschale (starting at 0) is read after the call. A cell below
    ''' that value is drawn bold black: entered 14 against 28 is highlighted, while 28 stays plain.
    ''' Errors are swallowed, so a row with missing values keeps its default style.
    ''' </summary>
    Private Sub PauschalenGridView_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles PauschalenGridView.RowCellStyle
        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            If e.Column.FieldName = "Verpflegungspauschale" Then
                With PauschalenGridView
                    Dim iLand As Integer = .GetRowCellValue(e.RowHandle, .Columns("LandID"))
                    Dim dDatum As Date = .GetRowCellValue(e.RowHandle, .Columns("Datum"))
                    Dim dStunden As Double = .GetRowCellValue(e.RowHandle, .Columns("AnzahlStunden"))
                    Dim dPauschale As Decimal

                    Berechnungen.berechnePauschalenCheck(iLand, dDatum, dStunden, dPauschale)

                    If CDbl(.GetRowCellValue(e.RowHandle, .Columns("Verpflegungspauschale"))) < System.Convert.ToDouble(dPauschale) Then
                        If _fettSchrift Is Nothing Then _fettSchrift = New System.Drawing.Font(view.Appearance.SelectedRow.Font, System.Drawing.FontStyle.Bold)
                        e.Appearance.Font = _fettSchrift
                        e.Appearance.ForeColor = System.Drawing.Color.Black
                    End If
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Validates the focused column of the allowance grid. A date must lie within the trip's begin
    ''' and end dates, and no other row of this trip may have it: with a trip from the 3rd to the
    ''' 5th, the 6th is rejected. A failed check sets e.Valid to False, fills ErrorText and also
    ''' shows a message box.
    ''' </summary>
    Private Sub PauschalenGridView_ValidatingEditor(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles PauschalenGridView.ValidatingEditor
        Dim view As GridView = sender

        Try
            With view
                If .FocusedColumn.FieldName = "Datum" Then

                    If e.Value < CDate(BeginnDatum.Text).ToShortDateString Or e.Value > CDate(EndeDatum.Text).ToShortDateString Then
                        e.Valid = False
                        e.ErrorText = "Das gewählte Datum liegt nicht im Reisezeitraum."
                        XtraMessageBox.Show(Me, "Das gewählte Datum liegt nicht im Reisezeitraum.")
                    Else
                        Dim rowverpfl As DataRow
                        Dim countverpfl As Integer = 0
                        ' Any other row already holding this date is rejected as a duplicate.
                        For Each rowverpfl In DBDaten.DSReisen_Pauschalen.Tables(0).Select("ReiseID=" & ReiseID & " AND Datum='" & e.Value & "'")
                            ' The focused row's own DataRow is not counted, so confirming the date
                            ' a row already has passes.
                            If rowverpfl IsNot .GetDataRow(.FocusedRowHandle) Then countverpfl = countverpfl + 1
                        Next

                        If countverpfl > 0 Then
                            e.Valid = False
                            e.ErrorText = "Das eingegebene Datum ist bereits vorhanden."
                            XtraMessageBox.Show(Me, "Das eingegebene Datum ist bereits vorhanden.")
                        End If
                    End If

                    ' A valid date is written to the row at once so that PauschGridAnzeige
                    ' refreshes using the new date.
                    If e.Valid = True Then
                        .SetRowCellValue(.FocusedRowHandle, "Datum", e.Value)
                        PauschGridAnzeige()
                    End If
                End If
                If .FocusedColumn.FieldName = "LandID" Then
                    ' 0 means no country was selected in the lookup.
                    If e.Value = 0 Then
                        e.Valid = False
                        e.ErrorText = "Bitte wählen Sie ein Land aus."
                        XtraMessageBox.Show(Me, "Bitte wählen Sie ein Land aus.")
                    End If
                End If
                ' Caps the entered allowance at the value from berechnePauschalenCheck for the
                ' row's country, date and hours. With a cap of 28, 30 is rejected and 28 is
                ' accepted; the message shows the cap with two decimals.
                If .FocusedColumn.FieldName = "Verpflegungspauschale" Then
                    Dim iLand As Integer = .GetRowCellValue(.FocusedRowHandle, .Columns("LandID"))
                    Dim dDatum As Date = .GetRowCellValue(.FocusedRowHandle, .Columns("Datum"))
                    Dim dStunden As Double = .GetRowCellValue(.FocusedRowHandle, .Columns("AnzahlStunden"))
                    Dim dPauschale As Decimal

                    Berechnungen.berechnePauschalenCheck(iLand, dDatum, dStunden, dPauschale)

                    If CDbl(e.Value) > System.Convert.ToDouble(dPauschale) Then
                        e.Valid = False
                        e.ErrorText = "Die Pauschale kann nicht größer sein als: " & FormatNumber(System.Convert.ToDouble(dPauschale), 2)
                        XtraMessageBox.Show(Me, "Die Pauschale kann nicht größer sein als: " & FormatNumber(System.Convert.ToDouble(dPauschale), 2))
                    End If
                End If

            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same date range and duplicate rules as the allowance grid, checked against the meal
    ''' table. A valid date sets BeköstigungChange, is written to the row and triggers
    ''' BeköstigungSummen and then auswertungBerechnen. The underscore meal columns are copied into
    ''' their plain column and their IsTrue column, and _Zuzahlung is copied into Zuzahlung.
    ''' </summary>
    Private Sub BeköstigungGridView_ValidatingEditor(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles BeköstigungGridView.ValidatingEditor

        Dim view As GridView = sender

        Try
            With view
                If .FocusedColumn.FieldName = "Datum" Then

                    Dim countverpfl As Integer = 0
                    If e.Value < CDate(BeginnDatum.Text).ToShortDateString Or e.Value > CDate(EndeDatum.Text).ToShortDateString Then
                        e.Valid = False
                        e.ErrorText = "Das gewählte Datum liegt nicht im Reisezeitraum."
                        XtraMessageBox.Show(Me, "Das gewählte Datum liegt nicht im Reisezeitraum.")
                    Else


                        Dim rowverpfl As DataRow

                        ' Same rule as the allowance grid: any other row with the date is
                        ' rejected.
                        For Each rowverpfl In DBDaten.DSReisen_Beköst.Tables(0).Select("ReiseID=" & ReiseID & " AND Datum='" & e.Value & "'")
                            If rowverpfl IsNot .GetDataRow(.FocusedRowHandle) Then countverpfl = countverpfl + 1
                        Next

                        If countverpfl > 0 Then
                            e.Valid = False
                            e.ErrorText = "Das eingegebene Datum ist bereits vorhanden."
                            XtraMessageBox.Show(Me, "Das eingegebene Datum ist bereits vorhanden.")
                        End If
                    End If

                    If e.Valid = True Then
                        BeköstigungChange = True
                        .SetRowCellValue(.FocusedRowHandle, "Datum", e.Value)
                        BeköstigungSummen()
                        auswertungBerechnen()
                    End If

                End If

                'Boolean wie Frühstück etc. updaten
                If .FocusedColumn.FieldName = "_Frühstück" Then
                    If e.Valid = True Then
                        .SetRowCellValue(.FocusedRowHandle, "Frühstück", e.Value)
                        .SetRowCellValue(.FocusedRowHandle, "FrühstückIsTrue", e.Value)
                    End If
                End If

                If .FocusedColumn.FieldName = "_Mittagessen" Then
                    If e.Valid = True Then
                        .SetRowCellValue(.FocusedRowHandle, "Mittagessen", e.Value)
                        .SetRowCellValue(.FocusedRowHandle, "MittagessenIsTrue", e.Value)
                    End If
                End If

                If .FocusedColumn.FieldName = "_Abendessen" Then
                    If e.Valid = True Then
                        .SetRowCellValue(.FocusedRowHandle, "Abendessen", e.Value)
                        .SetRowCellValue(.FocusedRowHandle, "AbendessenIsTrue", e.Value)
                    End If
                End If

                If .FocusedColumn.FieldName = "_Zuzahlung" Then
                    If e.Valid = True Then
                        .SetRowCellValue(.FocusedRowHandle, "Zuzahlung", e.Value)
                    End If
                End If


                ' Runs for whichever column was edited, even after a failed check. It comes after
                ' the copies above so the reduction sees the new meal flag.
                SetVerpflPauschaleKuerzung(.FocusedRowHandle, .GetRowCellValue(.FocusedRowHandle, "Datum"))

            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try
    End Sub

    ''' <summary>
    ''' Computes the meal reduction for the allowance row whose date matches the meal row. Breakfast
    ''' counts 20 percent and lunch and dinner 40 percent each of the country's
    ''' Verpflegungspauschale3 rate, and the co-payment is subtracted. The result is kept between 0
    ''' and that row's Verpflegungspauschale. Example: rate 28 with breakfast and dinner gives 60
    ''' percent = 16.80; a co-payment of 5 leaves 11.80, an allowance of 10 caps it at 10, and a
    ''' co-payment of 20 gives 0.
    ''' </summary>
    Private Sub SetVerpflPauschaleKuerzung(ByVal iRowHandle As Integer, ByVal Datum As Date)

        ' With bVor2014 set, no reduction is written here.
        If bVor2014 = True Then Exit Sub

        Dim ipausch3, izuzahlung, ivpk As Decimal
        ' Nothing is 0 for Decimal, so if no rate row is found and none was set earlier in the
        ' loop, the reduction is 0.
        ipausch3 = Nothing
        izuzahlung = 0
        ivpk = Nothing

        Dim iPausch2 As Integer = 0


        ' The sum is 0 to 100, for example 60 for breakfast plus dinner.
        iPausch2 = iPausch2 + IIf(CDec(BeköstigungGridView.GetRowCellValue(iRowHandle, "FrühstückIsTrue")) > 0, 20, 0)
        iPausch2 = iPausch2 + IIf(CDec(BeköstigungGridView.GetRowCellValue(iRowHandle, "MittagessenIsTrue")) > 0, 40, 0)
        iPausch2 = iPausch2 + IIf(CDec(BeköstigungGridView.GetRowCellValue(iRowHandle, "AbendessenIsTrue")) > 0, 40, 0)

        For iPauschRowHandle As Integer = 0 To PauschalenGridView.RowCount - 1
            If PauschalenGridView.GetRowCellValue(iPauschRowHandle, "Datum") = Datum Then
                ' Sorted newest gültigAb first, so the first row is the latest rate in force on
                ' that date. The second table is used only when the first has no match.
                Dim filter() As DataRow = DBDaten.DSVerpflegung_FI.Tables(0).Select("LandID=" & PauschalenGridView.GetRowCellValue(iPauschRowHandle, "LandID") & " AND '" & Datum & "' >= gültigAb", "gültigAb DESC")
                If filter.Length = 0 Then filter = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & PauschalenGridView.GetRowCellValue(iPauschRowHandle, "LandID") & " AND '" & Datum & "' >= gültigAb", "gültigAb DESC")
                For Each row As DataRow In filter
                    ipausch3 = row.Item("Verpflegungspauschale3")
                    Exit For
                Next
                ' An empty co-payment counts as 0.
                izuzahlung = IIf(IsDBNull(BeköstigungGridView.GetRowCellValue(iRowHandle, "Zuzahlung")), 0, BeköstigungGridView.GetRowCellValue(iRowHandle, "Zuzahlung"))
                ivpk = ipausch3 * iPausch2 / 100

                If ivpk < izuzahlung Then
                    PauschalenGridView.SetRowCellValue(iPauschRowHandle, "VerpflPauschKuerzung", 0)
                ElseIf ivpk - izuzahlung > PauschalenGridView.GetRowCellValue(iPauschRowHandle, "Verpflegungspauschale") Then
                    PauschalenGridView.SetRowCellValue(iPauschRowHandle, "VerpflPauschKuerzung", PauschalenGridView.GetRowCellValue(iPauschRowHandle, "Verpflegungspauschale"))
                Else
                    PauschalenGridView.SetRowCellValue(iPauschRowHandle, "VerpflPauschKuerzung", ivpk - izuzahlung)
                End If
            End If
        Next
    End Sub

End Class
