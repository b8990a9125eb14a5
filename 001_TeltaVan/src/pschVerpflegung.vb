' A dialog that lists, for each country and each minimum-hours tier, the statutory meal allowance
' beside the company's own rate, its taxable excess and its flat-taxed part for one chosen
' effective date, and writes the edited company rates back. Load fills the country picker and the
' date dropdown, then PauschalenFüllen builds DTTemp from the statutory table PSCH and the company
' table Verpflegung_FI and binds it to the grid. Edits to Firma and 40b are checked and
' recalculated in GridView1_ValidatingEditor. OK replaces every company row of the selected date
' with one row per country, built from the grid rows, and saves through
' DBDaten.Update_DSVerpflegung_FI. Changing the date rebuilds the table, while the country picker
' only filters the grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Public Class pschVerpflegung
    Private pauschalenGridGeändert As Boolean
    ''' <summary>
    ''' Rebuilt from scratch on every PauschalenFüllen call and bound as the grid's data source;
    ''' saving reads the values back through GridView1, not from this table.
    ''' </summary>
    Private DTTemp As DataTable
    ''' <summary>
    ''' Set True only when a 40b entry is rejected, cleared at the start of each validation and by
    ''' Escape; KeyDown reads it to decide whether Escape closes the dialog.
    ''' </summary>
    Private ValiErr As Boolean = False
    Private dtLND As New DataTable

    ''' <summary>
    ''' The dropdown must be filled before PauschalenFüllen runs, because an empty date falls back
    ''' to its first item.
    ''' </summary>
    Private Sub pschVerpflegung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AuswahlLand.Properties.DataSource = Hilfsfunktionen.Laender("")
            gültigAbDropdownFüllen()
            PauschalenFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub PauschalenFüllen()
        Try
            Dim mindestens(), j As Integer
            Dim gesetzlich, steuerpflichtig, pauschal, AbBe As Decimal
            Dim FirmaBetrag As String

            ' Items(0) is the newest statutory date, given the sort in gültigAbDropdownFüllen;
            ' with an empty dropdown this throws and ends in the Catch with no table bound.
            If gültigAb.EditValue = "" Then gültigAb.EditValue = gültigAb.Properties.Items(0)
            Dim GültigAbDatum As Date = gültigAb.EditValue
            ' The round trip through ToShortDateString drops the time part; ShortDatum feeds both
            ' Select filters and the year test.
            Dim ShortDatum As Date = CDate(GültigAbDatum.ToShortDateString())
            ' Chooses the layout: before 2014 every tier gets a row, from 2014 tier 2 is skipped
            ' and tier 1 is labelled with travel days.
            Dim VergleichDatum2014 As Boolean = ShortDatum.Year < 2014

            Dim rowIDS As DataRow
            Dim ent As DataRow()
            Dim cnt As Integer = 0
            Dim Verpflegung, LandID, GesetzlichSpalte, Firmaname, Steuerpfl, Pauschale40b As DataColumn
            Dim rowVerp As DataRow, selectVerpRows As DataRow(), selectVergVerpRows As DataRow()

            ' ständig wechselnde Reisekostengesetze: bis 2014 mindestens 8 h, ab 2014 bis 24 h, ab 2020 dann ab 24 h keine zusätzliche Kappungsgrenze mehr, da drei Pauschalen hintereinander
            ReDim mindestens(10)
            FirmaBetrag = "" ' nichts bei FirmaProklammeritTextevorbelegen'
            ' Each matching setting adds one tier, stored from index 1 in the order Select returns
            ' them, so AnzahlPauschale is the number of tiers; more than ten matches overrun the
            ' array and end in the Catch.
            ent = DBDaten.DSEinstellungen.Tables(0).Select("Einstellung Like 'MinStundenPauschale%' AND Wert Is Not Null")
            For Each rowIDS In ent
                cnt += 1
                mindestens(cnt) = CInt(rowIDS.Item("wert").ToString)
            Next
            Dim AnzahlPauschale As Integer = cnt

            'Datenbanktabelle anlegen'
            DTTemp = New DataTable

            'Spalten erzeugen'
            Verpflegung = New DataColumn
            Verpflegung.DataType = System.Type.GetType("System.String")
            Verpflegung.ColumnName = "Land"
            DTTemp.Columns.Add(Verpflegung)

            Pauschale40b = New DataColumn
            Pauschale40b.DataType = System.Type.GetType("System.String")
            Pauschale40b.ColumnName = "Pauschale"
            DTTemp.Columns.Add(Pauschale40b)

            GesetzlichSpalte = New DataColumn
            GesetzlichSpalte.DataType = System.Type.GetType("System.Decimal")
            GesetzlichSpalte.ColumnName = "Gesetzlich"
            DTTemp.Columns.Add(GesetzlichSpalte)

            Firmaname = New DataColumn
            Firmaname.DataType = System.Type.GetType("System.String")
            Firmaname.ColumnName = "Firma"
            ' Firma is text so that an empty cell can mean "no company rate"; btn_ok_Click tests
            ' for that empty text, not for 0.
            DTTemp.Columns.Add(Firmaname)

            Steuerpfl = New DataColumn
            Steuerpfl.DataType = System.Type.GetType("System.Decimal")
            Steuerpfl.ColumnName = "Steuerpfl"
            DTTemp.Columns.Add(Steuerpfl)

            Pauschale40b = New DataColumn
            Pauschale40b.DataType = System.Type.GetType("System.Decimal")
            Pauschale40b.ColumnName = "40b"
            DTTemp.Columns.Add(Pauschale40b)

            LandID = New DataColumn
            LandID.DataType = System.Type.GetType("System.Int32")
            LandID.ColumnName = "LandID"
            DTTemp.Columns.Add(LandID)

            'Datenbanktabelle füllen
            For Each rowIDS In Hilfsfunktionen.Laender(gültigAb.EditValue.ToString).Rows
                For j = 1 To AnzahlPauschale
                    ' Empty branch: from 2014 tier 2 gets no row at all.
                    If VergleichDatum2014 = False And j = 2 Then

                    Else
                        rowVerp = DTTemp.NewRow
                        rowVerp("LandID") = CInt(rowIDS("LandID"))
                        rowVerp("Land") = rowIDS("Name").ToString
                        ' The newest statutory row whose gültigAb is not later than the date comes
                        ' first after the DESC sort. Example: rows valid from 2019 and 2023 with a
                        ' 2024 date give the 2023 row; a date before all rows gives 0.
                        selectVerpRows = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & rowVerp("LandID") & " AND '" & ShortDatum _
                            & "' >= gültigAb ", "gültigAb DESC")
                        If selectVerpRows.Length > 0 Then
                            ' Tier j reads column Verpflegungspauschale j, so from 2014 the second
                            ' grid row shows column 3, matching the copy into index 3 when saving.
                            gesetzlich = CDec(selectVerpRows(0).Item("Verpflegungspauschale" & CStr(j)))
                        Else
                            gesetzlich = 0
                        End If

                        ' Same newest-not-later lookup on the company table, giving the company
                        ' rate and its flat-taxed part.
                        selectVergVerpRows = DBDaten.DSVerpflegung_FI.Tables(0).Select("LandID=" & rowVerp("LandID") & " AND '" & ShortDatum _
                            & "' >= gültigAb ", "gültigAb DESC")
                        If selectVergVerpRows.Length > 0 Then
                            steuerpflichtig = CDec(selectVergVerpRows(0).Item("Verpflegungspauschale" & CStr(j)))
                            FirmaBetrag = FormatNumber(selectVergVerpRows(0).Item("Verpflegungspauschale" & CStr(j)).ToString, 2).ToString
                            pauschal = CDec(selectVergVerpRows(0).Item("pauschalbesteuert" & CStr(j)))

                            ' Only the amount above the statutory rate is taxable, otherwise 0;
                            ' the inner IIf calls return their own value. Example: company 30 and
                            ' statutory 24 give 6, company 20 gives 0.
                            AbBe = IIf(steuerpflichtig > IIf(gesetzlich = 0, 0, gesetzlich), IIf(steuerpflichtig = 0, 0, steuerpflichtig) - IIf(gesetzlich = 0, 0, gesetzlich), 0)
                        Else
                            ' No company row for this country and date: Firma stays empty and
                            ' every derived value is 0.
                            pauschal = 0
                            FirmaBetrag = ""
                            steuerpflichtig = 0
                            AbBe = 0
                        End If

                        ' Example: with mindestens(1) = 8 the label is " - min. 8 Stunden", and
                        ' from 2014 tier 1 also gets " + An-/Abreise".
                        rowVerp("Pauschale") = " - min. " & CStr(mindestens(j)) & " Stunden" & IIf(((j = 1) And (VergleichDatum2014 = False)), " + An-/Abreise", "")
                        rowVerp("Gesetzlich") = gesetzlich
                        rowVerp("Firma") = FirmaBetrag
                        rowVerp("Steuerpfl") = AbBe
                        rowVerp("40b") = pauschal
                        DTTemp.Rows.Add(rowVerp)
                    End If
                Next j
            Next

            ' In the standard variant the company columns are display-only, so Firma and 40b
            ' cannot be edited there.
            If gl_programmVariante = Variante.Standard Then
                GridView1.Columns("Firma").OptionsColumn.AllowEdit = False
                GridView1.Columns("Firma").OptionsColumn.AllowFocus = False
                GridView1.Columns("40b").OptionsColumn.AllowEdit = False
                GridView1.Columns("40b").OptionsColumn.AllowFocus = False
            End If

            If gl_programmVariante = Variante.Standard Then Hinweispro.Visible = True

            GridControl1.DataSource = DTTemp
            GridView1.ExpandAllGroups()

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' The "Enter" button applies a typed date through the same range check and rebuild as an
    ''' edited value.
    ''' </summary>
    Private Sub gültigAb_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles gültigAb.ButtonClick
        If e.Button.Caption = "Enter" Then
            gültigAb_EditValueChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub gültigAb_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gültigAb.EditValueChanged
        Try
            Dim datum1 As Integer
            ' Assigning the OADate Double to an Integer rounds to the nearest whole day, so 18:00
            ' counts as the next day; the result is used only for the range test.
            datum1 = CDate(gültigAb.EditValue).ToOADate
            ' Both bounds are inclusive, so 1 Jan 2030 is still accepted. Unlike
            ' SelectedIndexChanged, this path does not reload the country picker.
            If CDate(Date.FromOADate(datum1)) < DateSerial(2000, 1, 1) Or _
                CDate(Date.FromOADate(datum1)) > DateSerial(2030, 1, 1) Then
                XtraMessageBox.Show("Es wurde ein ungültiges Datum eingegeben.")
            Else
                Call PauschalenFüllen()
            End If
        Catch ex As Exception
            ' Any conversion failure, such as text that is not a date, ends here; errors inside
            ' PauschalenFüllen are caught there and not here.
            XtraMessageBox.Show("Das Datumsformat ist nicht korrekt! Bitte geben Sie das Datum mit dem Format dd.mm.yyyy (Tag.Monat.Jahr) ein.")
        End Try
    End Sub

    Private Sub gültigAbDropdownFüllen()
        Try
            Dim i As Integer
            ' Cleared first, so the refill after a save does not pile up entries.
            gültigAb.Properties.Items.Clear()

            Dim dsh As New DataSetHelper()
            ' Statutory dates come first, newest first, then company dates, newest first, so the
            ' list is not one sorted sequence and a date present in both tables appears twice.
            Dim DTGültigAb As DataTable = dsh.SelectDistinct("DistinctGültigAb", DBDaten.DSPauschalen.Tables("PSCH"), "gültigAb")
            Dim DTGültigAb1 As DataTable = dsh.SelectDistinct("DistinctGültigAb1", DBDaten.DSVerpflegung_FI.Tables(0), "gültigAb")

            Dim dv As New DataView()
            dv = DTGültigAb.DefaultView
            dv.Sort = "gültigAb DESC"
            For i = 0 To dv.Count - 1
                gültigAb.Properties.Items.Add(CDate(dv.Item(i).Item("gültigAb")).ToShortDateString)
            Next

            dv = DTGültigAb1.DefaultView
            dv.Sort = "gültigAb DESC"
            For i = 0 To dv.Count - 1
                gültigAb.Properties.Items.Add(CDate(dv.Item(i).Item("gültigAb")).ToShortDateString)
            Next

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub GridView1_CustomColumnSort(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles GridView1.CustomColumnSort
        ' Deutschland always sorts before every other country; the rest use culture-aware
        ' String.Compare. Example: "Deutschland" against "Albanien" gives -1.
        If e.Column.FieldName = "Land" Then
            ' Only the Land column is handled here; other columns keep the grid's default sort.
            e.Handled = True
            Dim text1 As String = e.Value1.ToString
            Dim text2 As String = e.Value2.ToString
            If text1 = "Deutschland" And text2 <> "Deutschland" Then
                e.Result = -1
            ElseIf text2 = "Deutschland" And text1 <> "Deutschland" Then
                e.Result = 1
            Else
                e.Result = String.Compare(text1, text2)
            End If
        End If
    End Sub

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim AktGridview As GridView = DirectCast(sender, GridView)
        ' Reset on every validation, so only a rejection of the current 40b entry blocks Escape.
        ValiErr = False
        Dim Auszahlung40b, GesetzlichPausch, SteuerplfPausch, FirmaWert, abzug As Decimal
        Dim FirmaText As String

        Try
            With AktGridview
                If .FocusedColumn.FieldName = "40b" Then ' Steuerfreier Auszahlungsbetrag darf Steuerpflichtigen Betrag nicht übersteigen
                    ' Both limits come from the edited row; Steuerpfl is the company excess kept
                    ' current by the Firma branch.
                    GesetzlichPausch = CDec(.GetRowCellValue(.FocusedRowHandle, .Columns("Gesetzlich")))
                    SteuerplfPausch = CDec(.GetRowCellValue(.FocusedRowHandle, .Columns("Steuerpfl")))
                    Try
                        Auszahlung40b = CDec(e.Value)
                    Catch
                        ValiErr = True
                        e.Valid = False
                        XtraMessageBox.Show("Bitte geben Sie mindestens eine 0 als Wert des Feldes ein!")
                    End Try
                    ' Both checks run, so when both fail the second ErrorText wins. Example: with
                    ' Gesetzlich 24 and Steuerpfl 6, entering 5 passes, 10 fails the first check
                    ' and 30 fails both, showing the statutory message.
                    If Auszahlung40b > SteuerplfPausch Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Der Wert darf nicht größer als der steuerpflichtige Betrag sein."
                    End If

                    If Auszahlung40b > GesetzlichPausch Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Der Wert darf nicht größer als die gesetzliche Pauschale sein."
                    End If

                End If

                If .FocusedColumn.FieldName = "Firma" Then ' Erstattung durch Firma kann die gesetzliche Pauschale verer nicht weiter mindern als auf 0
                    FirmaText = ""
                    ' Here SteuerplfPausch holds the statutory rate, which is the base for the
                    ' excess below.
                    SteuerplfPausch = CDec(.GetRowCellValue(.FocusedRowHandle, .Columns("Gesetzlich")))
                    Try
                        FirmaWert = CDec(e.Value)
                        FirmaText = FormatNumber(e.Value.ToString, 2).ToString ' macht 20 zu 20,00, 12.30 zu 12,30
                    Catch
                        If e.Value.ToString <> "" Then
                            e.Valid = False
                            XtraMessageBox.Show("Bitte geben Sie mindestens eine 0 als Wert des Feldes ein oder lassen Sie das Feld leer!")
                            Exit Sub
                        End If
                    End Try
                    If FirmaWert = 0 Then
                        abzug = 0
                    Else
                        ' Same excess rule as in PauschalenFüllen. Example: statutory 28 with
                        ' Firma 35 gives 7, while Firma 20 gives 0.
                        abzug = IIf(FirmaWert > IIf(SteuerplfPausch = 0, 0, SteuerplfPausch), IIf(FirmaWert = 0, 0, FirmaWert) - IIf(SteuerplfPausch = 0, 0, SteuerplfPausch), 0)
                        If abzug < 0 Then abzug = 0
                    End If
                    ' Steuerpfl is recalculated at once, and 40b is lowered to the new excess so
                    ' that 40b never exceeds Steuerpfl. Example: a 40b of 10 becomes 7.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerpfl"), abzug)
                    Auszahlung40b = CDec(.GetRowCellValue(.FocusedRowHandle, .Columns("40b")))
                    If Auszahlung40b > abzug Then .SetRowCellValue(.FocusedRowHandle, .Columns("40b"), abzug)
                    ' The cell stores the formatted text. ValiErr is never set in this branch, so
                    ' Escape still closes the dialog after a rejected Firma entry.
                    e.Value = FirmaText
                    pauschalenGridGeändert = True
                End If

            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Zero opacity hides the form before it closes.
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        Dim AktGridview As GridView = DirectCast(sender, GridView)

        Try
            With AktGridview

            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            Dim kürzungGW(10), FirmaGW(10), steuerpfl(10) As Decimal

            Dim Zähler As Boolean

            ' Without clearing the filter only the filtered country's rows would be counted, while
            ' the deletion below still removes every country's rows for the date.
            GridView1.ActiveFilter.Clear()

            Dim Vform As DevExpress.XtraGrid.Views.Base.ColumnView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

            ' And, not AndAlso, so both calls always run; if either fails the click ends without
            ' changing any data.
            If Not (Vform.PostEditor And Vform.UpdateCurrentRow()) Then Exit Sub

            Dim eingestellteDatum As Date = gültigAb.EditValue
            Dim DatumOhneZeit As Date = CDate(eingestellteDatum.ToShortDateString)

            Dim Löschzeile As DataRow
            ' All company rows of the same day are removed, so the save replaces that date as a
            ' whole; a country with no Firma entry ends up with no row for it.
            For Each Löschzeile In DBDaten.DSVerpflegung_FI.Tables("Verpflegung_FI").Rows
                Dim LöschDatum As Date = CDate(Löschzeile("gültigab"))
                If CDate(LöschDatum.ToShortDateString) = CDate(DatumOhneZeit) Then Löschzeile.Delete()
            Next

            Dim AktZeile, j, rowIDX As Integer
            Dim LandID As Integer
            Dim newRow As DataRow

            rowIDX = 0 ' Anzahl der gespeicherten Gridzeilen für SQLString'
            AktZeile = 0

            With GridView1
                ' AktZeile counts the tier slot within the current country, starting at 1; rows
                ' with LandID 0 take no slot.
                For j = 0 To .DataRowCount - 1
                    If Not .IsGroupRow(j) And Not .RowCount <= 0 Then
                        LandID = CInt(.GetRowCellValue(j, .Columns("LandID")))
                        If LandID <> 0 Then ' nur aktuelle ID aufschreiben
                            AktZeile = AktZeile + 1
                            ' Zähler records that the country has at least one company rate, which
                            ' decides whether a row is written.
                            If .GetRowCellValue(j, .Columns("Firma")).ToString <> "" Then 'Speicherung der aktuellen Datenzeile in Variable'
                                kürzungGW(AktZeile) = CDec(.GetRowCellValue(j, .Columns("Firma"))) ' gw = größerWert sind die Firmeneigenen Pauschalen'
                                FirmaGW(AktZeile) = CDec(.GetRowCellValue(j, .Columns("40b"))) ' gw = größerWert sind die Firmeneigenen Pauschalen'
                                ' The directly taxed part is the excess minus the flat-taxed part.
                                ' Example: Firma 35, Steuerpfl 7 and 40b 5 are stored as 35, 2 and
                                ' 5.
                                steuerpfl(AktZeile) = CDec(.GetRowCellValue(j, .Columns("Steuerpfl"))) - (CDec(.GetRowCellValue(j, .Columns("40b"))))
                                Zähler = True
                            Else
                                kürzungGW(AktZeile) = 0 ' gw = größerWert sind die Firmeneigenen Pauschalen'
                                FirmaGW(AktZeile) = 0
                                steuerpfl(AktZeile) = 0
                            End If

                            ' A different LandID on the next handle marks the country's last row,
                            ' so this depends on the grid keeping each country's rows next to each
                            ' other, as PauschalenFüllen adds them.
                            If LandID <> CInt(.GetRowCellValue(j + 1, .Columns("LandID"))) Then  ' letzte Zeile des Datensatzes'
                                If Zähler = True Then
                                    newRow = DBDaten.DSVerpflegung_FI.Tables("Verpflegung_FI").NewRow()

                                    ' From 2014 the grid has no tier-2 row, so the second grid row
                                    ' lands in index 2 and is copied to index 3, the column
                                    ' PauschalenFüllen reads for that tier.
                                    If DatumOhneZeit.Year >= 2014 Then
                                        kürzungGW(3) = kürzungGW(2)
                                        steuerpfl(3) = steuerpfl(2)
                                        FirmaGW(3) = FirmaGW(2)
                                    End If

                                    newRow.Item("landID") = LandID
                                    ' Stored as the short date text of the selected date, so it
                                    ' matches the day compared in the deletion above.
                                    newRow.Item("gültigAb") = DatumOhneZeit.ToShortDateString
                                    newRow.Item("Verpflegungspauschale1") = kürzungGW(1)
                                    newRow.Item("direktbesteuert1") = steuerpfl(1)
                                    newRow.Item("pauschalbesteuert1") = FirmaGW(1)
                                    newRow.Item("Verpflegungspauschale2") = kürzungGW(2)
                                    newRow.Item("direktbesteuert2") = steuerpfl(2)
                                    newRow.Item("pauschalbesteuert2") = FirmaGW(2)
                                    newRow.Item("Verpflegungspauschale3") = kürzungGW(3)
                                    newRow.Item("direktbesteuert3") = steuerpfl(3)
                                    newRow.Item("pauschalbesteuert3") = FirmaGW(3)
                                    ' Indexes 4 and 5 hold values only when more than three tiers
                                    ' are configured; the arrays are new on each click, so
                                    ' otherwise they are 0.
                                    newRow.Item("Verpflegungspauschale4") = kürzungGW(4)
                                    newRow.Item("direktbesteuert4") = steuerpfl(4)
                                    newRow.Item("pauschalbesteuert4") = FirmaGW(4)
                                    newRow.Item("Verpflegungspauschale5") = kürzungGW(5)
                                    newRow.Item("direktbesteuert5") = steuerpfl(5)
                                    newRow.Item("pauschalbesteuert5") = FirmaGW(5)
                                    DBDaten.DSVerpflegung_FI.Tables("Verpflegung_FI").Rows.Add(newRow)
                                End If
                                ' The slot counter and the flag are reset at every country
                                ' boundary, even when no row was written.
                                AktZeile = 0
                                Zähler = False
                            End If
                        End If
                    End If
                    rowIDX = rowIDX + 1
                Next
            End With
            ' On success the dialog closes with OK; on failure the Load handler rebuilds the
            ' dropdown and the table from DBDaten, which discards the grid edits. The dropdown is
            ' refilled in both cases.
            If DBDaten.Update_DSVerpflegung_FI(True) Then
                Me.Opacity = 0
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                pschVerpflegung_Load(Me, EventArgs.Empty)
            End If

            gültigAbDropdownFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub GridControl1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl1.Leave
        If pauschalenGridGeändert Then

        End If
    End Sub

    Private Sub pschVerpflegung_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see Escape first. It cancels the dialog only while the last
        ' validation passed; after a refused entry it only clears the flag.
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, EventArgs.Empty)
        ElseIf e.KeyData = Keys.Escape Then
            ValiErr = False
        End If
    End Sub

    Private Sub AuswahlLand_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AuswahlLand.EditValueChanged
        Try
            ' The new filter replaces any earlier one, and quotes are doubled for the criteria
            ' syntax, so Côte d'Ivoire becomes 'Côte d''Ivoire'.
            Dim messageText As String = AuswahlLand.EditValue.ToString()
            GridView1.Columns("Land").FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(DevExpress.XtraGrid.Columns.ColumnFilterType.Custom, Nothing, String.Concat("[Land] = '", messageText.Replace("'", "''"), "'"), "")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub gültigAb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gültigAb.SelectedIndexChanged
        ' Picking a date reloads the country list for that date and rebuilds the table, and the
        ' empty criteria clear the Land filter; AuswahlLand's own value is not reset.
        AuswahlLand.Properties.DataSource = Hilfsfunktionen.Laender(gültigAb.EditValue.ToString)
        PauschalenFüllen()
        GridView1.Columns("Land").FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(DevExpress.XtraGrid.Columns.ColumnFilterType.Custom, Nothing, "", "")
    End Sub

End Class
