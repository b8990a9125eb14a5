' Edits the daily exchange rates of one currency at a time in a grid bound to the shared
' DBDaten.DSTageskurse table. On load the grid is bound to the whole table and SetDC fills the
' currency list with active codes. Choosing a code runs KurseFüllen, which rebinds the grid to a
' view filtered on that code and shows the currency's details. New, delete and edit work on the
' shared table, and DoSave checks dates and rates before handing the table to Update_DSTageskurse.
' Closing replaces the shared table.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Base
Public Class Kurse
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Row handle focused after a reload; UpdatseDatasource stores it and Tageskurse_Load restores
    ''' it.
    ''' </summary>
    Private FocRH As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Tageskurse_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Whatever the form was left with, later users of DBDaten.DSTageskurse get the set built
        ' by CreateDSTageskurse rather than the one edited here.
        DBDaten.DSTageskurse = DBDaten.CreateDSTageskurse
    End Sub

    Private Sub Tageskurse_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim dataV As DataView = DBDaten.DSTageskurse.Tables(0).DefaultView
            GridControl1.DataSource = dataV
            GridView1.FocusedRowHandle = FocRH
            ' SetDC selects the first code, and that selection change runs KurseFüllen, which
            ' replaces the unfiltered binding made just above.
            SetDC()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub SetDC()
        Waehrung.Properties.Items.Clear()
        'validierte Währungen einfügen 
        Dim row() As DataRow = DBDaten.DSWaehrung.Tables(0).Select("Aktiv=" & True)
        If row.Length > 0 Then
            Dim rowPrinz As DataRow
            For Each rowPrinz In row
                If CType(rowPrinz("Aktiv"), Boolean) Then
                    Waehrung.Properties.Items.Add(rowPrinz("Code"))
                End If
            Next
            Try
                ' Any failure while selecting is swallowed, so the list may be left without a
                ' selection.
                Waehrung.SelectedIndex = 0
            Catch
            End Try
        End If
    End Sub

    Private Sub KurseFüllen()
        Try
            If Waehrung.Text <> "" Then

                ' The filter is built from the selected text, so the grid shows only that
                ' currency's rates; an empty selection leaves the current binding untouched.
                Dim objView As GridDataView = New GridDataView(DBDaten.DSTageskurse.Tables(0))
                objView.InternalRowFilter = "Code = '" & Waehrung.Text & "'"

                'gewählte Währung suchen und Infos in Labels eintragen
                Dim table As New DataTable
                ' A copy is filtered so that the default view of DSWaehrung keeps its own filter.
                ' If no row matches, the labels keep their earlier values.
                table = DBDaten.DSWaehrung.Tables(0).Copy
                Dim dv As New DataView
                dv = table.DefaultView
                dv.RowFilter = "Code='" & Waehrung.Text & "'"
                If dv.Count > 0 Then
                    lbBezeichnung.Text = dv(0)("Bezeichnung")
                    If IsDBNull(dv(0)("Symbol")) Then
                        lbSymbol.Text = ""
                    Else
                        lbSymbol.Text = dv(0)("Symbol")
                    End If
                    ' SetNeu reads this label back as the WaeID of new rows.
                    lbWaeID.Text = dv(0)("Id")
                End If
                dv.Dispose()
                table.Clear()
                table.Dispose()

                GridControl1.DataSource = objView

            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarButton_Close_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Close.ItemClick
        Try
            If DoSave() Then Me.Close()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarButton_neu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_neu.ItemClick
        SetNeu()
    End Sub

    Private Sub SetNeu()
        Try
            Dim cu As Integer = 0
            Dim gef As Boolean = False

            Dim row As DataRow
            row = DBDaten.DSTageskurse.Tables(0).NewRow
            row("Code") = Waehrung.Text
            ' CInt fails on an empty or non-numeric label, for example before any currency was
            ' chosen, and the catch below reports it; no row is added then.
            row("WaeID") = CInt(lbWaeID.Text)
            row("Datum") = Date.Today.ToShortDateString
            DBDaten.DSTageskurse.Tables(0).Rows.Add(row)
            'Focus
            With GridView1
                ' The new row is taken to be the last one in the view, and its date cell is opened
                ' for editing.
                .FocusedRowHandle = .RowCount - 1
                .FocusedColumn = .Columns("Datum")
                .ShowEditor()
                .ActiveEditor.DeselectAll()
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub SetDelete()
        With GridView1

            ' Group rows and an empty grid are ignored. The deleted row stays pending in the table
            ' until a save.
            If (Not .IsGroupRow(.FocusedRowHandle) = True) And (.RowCount > 0) Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    .DeleteRow(.FocusedRowHandle)
                    .FocusedColumn = .Columns("Datum")
                End If
            End If

        End With
    End Sub

    Private Sub BarButton_Delete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Delete.ItemClick
        SetDelete()
    End Sub


    Private Sub BarButton_Save_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Save.ItemClick
        DoSave()
    End Sub

    Private Sub UpdatseDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal [close] As Boolean)

        Dim view As ColumnView = grid.FocusedView
        ' If the pending edit can't be posted or the row can't be committed, nothing is saved and
        ' FocRH keeps its old value.
        If (view.PostEditor() = False) Or (view.UpdateCurrentRow() = False) Then Exit Sub
        FocRH = view.FocusedRowHandle
        Try
            If DBDaten.Update_DSTageskurse(True) Then
                ' The table is rebound on success and on failure alike; only a successful save
                ' with close set ends the dialog with OK.
                Tageskurse_Load(Me, EventArgs.Empty)
                If [close] Then
                    Me.Opacity = 0
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                Tageskurse_Load(Me, EventArgs.Empty)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub RepDatum_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepDatum.Leave
        With GridView1
            Dim edit As DevExpress.XtraEditors.TextEdit = sender
            ' The editor's value is written as text into Datum and the row is committed at once.
            .SetRowCellValue(.FocusedRowHandle, .Columns("Datum"), edit.EditValue.ToString)
            .UpdateCurrentRow()
        End With
    End Sub

    Private Sub RepKurs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepKurs.Leave
        With GridView1
            Dim edit As DevExpress.XtraEditors.TextEdit = sender
            ' An empty rate is not written, so the cell keeps its earlier value.
            If edit.EditValue.ToString = "" Then Exit Sub
            .SetRowCellValue(.FocusedRowHandle, .Columns("Kurs"), edit.EditValue.ToString)
            .UpdateCurrentRow()
        End With
    End Sub

    Private Sub Waehrung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Waehrung.SelectedIndexChanged
        KurseFüllen()
    End Sub

    Private Sub BarButton_Waehrung_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Waehrung.ItemClick
        Try
            Dim Fwaehrung As New Fremdwaehrung
            If Fwaehrung.ShowDialog = Windows.Forms.DialogResult.OK Then
            End If
            Fwaehrung.Dispose()
            SetDC()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        If e.Column Is colDatum Then
            If IsDate(e.Value) = True Then
                'Plausi
                If GridView1.EditingValueModified Then
                    Dim leer As Boolean = True
                    ' Looks for other rates of the selected currency on the new date. A match
                    ' counts as a conflict unless it is the only one and carries this row's ID; a
                    ' row whose ID is still DBNull therefore conflicts with any match.
                    Dim row() As DataRow = DBDaten.DSTageskurse.Tables(0).Select("Code='" & Waehrung.Text & "' AND Datum='" & CDate(e.Value.ToShortDateString) & "'")
                    If row.Length > 0 Then
                        If row.Length = 1 Then
                            If Not IsDBNull(GridView1.GetRowCellValue(e.RowHandle, "ID")) Then
                                If row(0)("Id") = GridView1.GetRowCellValue(e.RowHandle, "ID") Then
                                    leer = False
                                End If
                            End If
                        End If
                        If leer = True Then
                            ' The message only warns and puts focus on Datum; the entered date
                            ' stays in the row.
                            DevExpress.XtraEditors.XtraMessageBox.Show("Zu diesem Datum ist bereits ein Kurs erfasst! Geben Sie ein anderes Datum an!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GridView1.FocusedColumn = GridView1.Columns("Datum")
                        End If
                    End If
                End If
            End If
        End If

    End Sub


    Private Function DoSave() As Boolean
        Try
            With GridView1
                ' Commits the open cell first, so its value is part of the checks below.
                .CloseEditor()
                ' Sorting by date descending puts equal dates next to each other, so comparing
                ' each visible row with the one before finds every duplicate in one pass. Example:
                ' 03.05, 02.05, 02.05 fails at visible row 2, which gets focus.
                .Columns("Datum").SortOrder = ColumnSortOrder.Descending
                Dim leerZeile As Integer = 0
                Dim leerKurs As Integer = 0
                For i As Integer = 0 To .RowCount - 1
                    If (.GetRowCellValue(.GetVisibleRowHandle(i), "Datum")).ToString = "" Then 'Zeile leer
                        leerZeile += 1
                    Else
                        If i > 0 Then
                            If CDate(.GetRowCellValue(.GetVisibleRowHandle(i - 1), "Datum")) = CDate(.GetRowCellValue(.GetVisibleRowHandle(i), "Datum")) Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Ein Datum muss eindeutig sein! Geben Sie ein anderes Datum an!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                .FocusedRowHandle = .GetVisibleRowHandle(i)
                                .FocusedColumn = .Columns("Datum")
                                ' The sort is removed on both exits so the grid returns to its
                                ' unsorted order.
                                .Columns("Datum").SortOrder = ColumnSortOrder.None
                                Return False
                            End If
                        End If
                    End If
                    If (.GetRowCellValue(.GetVisibleRowHandle(i), "Kurs")).ToString = "" Then
                        leerKurs += 1
                    End If

                Next

                .Columns("Datum").SortOrder = ColumnSortOrder.None
                ' Empty dates are reported before empty rates; either stops the save without
                ' writing anything.
                If leerZeile > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Datum' darf nicht leer bleiben!")
                    Return False
                End If
                If leerKurs > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Kurs' darf nicht leer bleiben!")
                    Return False
                End If
                ' A failed save has replaced DSTageskurse with the stored rates, so the grid is
                ' bound to them again and the dialog stays open.
                If Not DBDaten.Update_DSTageskurse(False) Then
                    KurseFüllen()
                    Return False
                End If

                Return True
            End With

        Catch ex As Exception
            ' After an exception the function returns the default False, so the close button
            ' leaves the form open.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Function

End Class
