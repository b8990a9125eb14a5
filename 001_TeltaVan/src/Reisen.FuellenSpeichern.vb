' Stand-in for the missing part of the trip form Reisen: fill and save routines of the trip's pages.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Füllen"

    ' Gesetzt, während die ungebundenen Spalten gefüllt werden (keine Änderung durch den Benutzer)
    Private bInTeilFüllen As Boolean

    ' Sicht auf die Zeilen der aktuellen Reise in einer Detailtabelle
    Private Function ReiseSicht(ByVal ds As DataSet) As GridDataView
        ' Each call builds a new GridDataView over the first table of the DataSet. The current
        ' ReiseID is copied into the filter text at that moment, so a view made while ReiseID is 0
        ' shows only rows with ReiseID 0. After a trip gets its number, the view must be built
        ' again, which is what the refill routines below do.
        Dim dv As New GridDataView(ds.Tables(0))
        dv.InternalRowFilter = "ReiseID = " & ReiseID
        Return dv
    End Function

    Private Sub MitfahrerFüllen()
        ' Each refill replaces the grid's DataSource with a freshly filtered view. The save
        ' routines call these refills after TeilSpeichern succeeds, so the page shows rows that
        ' now carry the current ReiseID.
        MitfahrerGrid.DataSource = ReiseSicht(DSReisen_Mitfahrer)
    End Sub

    Private Sub PauschalenFüllen()
        Try
            PauschalenLandLookUp1.DataSource = DSPauschalen.Tables("LND")
            AuswahlLand.Properties.DataSource = DSPauschalen.Tables("LND")
            ' The country is taken from the trip row only while the selector is still empty, so a
            ' refill never overwrites a choice the user has already made. A DBNull LandID leaves
            ' the selector empty.
            If AuswahlLand.EditValue Is Nothing AndAlso Not IsDBNull(ExistRow("LandID")) Then AuswahlLand.EditValue = CInt(ExistRow("LandID"))
            PauschalenGrid.DataSource = ReiseSicht(DSReisen_Pauschalen)
        Catch ex As Exception
            ' Errors go to Alert with the form name and are not rethrown. If a step fails, the
            ' grids stay partly bound and the caller carries on.
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BelegeFüllen()
        ' The receipt detail fields are hidden on every refill, because the focused row may change
        ' when the data is rebound. BelegSave shows them again afterwards through
        ' BelegeGridView_Click.
        Belegfelder.Visible = False
        BelegeGrid.DataSource = ReiseSicht(DSReisen_Belege)
    End Sub

    Private Sub BeköstigungFüllen()
        BeköstigungGrid.DataSource = ReiseSicht(DSReisen_Beköst)
        ' While the flag is set, BeköstigungGridView_CellValueChanged ignores the writes below.
        ' Without it, every written cell would mark the page as changed and rerun the sums and the
        ' evaluation once per cell.
        bInTeilFüllen = True
        With BeköstigungGridView
            ' Die Häkchenspalten sind ungebunden und zeigen die IsTrue-Werte der Zeile
            For i As Integer = 0 To .RowCount - 1
                .SetRowCellValue(i, "_Frühstück", toDec(.GetRowCellValue(i, "FrühstückIsTrue")) > 0)
                .SetRowCellValue(i, "_Mittagessen", toDec(.GetRowCellValue(i, "MittagessenIsTrue")) > 0)
                .SetRowCellValue(i, "_Abendessen", toDec(.GetRowCellValue(i, "AbendessenIsTrue")) > 0)
                .SetRowCellValue(i, "_Zuzahlung", FormatNumber(toDec(.GetRowCellValue(i, "Zuzahlung")), 2))
            Next
        End With
        bInTeilFüllen = False
        ' The sums are computed after the flag is cleared. BeköstigungSummen reads the DataTable
        ' rows, not the grid cells.
        BeköstigungSummen()
    End Sub

    Private Sub TätigkeitsberichtFüllen()
        ' The same filtered view is stored in dv_ttb and bound to the grid, so both refer to one
        ' set of rows.
        dv_ttb = ReiseSicht(DSReisen_TtBericht)
        TätigkeitsberichtGrid.DataSource = dv_ttb
        bInTeilFüllen = True
        With TätigkeitsberichtGridView
            For i As Integer = 0 To .RowCount - 1
                ' The stored times are copied into the unbound columns _von and _bis. A DBNull
                ' time leaves its unbound cell as it was. The flag keeps the CellValueChanged
                ' handler from copying the values straight back through TätigkeitsberichtZeiten.
                If Not IsDBNull(.GetRowCellValue(i, "von")) Then .SetRowCellValue(i, "_von", .GetRowCellValue(i, "von"))
                If Not IsDBNull(.GetRowCellValue(i, "bis")) Then .SetRowCellValue(i, "_bis", .GetRowCellValue(i, "bis"))
            Next
        End With
        bInTeilFüllen = False
    End Sub

    Private Sub VorschüsseFüllen()
        VorschüsseGrid.DataSource = ReiseSicht(DSReisen_Vorschüsse)
    End Sub

    Private Sub AuszahlungFüllen()
        AuszahlungGrid.DataSource = ReiseSicht(DSReisen_Auszahlung)
    End Sub

#End Region

