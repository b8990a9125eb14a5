' Drives one travel-expense form: printing the trip, keyboard shortcuts, paging between the
' wizard's tab pages, and keeping trip dates and times consistent. Every print path first saves a
' trip that has no ReiseID yet and stops if that save fails. The date handlers call the time
' handlers directly, so changing a date also re-applies the time rules. The destination check
' looks up the entered place in the Zielorte table and reacts according to ReiseArt.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    'Felder



    Private Sub Bar_exit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Bar_exit.ItemClick
        ' Closing from the bar goes through the cancel button handler, so both paths share one
        ' close routine.
        btn_cancel_Click(Me, System.EventArgs.Empty)
    End Sub


    Private Sub Bar_Print_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' Delegates to PrintReisen, which shows the options dialog before printing.
        PrintReisen()


    End Sub
    ''' <summary>
    ''' Prints with the _p_ flags already set on this form and closes the form with OK once printing
    ''' succeeds.
    ''' </summary>
    Public Sub GetPrint()
        ' A ReiseID of 0 means the trip is not stored yet; printing needs it saved, and a failed
        ' save ends the call without printing.
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        drucken = True
        ' The activity report is dropped when gl_programmVariante is 0; otherwise the stored row's
        ' Tätigkeitsbericht column decides it, overriding the earlier flag.
        If _p_tätigkeit = True Then
            If gl_programmVariante = 0 Then
                _p_tätigkeit = False
            Else
                _p_tätigkeit = ExistRow.Item("Tätigkeitsbericht")
            End If
        End If

        ' Only a True result closes the form; on failure the form stays open with its data.
        If reiseDrucken(_p_abrechnung, _p_einzel, _p_lohnsteuer, _p_tätigkeit, _p_preview, False) = True Then
            ' bCheckOnClose is cleared before Close so the form's close handling does not treat
            ' this as an ordinary close.
            bCheckOnClose = False
            ' Opacity 0 hides the form at once while it closes, and DialogResult OK tells the
            ' caller that printing happened.
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Prints only the first report (Abrechnung) with preview, using the same argument order as in
    ''' GetPrint.
    ''' </summary>
    Private Sub Bar_PrintAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        reiseDrucken(True, False, False, False, True, True)
    End Sub

    ''' <summary>
    ''' Asks for print options in the ReisenDrucken dialog and prints only if the user confirms it.
    ''' </summary>
    Private Sub PrintReisen()
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        ' The trip is closed through ReiseSchließen(False) before the dialog opens.
        ReiseSchließen(False)
        Dim PrintDlg As ReisenDrucken = New ReisenDrucken()
        ' The dialog starts with the activity-report choice taken from this form's checkbox.
        PrintDlg._tätigkeit = Tätigkeitsbericht.Checked
        If PrintDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The dialog's choices are copied into ReiseForm's print flags and then printed with
            ' the last argument True, where GetPrint and getPrintAll pass False.
            ReiseForm._p_abrechnung = PrintDlg.Abrechnung.Checked
            ReiseForm._p_einzel = PrintDlg.Einzeldarstellung.Checked
            ReiseForm._p_lohnsteuer = PrintDlg.Lohnsteuerbericht.Checked
            ReiseForm._p_tätigkeit = PrintDlg.Tätigkeitsbericht.Checked
            ReiseForm._p_preview = PrintDlg._p_preview
            Me.reiseDrucken(_p_abrechnung, _p_einzel, _p_lohnsteuer, _p_tätigkeit, _p_preview, True)
        End If
    End Sub

    ''' <summary>
    ''' Works like GetPrint but uses the stored _p_ flags unchanged, with no gl_programmVariante
    ''' check on the activity report.
    ''' </summary>
    Public Sub getPrintAll()
        If ReiseID = 0 Then
            If ReiseSpeichern(False) = False Then Exit Sub
        End If
        drucken = True
        If reiseDrucken(_p_abrechnung, _p_einzel, _p_lohnsteuer, _p_tätigkeit, _p_preview, False) = True Then
            bCheckOnClose = False
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

#Region "Kein Grid"

    ''' <summary>
    ''' Shortcuts: Ctrl+P prints, Ctrl+Alt+G narrows PCRoute, Ctrl+Left/Ctrl+Right act like the
    ''' current page's back/forward buttons, Ctrl+Alt+F12 resets the status.
    ''' </summary>
    Private Sub Reisen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P) Then
            PrintReisen()
        End If
        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G) Then
            PCRoute.Width = 5
        End If

        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left) Then
            ' Pages are matched by control name, so renaming a tab page silently disables its
            ' shortcut.
            Dim page As String = Me.XtraTabControl1.SelectedTabPage.Name
            Select Case page
                ' The first page has no back action.
                Case "TabPage1"
                Case "TabPage2"
                    btn_save_ttb_ret_Click(Me, System.EventArgs.Empty)
                Case "TabPage3"
                    btn_fahrtkosten_ret_Click(Me, System.EventArgs.Empty)
                Case "TabPage4"
                    btn_ok_pauschalen_ret_Click(Me, System.EventArgs.Empty)
                Case "TabPage5"
                    btn_ok_beköst_ret_Click(Me, System.EventArgs.Empty)
                Case "TabPage6"
                    btn_belege_ret_Click(Me, System.EventArgs.Empty)
                Case "TabPage7"
                    btn_save_vorschüsse_Click(Me, System.EventArgs.Empty)
            End Select
        End If

        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right) Then
            Dim page As String = Me.XtraTabControl1.SelectedTabPage.Name
            Select Case page
                Case "TabPage1"
                    Weiter_Click(Me, System.EventArgs.Empty)
                Case "TabPage2"
                    btn_save_ttb_Click(Me, System.EventArgs.Empty)
                Case "TabPage3"
                    btn_fahtkosten_Click(Me, System.EventArgs.Empty)
                Case "TabPage4"
                    btn_ok_pauschalen_Click(Me, System.EventArgs.Empty)
                Case "TabPage5"
                    btn_ok_beköst_Click(Me, System.EventArgs.Empty)
                Case "TabPage6"
                    btn_belege_weiter_Click(Me, System.EventArgs.Empty)
                ' The last page has no forward action.
                Case "TabPage7"
            End Select
        End If

        If e.KeyData = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F12) Then
            ' Status zurücksetzen auf angelegt
            If XtraMessageBox.Show(Me, "Möchten Sie den Status des Antrages auf 'angelegt' zurücksetzen?", "Status zurücksetzen?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' The reset sets the status caption and edit value to "angelegt", shows the draft
                ' item and hides the closed item, then saves the trip right away.
                Status.Caption = "angelegt"
                beiStatus.EditValue = "angelegt"
                bbiStatus.Caption = "ENTWURF"
                bbiStatus.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                bbiStatusAbgeschl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                ReiseSpeichern(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Goes back from the receipts page: i runs from 5 down to 1 and checks index i-1, so the
    ''' nearest visible page among indexes 4 to 0 is selected. Example: index 4 hidden and 3 visible
    ''' selects index 3.
    ''' </summary>
    Private Sub btn_belege_ret_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_belege_ret.Click
        For i As Integer = 5 To 1 Step -1
            If XtraTabControl1.TabPages(i - 1).PageVisible Then
                XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(i - 1)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Open receipt fields are saved before leaving the page; then the first visible page from
    ''' index 6 onward is selected, and nothing changes if none is visible.
    ''' </summary>
    Private Sub btn_belege_weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_belege_weiter.Click
        If Belegfelder.Visible = True Then
            BelegSave(True)
        End If
        For i As Integer = 6 To XtraTabControl1.TabPages.Count - 1
            If XtraTabControl1.TabPages(i).PageVisible Then
                XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(i)
                Exit For
            End If
        Next
    End Sub

