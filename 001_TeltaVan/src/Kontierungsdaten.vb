''' <summary>
''' Edits the Kontierungsdaten table in two grids, one for each ReisenderArt value (1 feeds the RKA
''' controls, 2 feeds the RKU controls), plus an employee grid on a third tab. On load, each grid
''' gets its rows from the database and a lookup list built from the shared Belegarten and
''' per-country Pauschalen data. Choosing a lookup entry copies its LandID and Art into the focused
''' row. Button handlers add, bulk-add, delete or clear grid rows, and the SKR handlers fill
''' Gegenkonto and Steuerschlüssel from the tables behind Daten.ConnSKR. Kontierungsdaten changes
''' reach the database only through kontierungsdatenSpeichern, which rebuilds the rows of one
''' ReisenderArt in the shared DBDaten.DSKontierungsdaten and sets kontierungsdatenGespeichert for
''' btn_ok_Click to read.
''' </summary>
Public Class Kontierungsdaten

    ''' <summary>
    ''' Set to False at the start of every kontierungsdatenSpeichern call and to True only after
    ''' Update_DSKontierungsdaten reports success. This lets btn_ok_Click tell whether the save it
    ''' just started went through; an early exit or a caught exception leaves it False.
    ''' </summary>
    Private kontierungsdatenGespeichert As Boolean

    Private Sub Kontierungsdaten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' The form opens showing Titel, and AuswahlKontierungsdaten_SelectedPageChanged swaps
            ' the two titles when the user moves to TabPage3 and back.
            TitelMA.Visible = False
            Titel.Visible = True

            ' Both lists are rebuilt from the database here. kontierungsdatenSpeichern and
            ' btn_ok_Click call this handler again after a failed update, so the grids get new
            ' data sources and drop their unsaved edits.
            KontierungsdatenFüllen(1)
            KontierungsdatenFüllen(2)
            MitarbeiterFüllen()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try


    End Sub

    ''' <summary>
    ''' Builds the lookup list and the grid rows for one ReisenderArt. The value 1 binds them to
    ''' RKALookUp and RKAGrid, and any other value binds them to RKULookUp and RKUGrid. RK is a new
    ''' table on every call, so each grid gets its own lookup table with the same content.
    ''' </summary>
    Private Sub KontierungsdatenFüllen(ByVal ReisenderArt As Integer)

        'Reisekostenarten für Auswahl

        Dim RK As New DataTable

        ' RKart is the text shown in the lookup, while LandID and Art are the values the lookup
        ' handlers copy into the focused row. An entry with a country differs from its Art only by
        ' the appended country name.
        Dim RKart As New DataColumn()
        RKart.DataType = System.Type.GetType("System.String")
        RKart.ColumnName = "RKart"
        RK.Columns.Add(RKart)


        Dim LandID As New DataColumn()
        LandID.DataType = System.Type.GetType("System.Int32")
        LandID.ColumnName = "LandID"
        RK.Columns.Add(LandID)

        Dim Art As New DataColumn()
        Art.DataType = System.Type.GetType("System.String")
        Art.ColumnName = "Art"
        RK.Columns.Add(Art)


        Dim RK_Zeile As DataRow
        Dim Beleg_Zeile As DataRow
        Dim Fahrt_Zeile As DataRow
        Dim VA_Zeile As DataRow
        Dim LND_Zeile As DataRow
        Dim Ü_Zeile As DataRow
        Dim VMA_Zeile As DataRow
        Dim ds As DataSet


        ' Each Belegart becomes an entry whose display text (cut to 50 characters, as
        ' _Reisekostenart is) and Art are its name and whose LandID is 0.
        For Each Beleg_Zeile In DBDaten.DSBelegarten.Tables(0).Rows

            RK_Zeile = RK.NewRow

            RK_Zeile("RKart") = Strings.Left(Beleg_Zeile("Belegart").ToString(), 50)
            RK_Zeile("LandID") = 0
            RK_Zeile("Art") = Beleg_Zeile("Belegart").ToString()
            RK.Rows.Add(RK_Zeile)

        Next

        ' Fahrtkosten and Verrechnete Sachbezüge are fixed entries that are not Belegarten, with
        ' LandID 0. SetAlleNeu adds grid rows with exactly these two names when the in-memory
        ' table has none for the ReisenderArt.
        Fahrt_Zeile = RK.NewRow

        Fahrt_Zeile("RKart") = "Fahrtkosten"
        Fahrt_Zeile("LandID") = 0
        Fahrt_Zeile("Art") = "Fahrtkosten"
        RK.Rows.Add(Fahrt_Zeile)

        VA_Zeile = RK.NewRow

        VA_Zeile("RKart") = "Verrechnete Sachbezüge"
        VA_Zeile("LandID") = 0
        VA_Zeile("Art") = "Verrechnete Sachbezüge"
        RK.Rows.Add(VA_Zeile)



        ' Each country yields two entries carrying its LandID, one with Art VMA-Pauschale and one
        ' with Art Ü-Pauschale. For a country named Frankreich the texts are VMA-Pauschale
        ' Frankreich and Ü-Pauschale Frankreich, the same texts SetAlleNeu writes into
        ' _Reisekostenart for new Pauschale rows.
        For Each LND_Zeile In DBDaten.DSPauschalen.Tables("LND").Rows

            Ü_Zeile = RK.NewRow

            Ü_Zeile("RKart") = Strings.Left("VMA-Pauschale " & LND_Zeile("Name").ToString(), 50)
            Ü_Zeile("LandID") = LND_Zeile("LandID")
            Ü_Zeile("Art") = "VMA-Pauschale"
            RK.Rows.Add(Ü_Zeile)

            VMA_Zeile = RK.NewRow

            VMA_Zeile("RKart") = Strings.Left("Ü-Pauschale " & LND_Zeile("Name").ToString(), 50)
            VMA_Zeile("LandID") = LND_Zeile("LandID")
            VMA_Zeile("Art") = "Ü-Pauschale"
            RK.Rows.Add(VMA_Zeile)

        Next


        ' Daten füllen 

        ds = New DataSet()

        ' The LEFT JOIN keeps every Kontierungsdaten row of this ReisenderArt even when no Länder
        ' row matches its LandID, in which case Name comes back null.
        ds = DBDaten.CreateDS(Daten.ConnReisen, "SELECT Kontierungsdaten.*, Länder.Name FROM Kontierungsdaten LEFT JOIN Länder ON Kontierungsdaten.LandID = Länder.LandID WHERE Kontierungsdaten.ReisenderArt = " & ReisenderArt)

        ' _Reisekostenart exists only in memory. It is rebuilt here on each load and is not among
        ' the columns kontierungsdatenSpeichern copies back into DBDaten.DSKontierungsdaten.
        ds.Tables(0).Columns.Add("_Reisekostenart")


        Dim row As DataRow

        For Each row In ds.Tables(0).Rows

            ' Rebuilds the display text so it matches the RKart text of the lookup entry.
            ' Reisekostenart Ü-Pauschale with Name Frankreich gives Ü-Pauschale Frankreich. A null
            ' Name joins as an empty string and Trim drops the trailing blank, so Fahrtkosten
            ' stays Fahrtkosten.
            row("_Reisekostenart") = Strings.Left(Trim(CType(row("Reisekostenart") & " " & row("Name"), String)), 50)

        Next

        If ReisenderArt = 1 Then
            RKALookUp.DataSource = RK
            RKAGrid.DataSource = ds.Tables(0)
        Else
            RKULookUp.DataSource = RK
            RKUGrid.DataSource = ds.Tables(0)

        End If


    End Sub

    ''' <summary>
    ''' The RKA and RKU buttons run the same four helpers; only the grid, its view and, for bulk
    ''' add, the ReisenderArt passed along differ.
    ''' </summary>
    Private Sub btn_rka_neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rka_neu.Click

        SetNeu(RKAGrid, RKAGridView)

    End Sub

    ''' <summary>
    ''' Bulk add passes 1, so its queries and in-memory checks look only at trips and rows of
    ''' ReisenderArt 1.
    ''' </summary>
    Private Sub btn_rka_alleneu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rka_alleneu.Click

        SetAlleNeu(RKAGrid, RKAGridView, 1)

    End Sub

    Private Sub btn_rka_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rka_delete.Click

        SetDelete(RKAGrid, RKAGridView)

    End Sub

    Private Sub btn_rka_deleteall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rka_deleteall.Click

        SetDeleteAll(RKAGrid, RKAGridView)

    End Sub

    Private Sub btn_rku_neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rku_neu.Click

        SetNeu(RKUGrid, RKUGridView)

    End Sub

    Private Sub btn_rku_alleneu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rku_alleneu.Click

        ' ReisenderArt 2 selects the trips and Kontierungsdaten rows that belong to the RKU list.
        SetAlleNeu(RKUGrid, RKUGridView, 2)

    End Sub

    Private Sub btn_rku_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rku_delete.Click

        SetDelete(RKUGrid, RKUGridView)

    End Sub

    Private Sub btn_rku_deleteall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rku_deleteall.Click

        SetDeleteAll(RKUGrid, RKUGridView)


    End Sub

    ''' <summary>
    ''' Starts a new row in the given view after committing any open cell edit. The new row stays in
    ''' the grid's data source until kontierungsdatenSpeichern copies it into the shared table.
    ''' </summary>
    Private Sub SetNeu(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)

        Try
            With view
                .ClearGrouping()
                Dim _view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                ' PostEditor pushes the value of an open cell editor into the row, and
                ' UpdateCurrentRow commits the row to the data source. And does not short-circuit,
                ' so both run, and a False from either cancels the action.
                If (_view.PostEditor() And _view.UpdateCurrentRow()) = False Then
                    Exit Sub
                End If
                .AddNewRow()
                .FocusedColumn = .Columns("_Reisekostenart")
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Adds grid rows for each receipt type, fixed entry and Pauschale country used by trips of
    ''' ReisenderArt Index that has no Kontierungsdaten row yet. The new rows exist only in the grid
    ''' until the next save.
    ''' </summary>
    Private Sub SetAlleNeu(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Index As Integer)

        Try

            ' Nothing happens unless the user answers Yes; the save below also waits for that
            ' answer.
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Hiermit werden für alle vorhandenen Reisekostenarten Einträge in der Liste angelegt.", _
                                                      "Aktion bestätigen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                ' The grid is saved first because the queries below compare against the
                ' Kontierungsdaten table in the database, and the fixed-entry checks compare
                ' against DBDaten.DSKontierungsdaten. Without the save, rows that so far exist
                ' only in the grid would be added a second time.
                kontierungsdatenSpeichern(grid, view, Index)

                ' Neue Kontierungsdaten anhand der Reisekostenarten
                Dim ds As New DataSet
                Dim row As DataRow
                Dim rows As DataRow()
                Dim table As DataTable
                Dim Fahrtrow As DataRow
                Dim Fahrttable As DataTable
                Dim Verarow As DataRow
                Dim Veratable As DataTable

                ds.Clear()

                ' Collects each distinct Art and VorsteuerProzent pair on receipts of trips with
                ' this ReisenderArt, then drops pairs already stored. The pair is compared as one
                ' text key, so Art Hotel at 19 percent becomes Hotel;19 and stays in the result if
                ' Kontierungsdaten only holds Hotel at 7.
                ds = DBDaten.CreateDS(Daten.ConnReisen, "SELECT DISTINCT [ReisenBelege].Art, [ReisenBelege].VorsteuerProzent FROM Reisen " _
                                                      & "INNER JOIN [ReisenBelege] ON Reisen.ReiseID = [ReisenBelege].ReiseID " _
                                                      & "WHERE Reisen.ReisenderArt=" & Index _
                                                      & " AND [ReisenBelege].[Art] & ';' & [VorsteuerProzent] Not In (SELECT Reisekostenart & ';' & VorsteuerProzent FROM Kontierungsdaten WHERE ReisenderArt=" & Index & ")")


                table = ds.Tables(0)

                For Each row In table.Rows

                    With view

                        ' AddNewRow focuses the new row, so FocusedRowHandle addresses it in the
                        ' SetRowCellValue calls that follow.
                        .AddNewRow()

                        ' The display text is the receipt type cut to 50 characters, as in the
                        ' lookup, while Reisekostenart below keeps the full type. LandID 0 matches
                        ' the Belegart lookup entries, and the account fields start as 0 or empty
                        ' for the user or an SKR button to fill.
                        .SetRowCellValue(.FocusedRowHandle, .Columns("_Reisekostenart"), Strings.Left(row("Art").ToString(), 50))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("VorsteuerProzent"), row("VorsteuerProzent"))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("MaximumAutoBetrag"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Gegenkonto"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerschlüssel"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Reisekostenart"), row("Art"))

                    End With

                Next

                table = Nothing

                ' Fahrtkosten
                rows = DBDaten.DSKontierungsdaten.Tables(0).Select("Reisekostenart='Fahrtkosten' AND ReisenderArt=" & Index)
                ' This check runs against the in-memory table the save above just rebuilt from the
                ' grid, so an existing Fahrtkosten row prevents a duplicate. Fahrtkosten is added
                ' even when no trip used it.
                If rows.Length = 0 Then


                    With view

                        .AddNewRow()

                        .SetRowCellValue(.FocusedRowHandle, .Columns("_Reisekostenart"), "Fahrtkosten")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("VorsteuerProzent"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("MaximumAutoBetrag"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Gegenkonto"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerschlüssel"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Reisekostenart"), "Fahrtkosten")

                    End With

                End If

                ' Verrechnete Sachbezüge
                rows = DBDaten.DSKontierungsdaten.Tables(0).Select("Reisekostenart='Verrechnete Sachbezüge' AND ReisenderArt=" & Index)
                ' Same check for Verrechnete Sachbezüge, which also gets VorsteuerProzent 0 and
                ' LandID 0.
                If rows.Length = 0 Then


                    With view
                        .AddNewRow()

                        .SetRowCellValue(.FocusedRowHandle, .Columns("_Reisekostenart"), "Verrechnete Sachbezüge")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("VorsteuerProzent"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("MaximumAutoBetrag"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Gegenkonto"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerschlüssel"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Reisekostenart"), "Verrechnete Sachbezüge")

                    End With

                End If

                ' Übernachtungspauschalen

                Dim ds1 As New DataSet

                ds1.Clear()

                ' Selects countries in ReisenPauschalen with an Übernachtungspauschale above 0 on
                ' trips of this ReisenderArt that have no Ü-Pauschale row for that LandID yet.
                ' DISTINCT returns one row per LandID and name pair, in LandID order.
                ds1 = DBDaten.CreateDS(Daten.ConnReisen, "SELECT DISTINCT [ReisenPauschalen].LandID, Länder.Name FROM Reisen INNER JOIN (Länder INNER JOIN [ReisenPauschalen] ON Länder.LandID = [ReisenPauschalen].LandID) ON Reisen.ReiseID = [ReisenPauschalen].ReiseID " _
                                                       & "WHERE Not Exists (SELECT ID FROM Kontierungsdaten WHERE LandID=[ReisenPauschalen].LandID AND ReisenderArt=" & Index & " AND Reisekostenart='Ü-Pauschale') AND Reisen.ReisenderArt=" & Index & " AND [ReisenPauschalen].Übernachtungspauschale>0 ORDER BY [ReisenPauschalen].LandID")


                Fahrttable = ds1.Tables(0)

                For Each Fahrtrow In Fahrttable.Rows

                    With view

                        .AddNewRow()

                        ' The display text and LandID follow the lookup entry for the same
                        ' country, while Reisekostenart holds only Ü-Pauschale. The stored row
                        ' therefore keeps the country in LandID, and the load rebuilds the name
                        ' from Länder.
                        .SetRowCellValue(.FocusedRowHandle, .Columns("_Reisekostenart"), Strings.Left("Ü-Pauschale " & Fahrtrow("Name"), 50))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("VorsteuerProzent"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("MaximumAutoBetrag"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Gegenkonto"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerschlüssel"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), Fahrtrow("LandID"))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Reisekostenart"), "Ü-Pauschale")

                    End With


                Next

                Fahrttable = Nothing

                ' Verpflegungspauschale

                Dim ds2 As New DataSet

                ds2.Clear()

                ' Same selection for meal allowances: countries with a Verpflegungspauschale above
                ' 0 and no VMA-Pauschale row for their LandID.
                ds2 = DBDaten.CreateDS(Daten.ConnReisen, "SELECT DISTINCT [ReisenPauschalen].LandID, Länder.Name FROM Reisen INNER JOIN (Länder INNER JOIN [ReisenPauschalen] ON Länder.LandID = [ReisenPauschalen].LandID) ON Reisen.ReiseID = [ReisenPauschalen].ReiseID " _
                                                      & "WHERE Not Exists (SELECT ID FROM Kontierungsdaten WHERE LandID=[ReisenPauschalen].LandID AND ReisenderArt=" & Index & " AND Reisekostenart='VMA-Pauschale') AND Reisen.ReisenderArt=" & Index & " AND [ReisenPauschalen].Verpflegungspauschale>0 ORDER BY [ReisenPauschalen].LandID")


                Veratable = ds2.Tables(0)

                For Each Verarow In Veratable.Rows

                    With view

                        .AddNewRow()

                        ' Same pattern as the overnight rows, with VMA-Pauschale as Reisekostenart
                        ' and the country's LandID.
                        .SetRowCellValue(.FocusedRowHandle, .Columns("_Reisekostenart"), Strings.Left("VMA-Pauschale " & Verarow("Name"), 50))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("VorsteuerProzent"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("MaximumAutoBetrag"), 0)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Gegenkonto"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerschlüssel"), "")
                        .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), Verarow("LandID"))
                        .SetRowCellValue(.FocusedRowHandle, .Columns("Reisekostenart"), "VMA-Pauschale")

                    End With


                Next

                Veratable = Nothing

            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try


    End Sub

    ''' <summary>
    ''' Deletes the focused row from the grid's data source after committing any open edit, and
    ''' leaves a focused group row alone. The stored row disappears only when
    ''' kontierungsdatenSpeichern next rebuilds this ReisenderArt.
    ''' </summary>
    Private Sub SetDelete(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)

        Try
            With view
                Dim _view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                If (_view.PostEditor() And _view.UpdateCurrentRow()) = False Then
                    Exit Sub
                End If
                ' Booleans convert to -1 and 0, so this test mixes integers. For a group row with
                ' rows present it is (-1 * -1) And -1 = 1, which is not False, so nothing happens.
                ' For a data row it is 0 And -1 = 0, which equals False, so the row is deleted.
                If (.IsGroupRow(.FocusedRowHandle) * -1 And .RowCount > 0) = False Then
                    If .RowCount > 0 Then
                        .DeleteRow(.FocusedRowHandle)
                        .FocusedColumn = .Columns("_Reisekostenart")
                    End If
                End If
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Clears one grid's whole list after confirmation, and does nothing when the view shows no
    ''' rows.
    ''' </summary>
    Private Sub SetDeleteAll(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)

        Try
            With view
                If (view.RowCount > 0) Then
                    Dim _view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                    If (_view.PostEditor() And _view.UpdateCurrentRow()) = False Then
                        Exit Sub
                    End If
                    ' SelectAll and DeleteSelectedRows act on several rows only in multi-select
                    ' mode. The mode is switched on just for this step and off again whether or
                    ' not the user confirms.
                    .OptionsSelection.MultiSelect = True
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die komplette Liste wirklich löschen?", "Liste löschen", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                        view.SelectAll()
                        view.DeleteSelectedRows()
                    End If
                    .OptionsSelection.MultiSelect = False
                End If
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try


    End Sub

    ''' <summary>
    ''' Copies the chosen lookup entry's LandID and Art into the focused RKA row. Choosing
    ''' Ü-Pauschale Frankreich stores that country's LandID and Reisekostenart Ü-Pauschale, while a
    ''' Belegart entry stores LandID 0 and its own name.
    ''' </summary>
    Private Sub RKALookUp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RKALookUp.EditValueChanged

        Try
            With RKAGridView
                .SetRowCellValue(.FocusedRowHandle, "LandID", CType(sender, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("LandID").ToString)
                .SetRowCellValue(.FocusedRowHandle, "Reisekostenart", CType(sender, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("Art").ToString)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Same copy for the focused row of the RKU grid, using the RKU lookup's entry.
    ''' </summary>
    Private Sub RKULookUp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RKULookUp.EditValueChanged

        Try
            With RKUGridView
                .SetRowCellValue(.FocusedRowHandle, "LandID", CType(sender, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("LandID").ToString)
                .SetRowCellValue(.FocusedRowHandle, "Reisekostenart", CType(sender, DevExpress.XtraEditors.LookUpEdit).GetColumnValue("Art").ToString)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Removes grid rows whose Reisekostenart is empty so they never reach the shared table.
    ''' kontierungsdatenSpeichern runs this before rebuilding the rows.
    ''' </summary>
    Private Sub CheckGrid(ByVal _gridview As DevExpress.XtraGrid.Views.Grid.GridView)

        Try
            With _gridview
                ' UnselectRow, SelectRow and DeleteSelectedRows need MultiSelect. The rows are deleted in one
                ' call after the loop, so row handles do not shift while the loop runs.
                .OptionsSelection.MultiSelect = True

                ' Die fokussierte Zeile deselektieren
                .UnselectRow(.FocusedRowHandle)

                ' Die gefilterten Zeilen in der Grafik selektieren
                For j As Integer = 0 To .RowCount - 1
                    ' Group rows are skipped by the same integer test as in SetDelete. Because the
                    ' focused row was unselected just before this loop, it is deleted only when
                    ' its own Reisekostenart is empty.
                    If (.IsGroupRow(.GetRowHandle(j)) * -1 And .RowCount > 0) = False Then


                        ' Sollte ein leerer Eintrag unterhalb des letzten Eintrags auftreten
                        ' wenn der Nutzer unten einen neuen Eintrag manuell anfängt und dann sofort
                        ' speichert, löschen wir ihn
                        If .GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString = "" Then
                            .SelectRow(.GetRowHandle(j))
                        End If
                     End If
                Next

                ' Die leeren Zeilen dürfen nicht gespeichert werden
                .DeleteSelectedRows()

                ' Multi-select is switched off again so later single-row actions such as SetDelete
                ' work on the focused row only.
                .OptionsSelection.MultiSelect = False

            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Writes one grid back to the database by replacing all stored rows of that ReisenderArt.
    ''' Afterwards the in-memory table holds exactly the rows of the grid's data source.
    ''' </summary>
    Private Sub kontierungsdatenSpeichern(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal _gridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal ReisenderArt As Integer)

        Dim drDelete As DataRow
        Dim dr As DataRow
        Dim i As Integer
        kontierungsdatenGespeichert = False
        Try
            With _gridview
                Dim _view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                ' An open editor is committed first so the last typed value is part of the copy.
                ' If that fails, nothing changes and the flag stays False.
                If (_view.PostEditor() And _view.UpdateCurrentRow()) = False Then
                    Exit Sub
                End If
                ' Empty rows are removed before copying, so they never become table rows.
                CheckGrid(_gridview)

                ' Every in-memory row of this ReisenderArt is marked deleted, whether or not the
                ' grid still shows it. Rows of the other ReisenderArt stay untouched, which lets
                ' the two grids be saved one after the other.
                For Each drDelete In DBDaten.DSKontierungsdaten.Tables(0).Select("ReisenderArt = " & ReisenderArt)
                    drDelete.Delete()
                Next
                ' ListSourceRowCount and GetListSourceRowCellValue index the data source directly,
                ' so every source row is copied regardless of the view's sorting, grouping or
                ' filter. The ReisenderArt of each new row comes from the parameter, not from the
                ' grid.
                For i = 0 To .DataController.ListSourceRowCount - 1


                    dr = DBDaten.DSKontierungsdaten.Tables(0).NewRow()

                    dr("ReisenderArt") = ReisenderArt

                    dr("Reisekostenart") = Hilfsfunktionen.notNull(.GetListSourceRowCellValue(i, "Reisekostenart").ToString)
                    dr("LandID") = Hilfsfunktionen.notNull(.GetListSourceRowCellValue(i, "LandID"))
                    dr("VorsteuerProzent") = Hilfsfunktionen.notNull(.GetListSourceRowCellValue(i, "VorsteuerProzent"))
                    ' An empty MaximumAutoBetrag becomes 0; any other value is passed on as read.
                    dr("MaximumAutoBetrag") = Hilfsfunktionen.notNull(IIf(.GetListSourceRowCellValue(i, "MaximumAutoBetrag").ToString = "", 0, .GetListSourceRowCellValue(i, "MaximumAutoBetrag")))
                    dr("Gegenkonto") = Hilfsfunktionen.notNull(.GetListSourceRowCellValue(i, "Gegenkonto").ToString)
                    dr("Steuerschlüssel") = Hilfsfunktionen.notNull(.GetListSourceRowCellValue(i, "Steuerschlüssel").ToString)

                    DBDaten.DSKontierungsdaten.Tables(0).Rows.Add(dr)
                Next

                ' On failure the form reloads from the database, which discards the edits in both
                ' grids, and the flag stays False so btn_ok_Click keeps the form open.
                If DBDaten.Update_DSKontierungsdaten(True) = False Then
                    Call Kontierungsdaten_Load(Me, EventArgs.Empty)
                Else
                    kontierungsdatenGespeichert = True
                End If

            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Saves both lists, then the employee payout accounts, and closes only if every save
    ''' succeeds. Errors inside kontierungsdatenSpeichern are shown and caught there, and the
    ''' method then stops without closing.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        Try

            ' RKA is saved before RKU. If the RKU save fails after the RKA save succeeded, the RKA
            ' rows remain stored.
            kontierungsdatenSpeichern(RKAGrid, RKAGridView, 1)
            If Not kontierungsdatenGespeichert Then Exit Sub
            kontierungsdatenSpeichern(RKUGrid, RKUGridView, 2)
            If Not kontierungsdatenGespeichert Then Exit Sub

            ' The employee grid is bound to a view over DBDaten.DSMitarbeiter's first table, so
            ' this update writes the edits made on that tab. On failure the form reloads and stays
            ' open.
            If DBDaten.Update_DSMitarbeiter(True) = False Then
                Call Kontierungsdaten_Load(Me, EventArgs.Empty)
                Exit Sub
            End If

            ' Opacity 0 hides the window at once, before DialogResult and Close end the dialog.
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub MitarbeiterFüllen()

        ' The grid works on a GridDataView over the shared DBDaten.DSMitarbeiter table, so its
        ' edits land in that table and are written by btn_ok_Click.
        Dim DSM As New GridDataView(DBDaten.DSMitarbeiter.Tables(0))

        DSM.InternalRowFilter = ""
        MitarbeiterGrid.DataSource = DSM


    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click

        ' Cancel writes nothing. Edits stay in the grids' data sources only, and the employee
        ' edits stay in the shared DBDaten.DSMitarbeiter table.
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Switches the title by the selected page's Name: TitelMA on TabPage3, Titel on every other
    ''' page.
    ''' </summary>
    Private Sub AuswahlKontierungsdaten_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles AuswahlKontierungsdaten.SelectedPageChanged

        Select Case e.Page.Name


            Case "TabPage3"
                TitelMA.Visible = True
                Titel.Visible = False

            Case Else
                TitelMA.Visible = False
                Titel.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Fills Gegenkonto and Steuerschlüssel of each RKA grid row from the account tables, using
    ''' column A_SKR03 of GGKTO. The three other SKR handlers repeat these steps with A_SKR04 on RKA
    ''' and with U_SKR03 or U_SKR04 on RKU. Results stay in the grid until saved.
    ''' </summary>
    Private Sub btn_AN_skr03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AN_skr03.Click
        Try

            Dim dsGGKTO As DataSet
            Dim dsSL As DataSet

            ' Both tables are read before the user is asked. Any failure while reading them is
            ' reported as the missing SKR.rkdb file and ends the handler.
            Try
                dsGGKTO = New DataSet
                dsGGKTO = DBDaten.CreateDS(Daten.ConnSKR, "Select * from GGKTO order by Sachkonto")
                dsSL = New DataSet
                dsSL = DBDaten.CreateDS(Daten.ConnSKR, "Select * from SL order by Steuer")
            Catch ex As Exception
                DBDaten.Alert("Die Datenbank 'SKR.rkdb' wurde in Ihrem Installationsordner " & Application.StartupPath & " nicht gefunden." & vbCrLf & "Bitte kontaktieren Sie den Support!", "SKR.rkdb wurde nicht gefunden")
                Exit Sub
            End Try


            ' Declining leaves the grid unchanged, because no cell has been written yet.
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Kontierungsdaten jetzt mit dem Kontenrahmen SKR03 befüllen?", _
                                                         "Kontierung befüllen?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' RKAView
            With RKAGridView


                ' Funktion je nach Reisekostenart eine Belegart abrufen, für die sich aus der BelegartenTabelle das Kostenkonto abrufen lässt
                ' Dann mit Kostenkonto+SKR03 aus der GGKTOTabelle das Gegenkonto abrufen, den Index für die Steuerschlüsseltabelle
                '*************************************************************************************************************
                ' Arbeitnehmer
                '*************************************************************************************************************
                ' Vorsteuerprozent abrufen -> womit mittels Steuer -> ID wird der richtige Steuerschlüssel abgerufen
                For j As Integer = 0 To .RowCount - 1
                    ' Only non-group rows are processed, by the integer test explained in
                    ' SetDelete.
                    If (.IsGroupRow(.GetRowHandle(j)) * -1 And .RowCount > 0) = False Then

                        ' Löschen Gegenkonto und Steuerschlüssel
                        .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", Nothing)
                        ' Both fields are cleared first, so a row whose lookups all fail ends up
                        ' empty instead of keeping an account from an earlier run.
                        .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", Nothing)

                        ' BelegenTabelle lesen
                        Dim drBelegArt As DataRow()
                        ' Step 1 looks up the Reisekostenart as a Belegart that has a Kostenart.
                        ' Single quotes are doubled because DataTable.Select filters delimit
                        ' strings with them.
                        drBelegArt = DBDaten.DSBelegarten.Tables(0).Select("Belegart = '" & CType(.GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString, String).Replace("'", "''") & "' and Kostenart IS NOT NULL")
                        If drBelegArt.Length > 0 Then
                            ' Kostenkonto aus Belegartentabelle gefunden. Gegenkonto aufgrund Kostenkonto+Kontenrahmen lesen 
                            Dim drGGKTO As DataRow()
                            ' Kostenart is matched against Sachkonto. If no GGKTO row matches,
                            ' Gegenkonto stays empty and the Kontenart step in the Else branch is
                            ' skipped, so the row goes straight to the Sonstiges step below.
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & drBelegArt(0)("Kostenart") & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    ' Each SL row whose Steuer equals the row's VorsteuerProzent
                                    ' is written in turn, so the last match wins, and with no
                                    ' match Steuerschlüssel stays empty. VorsteuerProzent 19 gives
                                    ' the filter Steuer = 19.
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        Else ' Kein Kostenkonto gefunden - Rückfallebene Kontenart
                            ' Step 2 runs only when no Belegart matches. VMA-Pauschale maps to
                            ' Verpflegung and Ü-Pauschale to Übernachtung by prefix, and any other
                            ' Reisekostenart, such as Fahrtkosten, is looked up under its own
                            ' name.
                            Dim Kontenart As String = .GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString()
                            If Kontenart.StartsWith("VMA-") Then Kontenart = "Verpflegung" Else If Kontenart.StartsWith("Ü-") Then Kontenart = "Übernachtung"
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & Kontenart.ToString & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        End If

                        ' Step 3 runs whenever the steps above left Gegenkonto empty, including
                        ' when a matched GGKTO row has an empty account column. It falls back to
                        ' the Sachkonto Sonstiges.
                        If .GetRowCellValue(.GetRowHandle(j), .Columns("Gegenkonto")).ToString = "" Then
                            ' Kein Kostenkonto, keine Kontenart gefunden - Rückfallebene Sonstiges
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = 'Sonstiges'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If
                        End If

                    End If

                Next

            End With

        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as btn_AN_skr03_Click on the RKA grid, with column A_SKR04.
    ''' </summary>
    Private Sub btn_AN_skr04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AN_skr04.Click
        Try

            Dim dsGGKTO As DataSet
            Dim dsSL As DataSet

            Try
                dsGGKTO = New DataSet
                dsGGKTO = DBDaten.CreateDS(Daten.ConnSKR, "Select * from GGKTO order by Sachkonto")
                dsSL = New DataSet
                dsSL = DBDaten.CreateDS(Daten.ConnSKR, "Select * from SL order by Steuer")
            Catch ex As Exception
                DBDaten.Alert("Die Datenbank 'SKR.rkdb' wurde in Ihrem Installationsordner " & Application.StartupPath & " nicht gefunden." & vbCrLf & "Bitte kontaktieren Sie den Support!", "SKR.rkdb wurde nicht gefunden")
                Exit Sub
            End Try


            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Kontierungsdaten jetzt mit dem Kontenrahmen SKR04 befüllen?", _
                                                         "Kontierung befüllen?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' RKAView
            With RKAGridView


                ' Funktion je nach Reisekostenart eine Belegart abrufen, für die sich aus der BelegartenTabelle das Kostenkonto abrufen lässt
                ' Dann mit Kostenkonto+SKR04 aus der GGKTOTabelle das Gegenkonto abrufen, den Index für die Steuerschlüsseltabelle
                ' Vorsteuerprozent abrufen -> womit mittels Steuer -> ID wird der richtige Steuerschlüssel abgerufen
                For j As Integer = 0 To .RowCount - 1
                    ' Rows are walked by visible index, so RowCount and GetRowHandle cover the
                    ' rows the view currently shows.
                    If (.IsGroupRow(.GetRowHandle(j)) * -1 And .RowCount > 0) = False Then

                        ' Löschen Gegenkonto und Steuerschlüssel
                        .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", Nothing)
                        .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", Nothing)

                        ' BelegenTabelle lesen
                        Dim drBelegArt As DataRow()
                        drBelegArt = DBDaten.DSBelegarten.Tables(0).Select("Belegart = '" & CType(.GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString, String).Replace("'", "''") & "' and Kostenart IS NOT NULL")
                        If drBelegArt.Length > 0 Then
                            ' Kostenkonto aus Belegartentabelle gefunden. Gegenkonto aufgrund Kostenkonto+Kontenrahmen lesen 
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & drBelegArt(0)("Kostenart") & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        Else ' Kein Kostenkonto gefunden - Rückfallebene Kontenart
                            Dim Kontenart As String = .GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString()
                            If Kontenart.StartsWith("VMA-") Then Kontenart = "Verpflegung" Else If Kontenart.StartsWith("Ü-") Then Kontenart = "Übernachtung"
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & Kontenart.ToString & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        End If

                        If .GetRowCellValue(.GetRowHandle(j), .Columns("Gegenkonto")).ToString = "" Then
                            ' Kein Kostenkonto, keine Kontenart gefunden - Rückfallebene Sonstiges
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = 'Sonstiges'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("A_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If
                        End If

                    End If

                Next

            End With

        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps on the RKU grid, with column U_SKR03.
    ''' </summary>
    Private Sub btn_U_skr03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_U_skr03.Click
        Try

            Dim dsGGKTO As DataSet
            Dim dsSL As DataSet

            Try
                dsGGKTO = New DataSet
                dsGGKTO = DBDaten.CreateDS(Daten.ConnSKR, "Select * from GGKTO order by Sachkonto")
                dsSL = New DataSet
                dsSL = DBDaten.CreateDS(Daten.ConnSKR, "Select * from SL order by Steuer")
            Catch ex As Exception
                DBDaten.Alert("Die Datenbank 'SKR.rkdb' wurde in Ihrem Installationsordner " & Application.StartupPath & " nicht gefunden." & vbCrLf & "Bitte kontaktieren Sie den Support!", "SKR.rkdb wurde nicht gefunden")
                Exit Sub
            End Try


            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Kontierungsdaten jetzt mit dem Kontenrahmen SKR03 befüllen?", _
                                                         "Kontierung befüllen?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' RKUView
            With RKUGridView


                ' Funktion je nach Reisekostenart eine Belegart abrufen, für die sich aus der BelegartenTabelle das Kostenkonto abrufen lässt
                ' Dann mit Kostenkonto+SKR03 aus der GGKTOTabelle das Gegenkonto abrufen, den Index für die Steuerschlüsseltabelle
                ' Vorsteuerprozent abrufen -> womit mittels Steuer -> ID wird der richtige Steuerschlüssel abgerufen
                For j As Integer = 0 To .RowCount - 1
                    ' As in the RKA handlers, Gegenkonto is filled from the first GGKTO row found.
                    ' A Reisekostenart that is a Belegart with a Kostenart never goes through the
                    ' VMA and Ü prefix mapping.
                    If (.IsGroupRow(.GetRowHandle(j)) * -1 And .RowCount > 0) = False Then

                        ' Löschen Gegenkonto und Steuerschlüssel
                        .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", Nothing)
                        .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", Nothing)

                        ' BelegenTabelle lesen
                        Dim drBelegArt As DataRow()
                        drBelegArt = DBDaten.DSBelegarten.Tables(0).Select("Belegart = '" & CType(.GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString, String).Replace("'", "''") & "' and Kostenart IS NOT NULL")
                        If drBelegArt.Length > 0 Then
                            ' Kostenkonto aus Belegartentabelle gefunden. Gegenkonto aufgrund Kostenkonto+Kontenrahmen lesen 
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & drBelegArt(0)("Kostenart") & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        Else ' Kein Kostenkonto gefunden - Rückfallebene Kontenart
                            Dim Kontenart As String = .GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString()
                            If Kontenart.StartsWith("VMA-") Then Kontenart = "Verpflegung" Else If Kontenart.StartsWith("Ü-") Then Kontenart = "Übernachtung"
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & Kontenart.ToString & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        End If

                        If .GetRowCellValue(.GetRowHandle(j), .Columns("Gegenkonto")).ToString = "" Then
                            ' Kein Kostenkonto, keine Kontenart gefunden - Rückfallebene Sonstiges
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = 'Sonstiges'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR03"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If
                        End If

                    End If

                Next
            End With



        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps on the RKU grid, with column U_SKR04.
    ''' </summary>
    Private Sub btn_U_skr04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_U_skr04.Click
        Try

            Dim dsGGKTO As DataSet
            Dim dsSL As DataSet

            Try
                dsGGKTO = New DataSet
                dsGGKTO = DBDaten.CreateDS(Daten.ConnSKR, "Select * from GGKTO order by Sachkonto")
                dsSL = New DataSet
                dsSL = DBDaten.CreateDS(Daten.ConnSKR, "Select * from SL order by Steuer")
            Catch ex As Exception
                DBDaten.Alert("Die Datenbank 'SKR.rkdb' wurde in Ihrem Installationsordner " & Application.StartupPath & " nicht gefunden." & vbCrLf & "Bitte kontaktieren Sie den Support!", "SKR.rkdb wurde nicht gefunden")
                Exit Sub
            End Try


            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Kontierungsdaten jetzt mit dem Kontenrahmen SKR04 befüllen?", _
                                                         "Kontierung befüllen?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            ' RKUView
            With RKUGridView


                ' Funktion je nach Reisekostenart eine Belegart abrufen, für die sich aus der BelegartenTabelle das Kostenkonto abrufen lässt
                ' Dann mit Kostenkonto+SKR04 aus der GGKTOTabelle das Gegenkonto abrufen, den Index für die Steuerschlüsseltabelle
                ' Vorsteuerprozent abrufen -> womit mittels Steuer -> ID wird der richtige Steuerschlüssel abgerufen
                For j As Integer = 0 To .RowCount - 1
                    If (.IsGroupRow(.GetRowHandle(j)) * -1 And .RowCount > 0) = False Then

                        ' Löschen Gegenkonto und Steuerschlüssel
                        .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", Nothing)
                        .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", Nothing)

                        ' BelegenTabelle lesen
                        Dim drBelegArt As DataRow()
                        drBelegArt = DBDaten.DSBelegarten.Tables(0).Select("Belegart = '" & CType(.GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString, String).Replace("'", "''") & "' and Kostenart IS NOT NULL")
                        If drBelegArt.Length > 0 Then
                            ' Kostenkonto aus Belegartentabelle gefunden. Gegenkonto aufgrund Kostenkonto+Kontenrahmen lesen 
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & drBelegArt(0)("Kostenart") & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        Else ' Kein Kostenkonto gefunden - Rückfallebene Kontenart
                            Dim Kontenart As String = .GetRowCellValue(.GetRowHandle(j), "Reisekostenart").ToString()
                            If Kontenart.StartsWith("VMA-") Then Kontenart = "Verpflegung" Else If Kontenart.StartsWith("Ü-") Then Kontenart = "Übernachtung"
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = '" & Kontenart.ToString & "'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If

                        End If

                        ' If GGKTO has no Sonstiges row, Gegenkonto and Steuerschlüssel stay empty
                        ' for this row.
                        If .GetRowCellValue(.GetRowHandle(j), .Columns("Gegenkonto")).ToString = "" Then
                            ' Kein Kostenkonto, keine Kontenart gefunden - Rückfallebene Sonstiges
                            Dim drGGKTO As DataRow()
                            drGGKTO = dsGGKTO.Tables(0).Select("Sachkonto = 'Sonstiges'")
                            If drGGKTO.Length > 0 Then
                                .SetRowCellValue(.GetRowHandle(j), "Gegenkonto", drGGKTO(0)("U_SKR04"))
                                ' Steuerschlüssel ermittlen
                                For Each dr As DataRow In dsSL.Tables(0).Select("Steuer = " & CDbl(.GetRowCellValue(.GetRowHandle(j), "VorsteuerProzent")))
                                    .SetRowCellValue(.GetRowHandle(j), "Steuerschlüssel", dr("sl"))
                                Next
                            End If
                        End If

                    End If

                Next
            End With


        Catch ex As Exception
            DBDaten.Alert(ex.ToString(), "Formular: " & Me.Name.ToString)
        End Try

    End Sub

End Class