#Region "Speichern"

    ' Pflichtangaben der Reise prüfen; der Hinweis blendet die übrigen Seiten aus
    Private Function CheckReiseDetails() As Boolean
        Dim ok As Boolean = True
        Try
            ' Any empty required editor makes the check fail. The Try also turns a failed
            ' conversion of an editor value into a failed check instead of an error.
            If toStr(Reisender.EditValue) = "" Or toStr(Startort.Text) = "" Or toStr(ZielortLookUp.EditValue) = "" Or toStr(Zweck.Text) = "" Then ok = False
            If toStr(BeginnDatum.EditValue) = "" Or toStr(EndeDatum.EditValue) = "" Or toStr(ReiseArt.EditValue) = "" Then ok = False
            ' The date part of each date editor is joined with the time picker's time and parsed
            ' again, which depends on the current culture. The end must be strictly later than the
            ' beginning, so a trip from 08:00 to 08:00 on the same day is rejected.
            If ok AndAlso CDate(CDate(EndeDatum.EditValue).ToShortDateString & " " & EndeUhrzeit.Time.ToShortTimeString) <= CDate(CDate(BeginnDatum.EditValue).ToShortDateString & " " & BeginnUhrzeit.Time.ToShortTimeString) Then ok = False
        Catch
            ok = False
        End Try
        ' The warning label is visible exactly when the check fails, including when an exception
        ' was caught.
        WarnungPflichtfelder.Visible = Not ok
        Return ok
    End Function

    Private Function ReiseSpeichern(ByVal bSchließen As Boolean) As Boolean
        Try
            ' A failed check returns False before any field of the trip row is changed, so nothing
            ' is written.
            If Not CheckReiseDetails() Then
                XtraMessageBox.Show(Me, "Bitte füllen Sie zuerst alle fett markierten Felder aus.")
                tabsEinblenden()
                Return False
            End If
            ' ReiseID 0 marks a trip that has not been saved yet. bNeu decides later whether a new
            ' number is assigned and whether the row is added to the table.
            Dim bNeu As Boolean = (ReiseID = 0)
            ' ExistRow kann zu einem inzwischen neu geladenen DSReisen gehören: Werte in dessen Zeile übernehmen
            If ExistRow.Table IsNot DSReisen.Tables(0) Then
                ' For a saved trip, the matching row of the current table receives the values. For
                ' a new trip, or when no row matches, a detached NewRow receives them. The ID
                ' column is skipped, and only columns that exist in both tables are copied.
                Dim akt() As DataRow = DSReisen.Tables(0).Select("ReiseID = " & ReiseID)
                Dim r As DataRow = DSReisen.Tables(0).NewRow
                If Not bNeu AndAlso akt.Length > 0 Then r = akt(0)
                For Each c As DataColumn In ExistRow.Table.Columns
                    If c.ColumnName <> "ID" AndAlso r.Table.Columns.Contains(c.ColumnName) Then r(c.ColumnName) = ExistRow(c)
                Next
                ExistRow = r
            End If

            ' These conversions rely on CheckReiseDetails having confirmed that the editors are
            ' filled. ToString on an empty EditValue would throw, and the outer Catch would report
            ' it.
            ExistRow("Reisender") = Reisender.EditValue.ToString
            ' Status index 0 is stored as 1, and any other index is stored as 2.
            ExistRow("ReisenderArt") = IIf(CInt(rgStatus.EditValue) = 0, 1, 2)
            ExistRow("Art") = CInt(ReiseArt.EditValue)
            ExistRow("Startort") = Startort.Text
            ExistRow("Zielort") = ZielortLookUp.EditValue.ToString
            ' This follows the same rule as ReiseLand: the selected country is used only for Art 2
            ' with a selection, and otherwise 1 is used. Both places must be changed together.
            If CInt(ReiseArt.EditValue) = 2 AndAlso toStr(AuswahlLand.EditValue) <> "" Then
                ExistRow("LandID") = CInt(AuswahlLand.EditValue)
            Else
                ExistRow("LandID") = 1
            End If
            ExistRow("Zweck") = Zweck.Text
            ExistRow("Belegnummer") = BelegnummerDATEV.Text
            ExistRow("BeginnDatum") = CDate(BeginnDatum.EditValue).Date
            ExistRow("BeginnUhrzeit") = SetTime(BeginnUhrzeit.Time)
            ExistRow("EndeDatum") = CDate(EndeDatum.EditValue).Date
            ExistRow("EndeUhrzeit") = SetTime(EndeUhrzeit.Time)
            ' Ohne Tätigkeitsbeginn gilt der Reisebeginn (die Pauschalenberechnung liest das Feld)
            If toStr(TaetBeginn.EditValue) = "" Then TaetBeginn.EditValue = CDate(BeginnDatum.EditValue).Date
            ExistRow("TaetBeginn") = CDate(TaetBeginn.EditValue)
            ExistRow("Tätigkeitsbericht") = Tätigkeitsbericht.Checked
            ExistRow("Fahrzeugart") = Fahrzeugart.Text
            ExistRow("KFZKennzeichen") = toStr(Kennzeichen.EditValue)
            ' Gespeichert wird der Index der Auswahl + 1 (1 privat, 2 dienstlich, 3 kein Fahrzeug)
            ExistRow("Fahrzeugnutzung") = CInt(toDec(rgFahrzeug.EditValue)) + 1
            ' An empty odometer text stores DBNull, so "no reading" stays different from a reading
            ' of 0. IIf evaluates both branches, so the conversion runs even when the text is
            ' empty.
            ExistRow("Tachoanfang") = IIf(Tachoanfang.Text = "", DBNull.Value, CInt(toDec(Tachoanfang.Text)))
            ExistRow("Tachoende") = IIf(Tachoende.Text = "", DBNull.Value, CInt(toDec(Tachoende.Text)))
            ExistRow("kmDienstlich") = CInt(toDec(kmDienstlich.Text))
            ExistRow("kmPrivat") = CInt(toDec(kmPrivat.Text))
            ExistRow("kmGesamt") = CInt(toDec(kmGesamt.Text))
            ExistRow("Kost1") = toStr(LookUpKoSt1.EditValue)
            ExistRow("Kost2") = toStr(LookUpKoSt2.EditValue)
            ' An empty status caption is stored as "angelegt".
            ExistRow("x_status") = IIf(toStr(Status.Caption) = "", "angelegt", Status.Caption)
            ' The booking month is written only when it is set. An empty editor leaves the value
            ' already in the row.
            If toStr(Buchungsmonat.EditValue) <> "" Then ExistRow("x_Buchungsmonat") = CDate(Buchungsmonat.EditValue)

            If bNeu Then
                ' Neue ReiseID = höchste vorhandene + 1
                Dim dsMax As DataSet = CreateDS(ConnReisen, "SELECT Max(ReiseID) AS MaxReiseID FROM Reisen")
                Dim iMax As Integer = 0
                ' If the query returns nothing or no row, iMax starts at 0. The first trip then
                ' gets 1 unless the loaded table holds a higher number.
                If dsMax IsNot Nothing AndAlso dsMax.Tables(0).Rows.Count > 0 Then iMax = CInt(toDec(dsMax.Tables(0).Rows(0)("MaxReiseID")))
                For Each r As DataRow In DSReisen.Tables(0).Rows
                    ' Deleted rows are skipped, because reading a field of a deleted DataRow
                    ' throws.
                    If r.RowState <> DataRowState.Deleted AndAlso toDec(r("ReiseID")) > iMax Then iMax = CInt(r("ReiseID"))
                Next
                ExistRow("ReiseID") = iMax + 1
                ExistRow("gebucht") = False
                ExistRow("exportiert") = False
                ExistRow("x_ersteller") = UserLog.UserName
                ExistRow("x_guid") = MakeGuid()
                ' The row is added to the table only after all its fields are set. ReiseID is then
                ' taken from it, so later filters and TeilSpeichern use the new number.
                DSReisen.Tables(0).Rows.Add(ExistRow)
                ReiseID = CInt(ExistRow("ReiseID"))
                ' If saving fails, ReiseID goes back to 0, so the form still treats the trip as
                ' unsaved.
                If Not Update_DSReisen(True) Then ReiseID = 0 : Return False
                ' After the update, ExistRow is looked up again by ReiseID in the current table.
                ' Select(...)(0) throws when no row matches, and the outer Catch reports that.
                ExistRow = DSReisen.Tables(0).Select("ReiseID = " & ReiseID)(0)
                NeueReiseAngelegt = True
            End If
            ' pauschalenPrüfen does nothing while DSOpen is True, so clearing it here turns the
            ' day check on.
            DSOpen = False

            ' Summen der Reise neu berechnen, sie werden in die Reisezeile geschrieben
            auswertungBerechnen()
            If Not Update_DSReisen(True) Then Return False
            ExistRow = DSReisen.Tables(0).Select("ReiseID = " & ReiseID)(0)

            ' The caption is built from the saved row, not from the editors.
            Me.Text = "Aktuelle Reise von: " & ExistRow("Reisender").ToString & " - vom " & CDate(ExistRow("BeginnDatum")).ToShortDateString & " bis " & CDate(ExistRow("EndeDatum")).ToShortDateString
            ' A new trip gets the save button and a locked traveller field. A trip that was
            ' already saved only has its pages shown again.
            If bNeu Then
                BarLarge_save.Visibility = BarItemVisibility.Always
                Reisender.Enabled = False
                AnzeigeAktualisieren()
            Else
                tabsEinblenden()
            End If
            If bSchließen Then
                ' bCheckOnClose is cleared and DialogResult is set to OK before Close, so the
                ' caller of ShowDialog receives OK.
                bCheckOnClose = False
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return False
        End Try
    End Function

    ' Offene Eingabe übernehmen, neuen Zeilen die ReiseID geben und die Tabelle speichern
    Private Function TeilSpeichern(ByVal view As ColumnView, ByVal ds As DataSet, ByVal speichern As Func(Of Boolean, Boolean)) As Boolean
        ' A trip must be saved before its pages can be saved. ReiseID 0 or a missing DataSet
        ' returns False, so the caller neither refills nor reevaluates.
        If ReiseID = 0 Or ds Is Nothing Then Return False
        Try
            ' The open editor value is posted and the current row is ended first, so the last
            ' entry is already in the DataTable when HasChanges is checked. Errors here are
            ' ignored, so the remaining rows are still saved.
            view.PostEditor()
            view.UpdateCurrentRow()
        Catch
        End Try
        ' Rows added through the grid's new-row line may lack a ReiseID, and they get the current
        ' one. Rows that already have a ReiseID keep it.
        For Each r As DataRow In ds.Tables(0).Rows
            If r.RowState = DataRowState.Added AndAlso IsDBNull(r("ReiseID")) Then r("ReiseID") = ReiseID
        Next
        ' With no changes, True is returned without calling the update function, so callers still
        ' refill their page.
        If Not ds.HasChanges Then Return True
        ' True is passed to the given update function, and its result becomes the result here.
        Return speichern(True)
    End Function

    ''' <summary>
    ''' The passengers are saved whenever focus leaves their grid. After success the page is
    ''' refilled and the evaluation is run again.
    ''' </summary>
    Private Sub MitfahrerSpeichern() Handles MitfahrerGrid.Leave
        If TeilSpeichern(MitfahrerGridview, DSReisen_Mitfahrer, AddressOf Update_DSReisen_Mitfahrer) Then
            MitfahrerFüllen()
            auswertungBerechnen()
        End If
    End Sub

    Private Sub PauschalenSpeichern()
        If TeilSpeichern(PauschalenGridView, DSReisen_Pauschalen, AddressOf Update_DSReisen_Pauschalen) Then
            PauschalenFüllen()
            auswertungBerechnen()
        End If
    End Sub

    Private Sub BelegeSpeichern()
        If TeilSpeichern(BelegeGridView, DSReisen_Belege, AddressOf Update_DSReisen_Belege) Then
            BelegeFüllen()
            auswertungBerechnen()
        End If
    End Sub

    Private Sub BeköstigungSpeichern()
        ' The sums run first because they write the day's meal amounts into the rows, so those
        ' amounts are part of the save.
        BeköstigungSummen()
        If TeilSpeichern(BeköstigungGridView, DSReisen_Beköst, AddressOf Update_DSReisen_Beköst) Then
            ' The change flag is cleared only after a successful save. A failed save leaves it
            ' set.
            BeköstigungChange = False
            BeköstigungFüllen()
            auswertungBerechnen()
        End If
    End Sub

    Private Sub TätigkeitsberichtSpeichern()
        ' The unbound times are first copied into von and bis, otherwise edited times would not
        ' reach the saved table. Unlike most pages, no evaluation follows.
        TätigkeitsberichtZeiten()
        If TeilSpeichern(TätigkeitsberichtGridView, DSReisen_TtBericht, AddressOf Update_DSReisen_TtBericht) Then TätigkeitsberichtFüllen()
    End Sub

    Private Sub VorschüsseSpeichern()
        If TeilSpeichern(VorschüsseGridView, DSReisen_Vorschüsse, AddressOf Update_DSReisen_Vorschüsse) Then
            VorschüsseFüllen()
            auswertungBerechnen()
        End If
    End Sub

    Private Sub AuszahlungSpeichern()
        ' Only the grid is refilled after a payout is saved. The evaluation is not run here.
        If TeilSpeichern(AuszahlungGridView, DSReisen_Auszahlung, AddressOf Update_DSReisen_Auszahlung) Then AuszahlungFüllen()
    End Sub

    ' Die ungebundenen Zeitspalten _von/_bis in die Tabellenspalten von/bis übernehmen
    Private Sub TätigkeitsberichtZeiten()
        With TätigkeitsberichtGridView
            ' Every row copies _von and _bis into von and bis. Nothing, DBNull and values equal to
            ' the stored one are skipped, so an unchanged time of 08:30 is not written again and
            ' does not mark the row as modified.
            For i As Integer = 0 To .RowCount - 1
                For Each f As String In New String() {"von", "bis"}
                    Dim v As Object = .GetRowCellValue(i, "_" & f)
                    If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Not Object.Equals(v, .GetRowCellValue(i, f)) Then .SetRowCellValue(i, f, v)
                Next
            Next
        End With
    End Sub

    Private Sub TätigkeitsberichtGridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles TätigkeitsberichtGridView.CellValueChanged
        ' Only edits in _von or _bis trigger the copy, and never during TätigkeitsberichtFüllen.
        If Not bInTeilFüllen AndAlso e.Column IsNot Nothing AndAlso (e.Column.FieldName = "_von" Or e.Column.FieldName = "_bis") Then TätigkeitsberichtZeiten()
    End Sub

    ' Tätigkeitsbericht: nur Tage im Reisezeitraum (wie bei der Beköstigung)
    Private Sub TätigkeitsberichtGridView_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles TätigkeitsberichtGridView.ValidatingEditor
        ' Only a date entered in the Datum column is checked. Other columns and values that are
        ' not dates pass unchanged.
        If TätigkeitsberichtGridView.FocusedColumn Is Nothing OrElse TätigkeitsberichtGridView.FocusedColumn.FieldName <> "Datum" OrElse Not IsDate(e.Value) Then Exit Sub
        ' Whole days are compared. For a trip from day 1 to day 3, day 4 and day 0 are rejected.
        ' The message box appears in addition to the editor's error text.
        If CDate(e.Value).Date < CDate(BeginnDatum.EditValue).Date Or CDate(e.Value).Date > CDate(EndeDatum.EditValue).Date Then
            e.Valid = False
            e.ErrorText = "Das gewählte Datum liegt nicht im Reisezeitraum."
            XtraMessageBox.Show(Me, e.ErrorText)
        End If
    End Sub

    ' Ein Vorschuss ändert gleich die Auswertung
    Private Sub VorschüsseGridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles VorschüsseGridView.CellValueChanged
        ' Only a change of BetragBrutto reruns the evaluation.
        If e.Column IsNot Nothing AndAlso e.Column.FieldName = "BetragBrutto" Then auswertungBerechnen()
    End Sub

    ' Der Haken blendet die Seite Tätigkeitsbericht ein oder aus
    Private Sub Tätigkeitsbericht_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tätigkeitsbericht.CheckedChanged
        ' The pages are not touched for an unsaved trip.
        If ReiseID <> 0 Then tabsEinblenden()
    End Sub

    Private Sub BeköstigungGridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles BeköstigungGridView.CellValueChanged
        ' The writes made during BeköstigungFüllen are ignored.
        If bInTeilFüllen Then Exit Sub
        ' Only edits in the unbound columns (starting with "_") or in verrechnet, or events
        ' without a column, count as user changes. Edits to the stored amount columns do not
        ' trigger anything, because BeköstigungSummen writes those columns itself.
        If e.Column Is Nothing OrElse e.Column.FieldName.StartsWith("_") OrElse e.Column.FieldName = "verrechnet" Then
            BeköstigungChange = True
            BeköstigungSummen()
            auswertungBerechnen()
        End If
    End Sub