#End Region


    ''' <summary>
    ''' Keeps the start time within the allowed range. The times are compared as their short-time
    ''' text, not as Date values.
    ''' </summary>
    Private Sub BeginnUhrzeit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeginnUhrzeit.EditValueChanged
        Try
            ' For ReiseArt 4 before 2014 the start is held at 16:01 or later; from 2014 on, at
            ' 00:01 or later.
            If ReiseArt.EditValue = 4 Then
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    If FormatDateTime(BeginnUhrzeit.Time, DateFormat.ShortTime) < FormatDateTime(CDate("16:01:00"), DateFormat.ShortTime) Then
                        BeginnUhrzeit.Time = CDate(FormatDateTime(CDate("16:01:00"), DateFormat.ShortTime))
                    End If
                Else
                    If FormatDateTime(BeginnUhrzeit.Time, DateFormat.ShortTime) < FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime) Then
                        BeginnUhrzeit.Time = CDate(FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime))
                    End If
                End If
            Else
                ' For other trip types from 2014 on, a start of exactly 00:00 becomes 00:01.
                If CDate(BeginnDatum.EditValue).Year >= 2014 Then
                    If FormatDateTime(BeginnUhrzeit.Time, DateFormat.ShortTime) = FormatDateTime(CDate("00:00:00"), DateFormat.ShortTime) Then
                        BeginnUhrzeit.Time = CDate(FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime))
                    End If
                End If
            End If

            ' The warning appears only for an already saved trip and only while the user is
            ' editing this field, not when code changes the value.
            If Not ReiseID = 0& And BeginnUhrzeit.EditorContainsFocus = True Then
                XtraMessageBox.Show("Sie haben die Zeit geändert. Bitte überprüfen und erstellen Sie Ihre Pauschalen und Beköstigung evtl. neu!")
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the start-time rule. For ReiseArt 4 before 2014 the end time is capped at 07:59;
    ''' from 2014 on, 00:00 becomes 00:01.
    ''' </summary>
    Private Sub EndeUhrzeit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeUhrzeit.EditValueChanged
        Try
            If ReiseArt.EditValue = 4 Then
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    If FormatDateTime(EndeUhrzeit.Time, DateFormat.ShortTime) > FormatDateTime(CDate("07:59:00"), DateFormat.ShortTime) Then
                        EndeUhrzeit.Time = CDate(FormatDateTime(CDate("07:59:00"), DateFormat.ShortTime))
                    End If
                Else
                    If FormatDateTime(EndeUhrzeit.Time, DateFormat.ShortTime) = FormatDateTime(CDate("00:00:00"), DateFormat.ShortTime) Then
                        EndeUhrzeit.Time = CDate(FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime))
                    End If
                End If
            Else
                ' For other types the end date's year decides, and an end of 00:00 becomes 23:59
                ' so the final day is counted as nearly full.
                If CDate(EndeDatum.EditValue).Year >= 2014 Then
                    If FormatDateTime(EndeUhrzeit.Time, DateFormat.ShortTime) = FormatDateTime(CDate("00:00:00"), DateFormat.ShortTime) Then
                        EndeUhrzeit.Time = CDate(FormatDateTime(CDate("23:59:00"), DateFormat.ShortTime))
                    End If
                End If
            End If

            If Not ReiseID = 0& And EndeUhrzeit.EditorContainsFocus = True Then
                XtraMessageBox.Show("Sie haben die Zeit geändert. Bitte überprüfen und erstellen Sie Ihre Pauschalen und Beköstigung evtl. neu!")
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' EndeDatum is unlocked first, so moving away from ReiseArt 4 lets the user edit it again.
    ''' </summary>
    Private Sub BeginnDatum_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeginnDatum.EditValueChanged
        Try
            EndeDatum.Enabled = True
            ' ReiseArt 4 always ends the next day: the end date is derived and locked, and both
            ' times are reset to the defaults for the start year.
            If ReiseArt.EditValue = 4 Then
                EndeDatum.EditValue = CDate(BeginnDatum.EditValue).AddDays(1)
                EndeDatum.Enabled = False
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    BeginnUhrzeit.EditValue = FormatDateTime(CDate(DateTime.Now.ToShortDateString & " 16:01:00"), DateFormat.ShortTime)
                    EndeUhrzeit.EditValue = FormatDateTime(CDate(DateTime.Now.ToShortDateString & " 07:59:00"), DateFormat.ShortTime)
                Else
                    BeginnUhrzeit.EditValue = FormatDateTime(CDate(DateTime.Now.ToShortDateString & " 00:01:00"), DateFormat.ShortTime)
                    EndeUhrzeit.EditValue = FormatDateTime(CDate(DateTime.Now.ToShortDateString & " 23:59:00"), DateFormat.ShortTime)
                End If
            End If
            ' Calling the time handler directly applies the time rules for the new date.
            BeginnUhrzeit_EditValueChanged(Nothing, Nothing)
            ' TaetBeginn is filled only when the stored row has no value there yet, so a start
            ' already recorded is not overwritten.
            If Not IsNothing(ExistRow) AndAlso (IsDBNull(ExistRow.Item("TaetBeginn")) And Not IsNothing(BeginnDatum.EditValue)) Then
                ' habe ich noch, muß aber nur eingetragen werden, 
                ' wenn Taetigkeitsbericht neu angelegtwurde.
                TaetBeginn.EditValue = BeginnDatum.EditValue
            End If

            ' For every ReiseArt except 1 and 4, the destination list is reloaded from Zielorte
            ' (sorted by LandID, then Zielort) and passed through LandFilter before binding.
            If Not IsNothing(Me.BeginnDatum.EditValue) And Not (Me.ReiseArt.EditValue = 1 Or Me.ReiseArt.EditValue = 4) Then

                Dim Ds As New DataSet
                Ds = CreateDS(ConnReisen, "Select * from Zielorte Order By LandID, Zielort")

                LandFilter(Ds.Tables(0))

                ZielortLookUp.Properties.DataSource = Ds.Tables(0)
            End If

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Derives the booking month from the end date. An empty value converts to the minimum date and
    ''' leaves Buchungsmonat unchanged.
    ''' </summary>
    Private Sub EndeDatum_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeDatum.EditValueChanged
        Try
            If (Not EndeDatum Is Nothing) Then
                If CDate(EndeDatum.EditValue) > CDate("01.01.0001") Then
                    ' Vorgeben des Monats, für den die Abrechnung angelegt werden soll,
                    ' MUSS > dessen SEIN, in dem die Reise ENDET
                    ' NUR bei NORMALER Abrechnung
                    If _abg <> "" Then
                        ' The bound is the last day of _abg's month, built as day.month.year.
                        ' Example: if _abg falls in a 30-day month, an end date after day 30 of
                        ' that month becomes the booking month; otherwise the month after _abg is
                        ' used.
                        If CDate(EndeDatum.EditValue) > CDate(String.Concat(DateTime.DaysInMonth(CDate(_abg).Year, CDate(_abg).Month), ".", CDate(_abg).Month, ".", CDate(_abg).Year)) Then
                            ' Endemonat ist größer, Buchungsmonat ist Endemonat
                            Buchungsmonat.EditValue = EndeDatum.EditValue
                        Else
                            ' Endemonat ist kleiner oder gleich Buchungsmonat, 
                            Buchungsmonat.EditValue = CDate(_abg).AddMonths(1)
                        End If
                    Else
                        ' Without _abg the booking month is simply the end date.
                        Buchungsmonat.EditValue = EndeDatum.EditValue
                    End If
                End If
            End If
            ' Re-applies the end-time rules after the date changes.
            EndeUhrzeit_EditValueChanged(Nothing, Nothing)
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Brutto_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Brutto.Validating
    End Sub

    Private Sub AbzugFrühstückW_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AbzugFrühstückW.Validating
        Try
            ' Normalises the entry to a number with two decimals; a conversion error is shown to
            ' the user instead of cancelling validation.
            AbzugFrühstückW.EditValue = FormatNumber(Hilfsfunktionen.toDec(AbzugFrühstückW.EditValue), 2)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub AbzugSonstigesW_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AbzugSonstigesW.Validating
        Try
            AbzugSonstigesW.EditValue = FormatNumber(Hilfsfunktionen.toDec(AbzugSonstigesW.EditValue), 2)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the entered destination to find its country and warns about inconsistent entries
    ''' when the field is left.
    ''' </summary>
    Private Sub _Zielort_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Zielort.Leave
        Try
            Dim DsOrte As New DataSet
            Dim Row As DataRow
            DsOrte = CreateDS(ConnReisen, "Select * from Zielorte")
            Dim zähler As Integer = 0
            Dim Land As Integer = 1
            ' Apostrophes are doubled so the DataTable.Select filter stays valid. Land starts at 1
            ' and ends as the Landid of the last matching row.
            For Each Row In DsOrte.Tables(0).Select("Zielort = '" & Convert.ToString(ZielortLookUp.EditValue).Replace("'", "''") & "'")
                zähler = zähler + 1
                Land = Row.Item("Landid")
            Next
            ' For ReiseArt 2 a changed destination on a saved trip triggers a warning, and the
            ' country picker is set to the looked-up country, or to 1 when nothing matched.
            If ReiseArt.EditValue = 2 Then
                If Not ReiseID = 0& And Not Convert.ToString(ZielortLookUp.EditValue) = ExistRow("Zielort").ToString Then
                    XtraMessageBox.Show("Sie haben den Zielort geändert. Bitt überprüfen und erstellen Sie Ihre Pauschalen und Beköstigung evtl. neu!")
                End If
                AuswahlLand.EditValue = Land
            Else
                ' Wenn Inlandsreise und Ausland
                If zähler > 0 Then
                    XtraMessageBox.Show("Sie haben eine Inlandsreise, allerdings liegt Ihr Zielort im Ausland! Bitte ändern Sie den Zielort oder die Reiseart.")
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub ReiseArt_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ReiseArt.MouseDown
        ' Stores the trip type that is current when the mouse goes down, before the click can
        ' change the selection.
        _artchecked = ReiseArt.EditValue
    End Sub
End Class
