''' <summary>
''' Shows, for each vehicle type, the kmPauschale and AufschlagProMitgenommenerPerson values valid
''' on a chosen cut-off date, from both the FK rate table and the FI rate table, and saves edited FI
''' values. Loading first fills the date dropdown from the distinct valid-from dates of both tables.
''' PauschalenFüllen then rebuilds DTTemp with one row per vehicle type and binds it to the grid.
''' Changing or confirming the date reruns PauschalenFüllen. On OK, the FI rows of that date are
''' replaced by the grid's positive FI values and written through DBDaten; Cancel and Escape close
''' without saving.
''' </summary>
Public Class pschFahrtkosten
    Private pauschalenGridGeändert As Boolean
    ''' <summary>
    ''' Rebuilt from scratch on every fill and bound as the grid's data source; btn_ok_Click reads
    ''' the edited values back through GridView1, not from this table.
    ''' </summary>
    Private DTTemp As DataTable

    Private Sub pschFahrtkosten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            gültigAbDropdownFüllen()
            PauschalenFüllen()
        Catch exp As Exception
            ' Any error while loading is shown with its full text, and the form stays open.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try
    End Sub

    Private Sub PauschalenFüllen()
        Dim gefilterteDaten() As Data.DataRow
        Dim gefilterteDaten1() As Data.DataRow
        Dim PschkmInDB As Decimal
        Dim pschMfInDB As Decimal
        Dim PschkmInDBFi As Decimal
        Dim pschMfInDBFi As Decimal
        Dim DRTemp As DataRow
        Dim datumStichtag As Date
        Dim datumTemp As DateTime
        Dim DataColumn As System.Data.DataColumn

        Try

            ' With no date chosen, the first dropdown item is used; gültigAbDropdownFüllen adds
            ' the FK dates first, newest first, so this is the latest FK date. An empty dropdown
            ' makes Items(0) throw, which the Catch below reports.
            If gültigAb.EditValue = "" Then
                gültigAb.EditValue = gültigAb.Properties.Items(0)
            End If
            datumStichtag = CType(gültigAb.EditValue, Date)

            ' Round-tripping through ToShortDateString drops any time part, so the filters below
            ' compare whole days.
            datumTemp = datumStichtag.ToShortDateString

            'Neue Pauschalen hinzufügen
            DTTemp = New DataTable

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.String")
            DataColumn.ColumnName = "Fahrzeug"
            DTTemp.Columns.Add(DataColumn)

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.Decimal")
            DataColumn.ColumnName = "Pschkm"
            DTTemp.Columns.Add(DataColumn)

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.Decimal")
            DataColumn.ColumnName = "PschMitfahrer"
            DTTemp.Columns.Add(DataColumn)

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.Decimal")
            DataColumn.ColumnName = "PschkmFI"
            DTTemp.Columns.Add(DataColumn)

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.Decimal")
            DataColumn.ColumnName = "PschMitfahrerFI"
            DTTemp.Columns.Add(DataColumn)

            DataColumn = New DataColumn
            DataColumn.DataType = System.Type.GetType("System.Int32")
            DataColumn.ColumnName = "ID"
            DTTemp.Columns.Add(DataColumn)


            ' One grid row per FA row; a vehicle type with no matching rate gets 0 in both
            ' columns.
            For Each i As DataRow In DBDaten.DSPauschalen.Tables("FA").Rows
                DRTemp = DTTemp.NewRow
                DRTemp.Item("ID") = CType(i.Item("id"), Integer)
                DRTemp.Item("Fahrzeug") = i.Item("Fahrzeugart").ToString

                ' Picks the newest FK rate whose gültigAb is not after the cut-off. For example,
                ' with rows dated 01.01.2010 and 01.01.2015 and a cut-off of 01.06.2012, only the
                ' 2010 row matches, and the descending sort puts it first.
                gefilterteDaten = DBDaten.DSPauschalen.Tables("FK").Select("Fahrzeugart='" & DRTemp.Item("Fahrzeug") & "' AND '" & datumTemp & "' >= gültigAb", "gültigAb DESC")

                If gefilterteDaten.Length > 0 Then
                    PschkmInDB = CType(gefilterteDaten(0)("kmPauschale"), Decimal)
                    pschMfInDB = CType(gefilterteDaten(0)("AufschlagProMitgenommenerPerson"), Decimal)
                Else
                    PschkmInDB = 0
                    pschMfInDB = 0
                End If

                ' Same lookup against the FI table, so the FK and FI values in one row may come
                ' from different valid-from dates.
                gefilterteDaten1 = DBDaten.DSFahrtKostenpsch_FI.Tables(0).Select("Fahrzeugart='" & DRTemp.Item("Fahrzeug") & "' AND '" & datumTemp & "' >= gültigAb", "gültigAb DESC")
                If gefilterteDaten1.Length > 0 Then
                    PschkmInDBFi = CType(gefilterteDaten1(0)("kmPauschale"), Decimal)
                    pschMfInDBFi = CType(gefilterteDaten1(0)("AufschlagProMitgenommenerPerson"), Decimal)
                Else
                    PschkmInDBFi = 0
                    pschMfInDBFi = 0
                End If
                DRTemp.Item("Pschkm") = PschkmInDB
                DRTemp.Item("PschMitfahrer") = pschMfInDB
                DRTemp.Item("PschkmFI") = PschkmInDBFi
                DRTemp.Item("PschMitfahrerFI") = pschMfInDBFi
                DTTemp.Rows.Add(DRTemp)
            Next

            ' In variant 0 the FI columns are shown but cannot be edited or focused, and the hint
            ' label is made visible.
            If gl_programmVariante = 0 Then
                GridView1.Columns("PschkmFI").OptionsColumn.AllowEdit = False
                GridView1.Columns("PschkmFI").OptionsColumn.AllowFocus = False
                GridView1.Columns("PschMitfahrerFI").OptionsColumn.AllowEdit = False
                GridView1.Columns("PschMitfahrerFI").OptionsColumn.AllowFocus = False
            End If

            If gl_programmVariante = 0 Then Hinweispro.Visible = True

            GridControl1.DataSource = DTTemp

        Catch exp As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

    Private Sub gültigAb_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles gültigAb.ButtonClick
        ' Only the button captioned "Enter" reapplies the typed date.
        If e.Button.Caption = "Enter" Then
            gültigAb_EditValueChanged(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub gültigAb_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gültigAb.EditValueChanged
        Dim Datum As Integer
        Try
            Try
                ' The day number serves only the range check; a value that cannot be read as a
                ' date leaves the grid unchanged without a message.
                Datum = CInt(CType(gültigAb.EditValue, DateTime).ToOADate)
            Catch : Return
            End Try
            ' The bounds themselves are accepted. A date before 01.01.2000 or after 01.01.2030 is
            ' rejected, and the grid keeps the previous date's values.
            If (DateTime.FromOADate(Datum) < DateSerial(2000, 1, 1)) Or (DateTime.FromOADate(Datum) > DateSerial(2030, 1, 1)) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Es wurde ein ungültiges Datum eingegeben.")
            Else
                PauschalenFüllen()
            End If
        Catch exp As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("Das Datumsformat ist nicht korrekt! Bitte geben Sie das Datum mit dem Format dd.mm.yyyy (Tag.Monat.Jahr) ein.")
        End Try
    End Sub
    Private Sub gültigAbDropdownFüllen()
        Dim DV As DataView
        Dim dsh As DataSetHelper

        Dim i As Integer
        Dim DT As DataTable
        Dim DT1 As DataTable

        Try
            '-- Bei Load alle Items vorher löschen, sonst drohen Datenduplikate zu erscheinen
            gültigAb.Properties.Items.Clear()
            dsh = New DataSetHelper

            'Distincte Liste der Gültig AB Felder bilden.
            DT = dsh.SelectDistinct("DistinctGültigAb", DBDaten.DSPauschalen.Tables("FK"), "gültigAb")
            ' The FI dates are appended after the FK dates, each block sorted newest first, so a
            ' date present in both tables appears twice.
            DT1 = dsh.SelectDistinct("DistinctGültigAb1", DBDaten.DSFahrtKostenpsch_FI.Tables(0), "gültigAb")

            DV = New DataView
            DV = DT.DefaultView
            DV.Sort = "gültigAb DESC"

            For i = 0 To DV.Count - 1
                gültigAb.Properties.Items.Add(CType(DV(i)("gültigAb"), Date).ToShortDateString)
            Next
            DV = DT1.DefaultView
            DV.Sort = "gültigAb DESC"
            For i = 0 To DV.Count - 1
                gültigAb.Properties.Items.Add(CType(DV(i)("gültigAb"), Date).ToShortDateString)
            Next
        Catch exp As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try


    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Zero opacity hides the form at once before it closes with Cancel as its result.
        Me.Opacity = 0.0R
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView
        Dim fokusView As DevExpress.XtraGrid.Views.Base.ColumnView
        Dim DRTemp As DataRow
        Dim datStichTag As Date
        Dim RowAdd As DataRow

        Try

            myView = Me.GridView1
            fokusView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

            ' VB's And evaluates both calls, so the pending editor value is posted and the current
            ' row committed before either result is checked. If either returns False, nothing is
            ' deleted or saved.
            If Not (fokusView.PostEditor And fokusView.UpdateCurrentRow) Then Exit Sub 'Wenn Validierung fehl schlug nicht weitermachen

            datStichTag = CType(gültigAb.EditValue, Date)

            'Bevor neue Pauschalen gespeichert werden, alle mit gleichem STichtag aus DB löschen
            For Each DRTemp In DBDaten.DSFahrtKostenpsch_FI.Tables("FahrtKostenpsch_FI").Rows
                If CType(DRTemp("gültigab"), Date) = datStichTag Then DRTemp.Delete()
            Next


            ' IsGroupRow returning True compares equal to -1 in VB, so the Not test below skips
            ' group rows.
            For i As Integer = 0 To myView.DataRowCount - 1
                '-- Nur echte Datenzeilen behandeln und keine Gruppierungszeilen
                If Not myView.IsGroupRow(i) = -1 And myView.DataRowCount > 0 Then
                    ' A row is stored when either FI value is above zero: 0.30 and 0 is saved, but
                    ' 0 and 0 is not. Since that date's rows were just deleted, a zeroed vehicle
                    ' type then has no FI row for this date, and the lookup falls back to an older
                    ' one.
                    If CType(myView.GetRowCellValue(i, myView.Columns("PschkmFI")), Decimal) > 0 Or _
                       CType(myView.GetRowCellValue(i, myView.Columns("PschMitfahrerFI")), Decimal) > 0 Then
                        RowAdd = DBDaten.DSFahrtKostenpsch_FI.Tables("FahrtKostenpsch_FI").NewRow
                        RowAdd("gültigAb") = datStichTag.ToShortDateString
                        RowAdd("Fahrzeugart") = myView.GetRowCellValue(i, myView.Columns("Fahrzeug")).ToString
                        RowAdd("kmPauschale") = CType(myView.GetRowCellValue(i, myView.Columns("PschkmFI")), Decimal)
                        RowAdd("AufschlagProMitgenommenerPerson") = CType(myView.GetRowCellValue(i, myView.Columns("PschMitfahrerFI")), Decimal)
                        DBDaten.DSFahrtKostenpsch_FI.Tables("FahrtKostenpsch_FI").Rows.Add(RowAdd)
                    End If
                End If
            Next
            myView = Nothing

            ' On success the form closes with OK. On failure, the dropdown and grid are reloaded
            ' from the data sets as they now stand.
            If DBDaten.Update_DSFahrtKostenpsch_FI(True) Then
                Me.Opacity = 0.0R
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                pschFahrtkosten_Load(Me, System.EventArgs.Empty)
            End If

            ' Runs in both branches, including after Close.
            gültigAbDropdownFüllen()

        Catch exp As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try
    End Sub

    Private Sub pschFahrtkosten_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves exactly like the Cancel button.
        If e.KeyData = Keys.Escape Then btn_cancel_Click(Me, System.EventArgs.Empty)
    End Sub
End Class