#End Region

#Region "Pauschalen"

    ' Fehlende oder überzählige Pauschalentage als Hinweis anzeigen
    Private Sub pauschalenPrüfen()
        Try
            ' Nothing is checked for an unsaved trip, while DSOpen is set, or when no allowance
            ' data is loaded.
            If ReiseID = 0 Or DSOpen Or DSReisen_Pauschalen Is Nothing Then Exit Sub
            Dim sHinweis As String = ""
            ' Art 3 and Art 4 skip the day check, so the hint stays empty and is hidden.
            ' AlleTagePauschalen_Click creates a single row for Art 4, which a per-day count would
            ' report as missing days.
            If CInt(ExistRow("Art")) <> 3 AndAlso CInt(ExistRow("Art")) <> 4 Then
                Dim rows() As DataRow = DSReisen_Pauschalen.Tables(0).Select("ReiseID = " & ReiseID)
                Dim d As Date = CDate(ExistRow("BeginnDatum")).Date
                Dim iFehlt As Integer = 0, iAußen As Integer = 0
                ' Every day from the beginning to the end, both included, that has no allowance
                ' row counts as missing. For a three-day trip with rows for the first two days
                ' only, iFehlt is 1.
                While d <= CDate(ExistRow("EndeDatum")).Date
                    Dim bDa As Boolean = False
                    For Each r As DataRow In rows
                        If Not IsDBNull(r("Datum")) AndAlso CDate(r("Datum")).Date = d Then bDa = True : Exit For
                    Next
                    If Not bDa Then iFehlt += 1
                    d = d.AddDays(1)
                End While
                ' A row without a date, or dated before the first or after the last trip day,
                ' counts as outside. A row for the day before the trip begins is one such row.
                For Each r As DataRow In rows
                    If IsDBNull(r("Datum")) OrElse CDate(r("Datum")).Date < CDate(ExistRow("BeginnDatum")).Date OrElse CDate(r("Datum")).Date > CDate(ExistRow("EndeDatum")).Date Then iAußen += 1
                Next
                If iFehlt > 0 Then sHinweis = "Für " & iFehlt & " Reisetag(e) sind keine Pauschalen erfasst."
                ' When both cases apply, the two sentences are joined with a space.
                If iAußen > 0 Then sHinweis &= IIf(sHinweis = "", "", " ") & iAußen & " Pauschale(n) liegen außerhalb des Reisezeitraums."
            End If
            ' An empty hint disables the item and hides its ribbon group.
            beiHinweis2.EditValue = sHinweis
            beiHinweis2.Enabled = (sHinweis <> "")
            RibbonPageGroup_Hinweis.Visible = (sHinweis <> "")
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ' Land des Tages: bei Auslandsreisen die Auswahl, sonst Deutschland
    Private Function ReiseLand() As Integer
        ' Art 2 with a country selected returns that country. Any other case returns 1, the same
        ' rule used when the trip row is saved.
        If CInt(ReiseArt.EditValue) = 2 AndAlso toStr(AuswahlLand.EditValue) <> "" Then Return CInt(AuswahlLand.EditValue)
        Return 1
    End Function

    ' Pauschalen eines Tages berechnen und in die Zeile schreiben
    Private Sub PauschZeileBerechnen(ByVal r As DataRow)
        ' All amounts and the hours start at zero. They are written into the row exactly as they
        ' stand after the calculation call.
        Dim stunden As Double, vp, üp, vpst, vpdir, üpoff, kürz As Decimal
        Dim tag As Date = CDate(r("Datum")).Date
        ' The row's own LandID takes precedence. Only a DBNull LandID falls back to ReiseLand().
        Dim land As Integer = IIf(IsDBNull(r("LandID")), ReiseLand(), r("LandID"))
        ' For Art 4, the hours run from the full begin time to the full end time. For example,
        ' 08:00 on the first day to 18:00 on the next gives 34 hours. For other kinds, stunden is
        ' passed in as 0.
        If CInt(ReiseArt.EditValue) = 4 Then
            ' Zweitägige Reise ohne Übernachtung: eine Zeile mit allen Stunden
            stunden = (CDate(CDate(EndeDatum.EditValue).ToShortDateString & " " & EndeUhrzeit.Time.ToShortTimeString) - CDate(CDate(BeginnDatum.EditValue).ToShortDateString & " " & BeginnUhrzeit.Time.ToShortTimeString)).TotalHours
            berechnePauschalen2tägig(land, tag, stunden, vp, üp, vpst, vpdir, üpoff, ReiseID, kürz)
        Else
            berechnePauschalen(land, tag, stunden, vp, üp, vpst, vpdir, üpoff, ReiseID, kürz)
        End If
        ' LandID is written back, so a country taken from ReiseLand is stored with the day.
        r("LandID") = land
        r("AnzahlStunden") = stunden
        r("Verpflegungspauschale") = vp
        r("VerpflegungPauschalbesteuert") = vpst
        r("VerpflegungDirektbesteuert") = vpdir
        r("Übernachtungspauschale") = üp
        r("ÜbernachtungspauschaleOffiziell") = üpoff
        r("VerpflPauschKuerzung") = kürz
        ' inaktiv is set to False only when it is DBNull. An existing True stays.
        If IsDBNull(r("inaktiv")) Then r("inaktiv") = False
    End Sub

    Private Sub PauschGridAnzeige()
        Try
            Dim r As DataRow = PauschalenGridView.GetFocusedDataRow
            ' Without a focused row or a date, nothing is calculated, because PauschZeileBerechnen
            ' converts Datum to a date.
            If r Is Nothing OrElse IsDBNull(r("Datum")) Then Exit Sub
            ' A row just added through the grid may have no ReiseID yet.
            If IsDBNull(r("ReiseID")) Then r("ReiseID") = ReiseID
            PauschZeileBerechnen(r)
            auswertungBerechnen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Die Länderliste eines Tages öffnet sich nur bei Reisen ins Ausland (wie die Länderauswahl der Reise)
    Private Sub PauschalenLandLookUp1_QueryPopUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PauschalenLandLookUp1.QueryPopUp
        ' The popup is cancelled unless the trip kind reads "2", which matches the read-only
        ' setting made in ReiseArt_EditValueChanged.
        e.Cancel = (toStr(ReiseArt.EditValue) <> "2")
    End Sub

    ' Nach Wechsel des Landes die Pauschalen des Tages mit dem neuen Land berechnen
    Private Sub PauschGridAnzeige_NeuesLand()
        ' The focused day is recalculated before the check, so the hint reflects the new country.
        PauschGridAnzeige()
        pauschalenPrüfen()
    End Sub

    ' Die Zeilen der Reise in ds nach Rückfrage (nicht bei sender False) durch je eine neue Zeile für jeden Reisetag ersetzen
    ' (nurEinTag: nur den ersten); füllen setzt die übrigen Felder der Zeile eines Tages. False: nicht bestätigt
    Private Function TageNeuAnlegen(ByVal ds As DataSet, ByVal sender As Object, ByVal frage As String, ByVal nurEinTag As Boolean, ByVal füllen As Action(Of DataRow, Date)) As Boolean
        ' The old rows are collected before anything is deleted. The question is asked only when
        ' old rows exist and sender is not a Boolean, so calls passing False skip the
        ' confirmation.
        Dim alt() As DataRow = ds.Tables(0).Select("ReiseID = " & ReiseID)
        If alt.Length > 0 AndAlso Not TypeOf sender Is Boolean AndAlso XtraMessageBox.Show(Me, frage, "Aktion bestätigen", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Return False
        For Each r As DataRow In alt
            ' By DataRow rules, rows that were never saved disappear at once, and saved rows are
            ' marked Deleted for the next update.
            r.Delete()
        Next
        Dim d As Date = CDate(BeginnDatum.EditValue).Date
        ' With nurEinTag, the range ends on the first day, so exactly one row is created.
        ' Otherwise each day is created, three rows for a three-day trip. If the end lies before
        ' the beginning, no row is created and the result is still True.
        Dim dEnde As Date = IIf(nurEinTag, d, CDate(EndeDatum.EditValue).Date)
        While d <= dEnde
            Dim r As DataRow = ds.Tables(0).NewRow
            r("ReiseID") = ReiseID
            r("Datum") = d
            ' The caller's fill runs before Rows.Add, so the row is complete when it enters the
            ' table.
            füllen(r, d)
            ds.Tables(0).Rows.Add(r)
            d = d.AddDays(1)
        End While
        Return True
    End Function

    ' Pauschalen für alle Reisetage neu anlegen; sender False: ohne Rückfrage (neue Reise)
    Private Sub AlleTagePauschalen_Click(ByVal sender As Object, Optional ByVal e As EventArgs = Nothing) Handles btn_psch_alleneu.Click
        Try
            ' An unsaved trip and Art 3 get no allowance rows.
            If ReiseID = 0 OrElse CInt(ReiseArt.EditValue) = 3 Then Exit Sub
            ' Art 4 passes nurEinTag, so a single row covers the whole trip with all its hours.
            If Not TageNeuAnlegen(DSReisen_Pauschalen, sender, "Sollen alle Pauschalen dieser Reise neu berechnet werden?", CInt(ReiseArt.EditValue) = 4,
                                  Sub(r, d)
                                      ' LandID is set before the calculation, so
                                      ' PauschZeileBerechnen uses it instead of falling back.
                                      r("LandID") = ReiseLand()
                                      r("inaktiv") = False
                                      PauschZeileBerechnen(r)
                                  End Sub) Then Exit Sub
            ' The rows are saved first and then checked for missing days.
            PauschalenSpeichern()
            pauschalenPrüfen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Beköstigung"

    ' Beträge der gestellten Mahlzeiten je Tag setzen und Summen anzeigen
    Private Sub BeköstigungSummen()
        Try
            ' The v sums collect meals marked verrechnet, and the s sums collect all other meals.
            Dim sF, sM, sA, vF, vM, vA As Decimal
            ' The DataTable rows of the trip are read, not the grid. Rows without a date are
            ' skipped.
            For Each r As DataRow In DSReisen_Beköst.Tables(0).Select("ReiseID = " & ReiseID)
                If IsDBNull(r("Datum")) Then Continue For
                Dim f, m, a As Decimal
                ' The day's meal values come back in f, m and a.
                berechneBeköstigung(CDate(r("Datum")), f, m, a)
                ' Meals that are not checked count as 0. With only breakfast checked, m and a
                ' become 0.
                f = IIf(toDec(r("FrühstückIsTrue")) > 0, f, 0)
                m = IIf(toDec(r("MittagessenIsTrue")) > 0, m, 0)
                a = IIf(toDec(r("AbendessenIsTrue")) > 0, a, 0)
                ' A value is written only when it differs, so unchanged rows are not marked
                ' modified and TeilSpeichern can still find no changes.
                If toDec(r("Frühstück")) <> f Then r("Frühstück") = f
                If toDec(r("Mittagessen")) <> m Then r("Mittagessen") = m
                If toDec(r("Abendessen")) <> a Then r("Abendessen") = a
                ' A DBNull verrechnet counts like False, as a Sachbezug.
                If Not IsDBNull(r("verrechnet")) AndAlso CBool(r("verrechnet")) Then
                    vF += f : vM += m : vA += a
                Else
                    sF += f : sM += m : sA += a
                End If
            Next
            ' verrechnet: von der Auszahlung abgezogen; sonst Sachbezug
            SummeFrühstück.Text = FormatNumber(vF, 2)
            SummeMittagessen.Text = FormatNumber(vM, 2)
            SummeAbendessen.Text = FormatNumber(vA, 2)
            SummeFrühstückSachbezug.Text = FormatNumber(sF, 2)
            SummeMittagessenSachbezug.Text = FormatNumber(sM, 2)
            SummeAbendessenSachbezug.Text = FormatNumber(sA, 2)
            GesamtZuVerrechnen.Text = FormatNumber(vF + vM + vA, 2)
            GesamtSachbezüge.Text = FormatNumber(sF + sM + sA, 2)
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ' Beköstigung für alle Reisetage anlegen; sender False: ohne Rückfrage (neue Reise)
    Private Sub AlleTageBeköstigung_Click(ByVal sender As Object, Optional ByVal e As EventArgs = Nothing) Handles btn_beköst_alleneu.Click
        Try
            ' Meals can only be created for a saved trip.
            If ReiseID = 0 Then Exit Sub
            If Not TageNeuAnlegen(DSReisen_Beköst, sender, "Soll die Beköstigung für alle Reisetage neu angelegt werden?", False,
                                  Sub(r, d)
                                      ' Every amount and every checkbox value starts at 0, and
                                      ' verrechnet starts at False.
                                      For Each c As String In New String() {"Frühstück", "Mittagessen", "Abendessen", "Zuzahlung", "FrühstückIsTrue", "MittagessenIsTrue", "AbendessenIsTrue"}
                                          r(c) = 0
                                      Next
                                      r("verrechnet") = False
                                  End Sub) Then Exit Sub
            ' The flag is set before saving because the rows were replaced. The reductions are
            ' then recalculated from the new meals.
            BeköstigungChange = True
            BeköstigungSpeichern()
            KürzungenNeu()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Kürzung jedes Tages aus seiner Beköstigung neu, wie eine Änderung im Raster sie setzt; ein Tag ohne Beköstigung hat keine
    Private Sub KürzungenNeu()
        ' When bVor2014 is set, the reductions are left as they are.
        If bVor2014 Then Exit Sub
        ' Every allowance row is first reset to 0, so days without a meal row end with no
        ' reduction. Each meal row then sets the reduction for its own date.
        For i As Integer = 0 To PauschalenGridView.RowCount - 1
            PauschalenGridView.SetRowCellValue(i, "VerpflPauschKuerzung", 0)
        Next
        For i As Integer = 0 To BeköstigungGridView.RowCount - 1
            SetVerpflPauschaleKuerzung(i, BeköstigungGridView.GetRowCellValue(i, "Datum"))
        Next
        ' The changed reductions are saved with the allowances.
        PauschalenSpeichern()
    End Sub

    ' Häkchen und Zuzahlung zählen sofort: Editor übernehmen, Zeile abschließen, Summen neu (wie PauschalenCheckEdit1)
    Private Sub BeköstEditor_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BeköstFrühstückCheck.EditValueChanged, BeköstMittagessenCheck.EditValueChanged, _
            BeköstAbendessenCheck.EditValueChanged, BeköstVerrechnetCheck.EditValueChanged, BeköstZuzahlung.EditValueChanged
        Try
            Dim view As ColumnView = BeköstigungGrid.FocusedView
            ' The posted value and the ended row must both succeed. If either one fails, for
            ' example because validation rejects the row, no flag is set and no sums are computed.
            If Not view.PostEditor() = True Or Not view.UpdateCurrentRow() = True Then Exit Sub
            BeköstigungChange = True
            BeköstigungSummen()
            auswertungBerechnen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Belege"

    ' Die Belegfelder in die markierte Belegzeile übernehmen und speichern
    Private Sub BelegSave(ByVal bSchließen As Boolean)
        Try
            With BelegeGridView
                ' Without a valid focused row, nothing is copied, but BelegeSpeichern still runs.
                Dim h As Integer = .FocusedRowHandle
                If .IsValidRowHandle(h) Then
                    ' The rate is read once. The foreign deductions are divided by it, so a
                    ' breakfast deduction of 20 at a rate of 2 is stored as 10.00. A rate of 0
                    ' makes the division throw, which the Catch reports, and nothing is saved.
                    Dim decKurs As Decimal = GetKurs()
                    If IsDBNull(.GetRowCellValue(h, "ReiseID")) Then .SetRowCellValue(h, "ReiseID", ReiseID)
                    .SetRowCellValue(h, "Belegnummer", Belegnummer.Text)
                    If toStr(Belegdatum.EditValue) <> "" Then .SetRowCellValue(h, "Datum", CDate(Belegdatum.EditValue))
                    .SetRowCellValue(h, "Art", toStr(Belegart.EditValue))
                    ' An empty currency is stored as EUR.
                    .SetRowCellValue(h, "Waehrung", IIf(toStr(Waehrung.EditValue) = "", "EUR", Waehrung.EditValue))
                    .SetRowCellValue(h, "Kurs", decKurs)
                    .SetRowCellValue(h, "BetragBruttoW", toDec(BruttoW.EditValue))
                    ' The amount in euros is rounded to two places. BetragBruttoW is stored as
                    ' entered.
                    .SetRowCellValue(h, "BetragBrutto", Math.Round(toDec(Brutto.EditValue), 2))
                    .SetRowCellValue(h, "VorsteuerProzent", toDec(VorsteuerProzent.Text))
                    .SetRowCellValue(h, "Vorsteuer", Math.Round(toDec(VorsteuerBetrag.EditValue), 2))
                    .SetRowCellValue(h, "AbzugFrühstück", Math.Round(toDec(AbzugFrühstückW.EditValue) / decKurs, 2))
                    .SetRowCellValue(h, "AbzugSonstiges", Math.Round(toDec(AbzugSonstigesW.EditValue) / decKurs, 2))
                    .SetRowCellValue(h, "Zahlung", toStr(Zahlung.EditValue))
                    .SetRowCellValue(h, "Bemerkung", Bemerkung.Text)
                End If
            End With
            ' Speichern lädt die Belege neu und blendet die Belegfelder aus; ohne Schließen den Beleg wieder anzeigen
            Dim hBeleg As Integer = BelegeGridView.FocusedRowHandle
            BelegeSpeichern()
            ' Without bSchließen, the same row is focused again and the click handler shows its
            ' fields. If that handle is no longer valid, the fields stay hidden.
            If Not bSchließen AndAlso BelegeGridView.IsValidRowHandle(hBeleg) Then
                BelegeGridView.FocusedRowHandle = hBeleg
                BelegeGridView_Click(BelegeGridView, EventArgs.Empty)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Die Abzüge ändern die Zwischensumme gleich bei der Eingabe
    Private Sub AbzugW_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AbzugFrühstückW.EditValueChanged, AbzugSonstigesW.EditValueChanged
        ' Nothing is computed while bInBelChange is set or the fields are hidden. For example, a
        ' gross of 100, a breakfast deduction of 10 and other deductions of 5 give 85.
        If bInBelChange OrElse Not Belegfelder.Visible Then Exit Sub
        Zwischensumme.EditValue = toDec(BruttoW.EditValue) - toDec(AbzugFrühstückW.EditValue) - toDec(AbzugSonstigesW.EditValue)
    End Sub

    Private Sub btn_belege_delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_belege_delete.Click
        Try
            Dim r As DataRow = BelegeGridView.GetFocusedDataRow
            If r Is Nothing Then Exit Sub
            ' Only a click on the delete button itself asks for confirmation. Other senders delete
            ' without asking.
            If sender Is btn_belege_delete AndAlso XtraMessageBox.Show(Me, "Möchten Sie den Beleg wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            r.Delete()
            ' The fields are hidden before saving, so they do not point at the deleted row.
            Belegfelder.Visible = False
            BelegeSpeichern()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Abzug für Frühstück und Mahlzeiten eines Übernachtungsbelegs berechnen
    Private Sub FrühstückBerechnen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FrühstückBerechnen.Click
        Try
            ' Both the fields and the button must be visible.
            If Not Belegfelder.Visible Or Not FrühstückBerechnen.Visible Then Exit Sub
            Dim frm As New Frühstück2008
            ' A cancelled dialog changes nothing.
            If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            With BelegeGridView
                Dim h As Integer = .FocusedRowHandle
                .SetRowCellValue(h, "Anreise", CDate(frm.Anreise.EditValue))
                .SetRowCellValue(h, "Abreise", CDate(frm.Abreise.EditValue))
                .SetRowCellValue(h, "PauschaleAbzugFrühstück", frm.AbzugJaNein.Checked)
                .SetRowCellValue(h, "AnzF", CInt(toDec(frm.AnzF.EditValue)))
                .SetRowCellValue(h, "AnzM", CInt(toDec(frm.AnzM.EditValue)))
                .SetRowCellValue(h, "AnzA", CInt(toDec(frm.AnzA.EditValue)))
                .SetRowCellValue(h, "WertF", toDec(frm.WertF.EditValue))
                .SetRowCellValue(h, "WertM", toDec(frm.WertM.EditValue))
                .SetRowCellValue(h, "WertA", toDec(frm.WertA.EditValue))
                .SetRowCellValue(h, "VorsteuerProzentAbzug", CInt(toDec(frm.VorsteuerProzent.EditValue)))
                .SetRowCellValue(h, "AbzugFrühstück", toDec(frm.AbzugFrühstück.EditValue))
            End With
            ' The dialog's amount is multiplied by the rate, the reverse of BelegSave's division,
            ' so 10 at a rate of 2 is shown as 20.00. The field becomes read-only, so this
            ' computed deduction is not typed over.
            AbzugFrühstückW.EditValue = FormatNumber(toDec(frm.AbzugFrühstück.EditValue) * GetKurs(), 2)
            AbzugFrühstückW.Properties.ReadOnly = True
            ' This is the same subtotal formula as in AbzugW_EditValueChanged.
            Zwischensumme.EditValue = toDec(BruttoW.EditValue) - toDec(AbzugFrühstückW.EditValue) - toDec(AbzugSonstigesW.EditValue)
            auswertungBerechnen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Auszahlung"

    Private Sub AuszahlungNeu_Click()
        Try
            If ReiseID = 0 Then Exit Sub
            ' The evaluation runs first, so the trip row's totals are current when the open amount
            ' is built from them.
            auswertungBerechnen()
            ' Vorgeschlagen wird der noch offene Auszahlungsbetrag
            Dim offen As Decimal = toDec(ExistRow("Kilometergeld")) + toDec(ExistRow("Verpflegung")) - toDec(ExistRow("VerpflPauschKuerzung")) + toDec(ExistRow("Übernachtung")) _
                                   + toDec(ExistRow("Belege")) - toDec(ExistRow("Abzüge")) - toDec(ExistRow("Vorschuss")) - toDec(ExistRow("BelegeDienstlich")) - toDec(ExistRow("Sachbezüge"))
            ' Earlier payouts of the trip are subtracted. For example, an open total of 150 and
            ' earlier payouts of 100 propose 50. If payouts exceed the total, 0 is proposed.
            For Each ra As DataRow In DSReisen_Auszahlung.Tables(0).Select("ReiseID = " & ReiseID)
                offen -= toDec(ra("BetragBrutto"))
            Next
            Dim r As DataRow = DSReisen_Auszahlung.Tables(0).NewRow
            r("ReiseID") = ReiseID
            r("Datum") = Date.Today
            ' The proposal is at least 0 and rounded to two places.
            r("BetragBrutto") = Math.Round(Math.Max(offen, 0D), 2)
            DSReisen_Auszahlung.Tables(0).Rows.Add(r)
            AuszahlungSpeichern()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub AuszahlungDelete_Click()
        Try
            Dim r As DataRow = AuszahlungGridView.GetFocusedDataRow
            If r Is Nothing Then Exit Sub
            If XtraMessageBox.Show(Me, "Möchten Sie die Auszahlung wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            r.Delete()
            AuszahlungSpeichern()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub AuszahlungDeleteAll_Click()
        Try
            Dim rows() As DataRow = DSReisen_Auszahlung.Tables(0).Select("ReiseID = " & ReiseID)
            ' Without payouts, nothing happens and no question is asked.
            If rows.Length = 0 Then Exit Sub
            If XtraMessageBox.Show(Me, "Möchten Sie alle Auszahlungen dieser Reise löschen?", "Aktion bestätigen", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            For Each r As DataRow In rows
                r.Delete()
            Next
            AuszahlungSpeichern()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Zeilen anlegen und löschen"

    ' Neue Zeile der Reise in der Tabelle anlegen (Feldname, Wert, ...), markiert lassen und übernehmen
    Private Function NeueZeile(ByVal view As ColumnView, ByVal ParamArray werte() As Object) As Boolean
        ' For an unsaved trip, no row is added.
        If ReiseID = 0 Then Return False
        view.AddNewRow()
        view.SetRowCellValue(view.FocusedRowHandle, "ReiseID", ReiseID)
        ' werte holds field-value pairs, for example ("Datum", d, "inaktiv", False) sets two
        ' cells. A trailing value without a partner is ignored.
        For i As Integer = 0 To werte.Length - 2 Step 2
            view.SetRowCellValue(view.FocusedRowHandle, CStr(werte(i)), werte(i + 1))
        Next
        ' The result of ending the row is returned, so callers continue only when the grid
        ' accepted it.
        Return view.UpdateCurrentRow()
    End Function

    ' Der Tag nach dem letzten erfassten Tag der Reise, sonst der Reisebeginn; liegt er nach dem Reiseende: Hinweis, False
    Private Function NächsterTag(ByVal ds As DataSet, ByRef d As Date) As Boolean
        ' d starts at the trip's beginning. Every dated row on or after d moves d to the day after
        ' that row, so rows for days 1 and 2 give day 3. A gap, such as rows for days 1 and 3,
        ' gives day 4, so gaps are not filled. Rows before the beginning do not move d.
        d = CDate(BeginnDatum.EditValue).Date
        For Each r As DataRow In ds.Tables(0).Select("ReiseID = " & ReiseID & " AND Datum IS NOT NULL")
            If CDate(r("Datum")).Date >= d Then d = CDate(r("Datum")).Date.AddDays(1)
        Next
        If d <= CDate(EndeDatum.EditValue).Date Then Return True
        XtraMessageBox.Show(Me, "Das gewählte Datum liegt nicht im Reisezeitraum.")
        Return False
    End Function

    ' Nach dem Neuladen einer Seite die Zeile des Tages d markieren
    Private Sub TagMarkieren(ByVal view As ColumnView, ByVal d As Date)
        For i As Integer = 0 To view.RowCount - 1
            ' The first row with that date gets the focus. If no row matches, the focus stays
            ' where it is.
            If IsDate(view.GetRowCellValue(i, "Datum")) AndAlso CDate(view.GetRowCellValue(i, "Datum")).Date = d Then view.FocusedRowHandle = i : Exit For
        Next
    End Sub

    Private Sub Neu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_belege_neu.Click, btn_psch_neu.Click, btn_beköst_neu.Click, btn_mitfahrer_neu.Click, btn_vorschuss_neu.Click, btn_ttb_neu.Click
        Try
            Dim d As Date
            ' The button is chosen by its control name. A sender that is not a Control makes the
            ' cast throw, and the Catch reports it.
            Select Case CType(sender, Control).Name
                Case "btn_belege_neu"
                    ' The first receipt type in the type list is the default, or "" when the list
                    ' is empty. New receipts start in EUR with a rate of 1.
                    Dim arten As DataTable = Belegart.Properties.DataSource
                    If NeueZeile(BelegeGridView, "Datum", CDate(BeginnDatum.EditValue).Date, "Art", IIf(arten.Rows.Count > 0, arten.Rows(0)("Belegart"), ""), "Waehrung", "EUR", "Kurs", 1, _
                                 "BetragBrutto", 0, "BetragBruttoW", 0, "Vorsteuer", 0, "VorsteuerProzent", 0, "AbzugFrühstück", 0, "AbzugSonstiges", 0) Then BelegeGridView_Click(BelegeGridView, e)
                Case "btn_psch_neu"
                    ' An allowance day is calculated and saved right away, and after the refill
                    ' its row gets the focus again.
                    If NächsterTag(DSReisen_Pauschalen, d) AndAlso NeueZeile(PauschalenGridView, "Datum", d, "LandID", ReiseLand(), "inaktiv", False) Then PauschGridAnzeige() : PauschalenSpeichern() : TagMarkieren(PauschalenGridView, d)
                Case "btn_beköst_neu"
                    If NächsterTag(DSReisen_Beköst, d) AndAlso NeueZeile(BeköstigungGridView, "Datum", d, "Frühstück", 0, "Mittagessen", 0, "Abendessen", 0, "Zuzahlung", 0, _
                                 "FrühstückIsTrue", 0, "MittagessenIsTrue", 0, "AbendessenIsTrue", 0, "verrechnet", False) Then BeköstigungChange = True : BeköstigungSpeichern() : TagMarkieren(BeköstigungGridView, d)
                Case "btn_mitfahrer_neu"
                    ' Passenger and advance rows are not saved here. The passenger grid saves on
                    ' Leave.
                    NeueZeile(MitfahrerGridview, "AnzahlMitfahrer", 1, "AnzahlKM", CInt(toDec(kmDienstlich.Text)))
                Case "btn_vorschuss_neu"
                    NeueZeile(VorschüsseGridView, "Datum", Date.Today, "BetragBrutto", 0)
                Case "btn_ttb_neu"
                    ' A new activity day is only added, not saved.
                    If NächsterTag(DSReisen_TtBericht, d) Then NeueZeile(TätigkeitsberichtGridView, "Datum", d)
            End Select
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Markierte Zeile oder (…deleteall) alle Zeilen der Reise nach Rückfrage löschen und speichern
    Private Sub Löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_belege_deleteall.Click, btn_psch_delete.Click, btn_psch_deletealle.Click, btn_beköst_delete.Click, btn_beköst_deleteall.Click, _
            btn_mitfahrer_delete.Click, btn_mitfahrer_deleteall.Click, btn_vorschuss_delete.Click, btn_vorschuss_deleteall.Click, btn_ttb_delete.Click, btn_ttb_deleteall.Click
        Try
            Dim n As String = CType(sender, Control).Name
            Dim view As ColumnView = Nothing, ds As DataSet = Nothing, speichern As Action = Nothing
            ' The name prefix chooses grid, data and save routine. A name matching none of them
            ' leaves ds as Nothing, the next line throws, and the Catch reports it.
            If n.StartsWith("btn_belege") Then view = BelegeGridView : ds = DSReisen_Belege : speichern = AddressOf BelegeSpeichern
            If n.StartsWith("btn_psch") Then view = PauschalenGridView : ds = DSReisen_Pauschalen : speichern = AddressOf PauschalenSpeichern
            If n.StartsWith("btn_beköst") Then view = BeköstigungGridView : ds = DSReisen_Beköst : speichern = AddressOf BeköstigungSpeichern
            If n.StartsWith("btn_mitfahrer") Then view = MitfahrerGridview : ds = DSReisen_Mitfahrer : speichern = AddressOf MitfahrerSpeichern
            If n.StartsWith("btn_vorschuss") Then view = VorschüsseGridView : ds = DSReisen_Vorschüsse : speichern = AddressOf VorschüsseSpeichern
            If n.StartsWith("btn_ttb") Then view = TätigkeitsberichtGridView : ds = DSReisen_TtBericht : speichern = AddressOf TätigkeitsberichtSpeichern
            Dim rows() As DataRow = ds.Tables(0).Select("ReiseID = " & ReiseID)
            ' Without "deleteall" in the name, only the focused row is deleted. With no focused
            ' row, the list is empty and nothing happens.
            If Not n.Contains("deleteall") Then rows = IIf(view.GetFocusedDataRow Is Nothing, New DataRow() {}, New DataRow() {view.GetFocusedDataRow})
            If rows.Length = 0 Then Exit Sub
            If XtraMessageBox.Show(Me, IIf(rows.Length = 1, "Möchten Sie den Eintrag wirklich löschen?", "Möchten Sie alle " & rows.Length & " Einträge wirklich löschen?"), "Aktion bestätigen", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            For Each r As DataRow In rows
                r.Delete()
            Next
            ' Deleting meal rows marks the meal page changed, so BeköstigungSpeichern handles it
            ' as a change.
            BeköstigungChange = BeköstigungChange Or ds Is DSReisen_Beköst
            speichern()
            ' After meals are deleted, the reductions of the allowances are rebuilt.
            If n.StartsWith("btn_beköst") Then KürzungenNeu()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ' Tätigkeitsbericht: ein Eintrag je Reisetag, am ersten und letzten Tag mit Beginn- bzw. Endezeit der Reise
    Private Sub btn_ttb_alleneu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ttb_alleneu.Click
        Try
            If ReiseID = 0 Then Exit Sub
            If Not TageNeuAnlegen(DSReisen_TtBericht, sender, "Soll der Tätigkeitsbericht für alle Reisetage neu angelegt werden?", False,
                                  Sub(r, d)
                                      ' Only the first day gets von, the trip's begin date plus
                                      ' its begin time, and only the last day gets bis. A one-day
                                      ' trip gets both in one row, and the days in between get
                                      ' neither.
                                      If d = CDate(BeginnDatum.EditValue).Date Then r("von") = d + BeginnUhrzeit.Time.TimeOfDay
                                      If d = CDate(EndeDatum.EditValue).Date Then r("bis") = d + EndeUhrzeit.Time.TimeOfDay
                                  End Sub) Then Exit Sub
            ' The new rows pass through TätigkeitsberichtZeiten and TeilSpeichern.
            TätigkeitsberichtSpeichern()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "Felder"

    Private Sub BelegSpeichernSchließen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BelegSpeichernSchließen.Click
        ' Saving with bSchließen skips the refocus, so the fields stay hidden after the save.
        BelegSave(True)
    End Sub

    ' Zahlungsart und Bemerkung gehen gleich in den markierten Beleg (dienstliche Zahlungen mindern die Auszahlung)
    Private Sub Belegfeld_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Zahlung.EditValueChanged, Bemerkung.EditValueChanged
        ' Nothing is written while bInBelChange is set, the fields are hidden, or no valid row is
        ' focused.
        If bInBelChange OrElse Not Belegfelder.Visible OrElse Not BelegeGridView.IsValidRowHandle(BelegeGridView.FocusedRowHandle) Then Exit Sub
        If sender Is Zahlung Then
            BelegeGridView.SetRowCellValue(BelegeGridView.FocusedRowHandle, "Zahlung", toStr(Zahlung.EditValue))
            ' Only a change of the payment type reruns the evaluation. A remark changes no amount.
            auswertungBerechnen()
        Else
            BelegeGridView.SetRowCellValue(BelegeGridView.FocusedRowHandle, "Bemerkung", Bemerkung.Text)
        End If
    End Sub

    ' Länderauswahl nur bei Reisen ins Ausland; die Seiten folgen der Reiseart
    Private Sub ReiseArt_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ReiseArt.EditValueChanged
        ' The country selector and its label show only for kind "2". Otherwise the per-day country
        ' list is read-only.
        AuswahlLand.Visible = (toStr(ReiseArt.EditValue) = "2")
        Label28.Visible = AuswahlLand.Visible
        PauschalenLandLookUp1.ReadOnly = Not AuswahlLand.Visible
        tabsEinblenden()
    End Sub

    ' Fahrzeug: das Kennzeichen bringt die Nutzungsart aus den Stammdaten mit; Nutzung und Art ändern die Fahrtkosten
    Private Sub Fahrzeug_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Fahrzeugart.EditValueChanged, Kennzeichen.EditValueChanged, rgFahrzeug.EditValueChanged
        Try
            If sender Is Kennzeichen Then
                ' Single quotes in the plate are doubled so the filter expression stays valid.
                ' When several vehicles match, the last one wins. Privatfahrzeug maps to 0,
                ' Dienstfahrzeug to 1, and anything else to 2.
                For Each r As DataRow In DSFahrzeuge.Tables(0).Select("Kennzeichen = '" & toStr(Kennzeichen.EditValue).Replace("'", "''") & "'")
                    rgFahrzeug.EditValue = IIf(toStr(r("Nutzungsart")) = "Privatfahrzeug", 0, IIf(toStr(r("Nutzungsart")) = "Dienstfahrzeug", 1, 2))
                Next
            End If
            ' The selected index plus one matches the value stored as Fahrzeugnutzung.
            If sender Is rgFahrzeug Then AnzeigeFahrtkostenTAB(CInt(toDec(rgFahrzeug.EditValue)) + 1)
            ' The evaluation is skipped while there is no trip row yet.
            If ExistRow IsNot Nothing Then auswertungBerechnen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Kennzeichen_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Kennzeichen.ButtonClick
        ' Only button index 1 opens the vehicle dialog. Afterwards the plate list is built again
        ' from the vehicles that have aktiv = true.
        If e.Button.Index <> 1 Then Exit Sub
        Dim frm As New Fahrzeuge
        frm.ShowDialog(Me)
        Kennzeichen.Properties.DataSource = CreateDT("aktiv = true", "Kennzeichen", DSFahrzeuge)
    End Sub

    ' Kilometer abgleichen wie btn_km_Click: mit Tachoständen ist die Gesamtstrecke fest, sonst dienstlich + privat;
    ' das eben eingegebene Feld bleibt, das andere nimmt den Rest
    Private Sub Kilometer_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles kmDienstlich.Validating, kmPrivat.Validating, Tachoanfang.Leave, Tachoende.Leave
        Try
            ' The business kilometres are made non-negative, and the private ones are taken as
            ' entered.
            Dim dienstlich As Integer = Math.Abs(CInt(toDec(kmDienstlich.Text))), privat As Integer = CInt(toDec(kmPrivat.Text))
            If Tachoanfang.Text <> "" And Tachoende.Text <> "" Then
                ' The odometer difference fixes the total, never below 0. For example, 12000 to
                ' 12150 gives 150.
                Dim gesamt As Integer = Math.Max(0, CInt(toDec(Tachoende.Text)) - CInt(toDec(Tachoanfang.Text)))
                kmGesamt.Text = gesamt
                ' AndAlso binds tighter than OrElse. An entry in kmPrivat, or an odometer change
                ' where the two parts exceed the total, keeps the private value and gives the rest
                ' to business. For a total of 150 and a private value of 40, business becomes 110.
                If sender Is kmPrivat OrElse sender IsNot kmDienstlich AndAlso dienstlich + privat > gesamt Then
                    privat = Math.Min(privat, gesamt) : dienstlich = gesamt - privat
                Else
                    ' Otherwise business is kept and private takes the rest. Business 200 with a
                    ' total of 150 gives business 150 and private 0, and business 100 gives
                    ' private 50.
                    dienstlich = Math.Min(dienstlich, gesamt) : privat = gesamt - dienstlich
                End If
            Else
                ' Without both odometer readings, the total is simply business plus private.
                kmGesamt.Text = dienstlich + privat
            End If
            ' The integers are written back as text, so the fields show the balanced values.
            kmDienstlich.Text = dienstlich
            kmPrivat.Text = privat
            CheckKM()
            auswertungBerechnen()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

#End Region

#Region "Seitenwechsel"

    ' Zur nächsten bzw. vorigen sichtbaren Seite; der Seitenwechsel speichert die verlassene Seite
    Private Sub SeiteWechseln(ByVal iSchritt As Integer)
        ' The search moves from the current page in the given direction and skips hidden pages. It
        ' stops at the first or last page without wrapping around. If no visible page is found,
        ' the selection stays.
        Dim i As Integer = XtraTabControl1.TabPages.IndexOf(XtraTabControl1.SelectedTabPage) + iSchritt
        While i >= 0 And i < XtraTabControl1.TabPages.Count
            If XtraTabControl1.TabPages(i).PageVisible Then
                XtraTabControl1.SelectedTabPage = XtraTabControl1.TabPages(i)
                Exit Sub
            End If
            i += iSchritt
        End While
    End Sub

    Private Sub btn_save_ttb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_save_ttb.Click
        SeiteWechseln(1)
    End Sub

    Private Sub btn_save_ttb_ret_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_save_ttb_ret.Click
        SeiteWechseln(-1)
    End Sub

    Private Sub btn_fahtkosten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_fahtkosten.Click
        SeiteWechseln(1)
    End Sub

    Private Sub btn_fahrtkosten_ret_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_fahrtkosten_ret.Click
        SeiteWechseln(-1)
    End Sub

    Private Sub btn_ok_pauschalen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok_pauschalen.Click
        SeiteWechseln(1)
    End Sub

    Private Sub btn_ok_pauschalen_ret_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok_pauschalen_ret.Click
        SeiteWechseln(-1)
    End Sub

    Private Sub btn_ok_beköst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok_beköst.Click
        SeiteWechseln(1)
    End Sub

    Private Sub btn_ok_beköst_ret_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok_beköst_ret.Click
        SeiteWechseln(-1)
    End Sub

    Private Sub btn_save_vorschüsse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_save_vorschüsse.Click
        SeiteWechseln(-1)
    End Sub

#End Region

End Class
