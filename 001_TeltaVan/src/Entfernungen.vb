' A form for editing a grid of distances, each row holding a start place, a destination, a country
' (LandID) and a KM value, bound to the first table of DBDaten.DSEntfernung. Load binds the
' country and destination lookups, fills the start-place combo and wraps the table in a
' GridDataView. The New, Save and Close buttons first check every visible data row for an empty
' KM, Startort, Zielort or LandID. Only if none is found do they add a row or pass control to
' UpdateDatasource, which writes through DBDaten.Update_DSEntfernung and reloads. Closing the
' form, whether by saving or cancelling, replaces DSEntfernung with a freshly created dataset.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Public Class Entfernungen
    ''' <summary>
    ''' Escape cancels the form only while this is False.
    ''' </summary>
    Dim ValiErr As Boolean = False
    ''' <summary>
    ''' Row handle saved by UpdateDatasource before a reload, so that Load can restore the focused
    ''' row afterwards.
    ''' </summary>
    Dim FocRH As Integer = 0


#Region "Load,Close"
    ''' <summary>
    ''' This runs on every close, including after a successful save, so the shared DSEntfernung
    ''' never keeps this form's pending edits.
    ''' </summary>
    Private Sub Zielorte_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DBDaten.DSEntfernung = DBDaten.CreateDSEntfernung()
    End Sub
    ''' <summary>
    ''' Besides the Load event, UpdateDatasource calls this again after each save attempt to rebind
    ''' the grid and refresh the lookups.
    ''' </summary>
    Private Sub Zielorte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PauschalenLandLookUp1.DataSource = DBDaten.DSPauschalen.Tables("LND")
            RepLookUpZielort.DataSource = DBDaten.DSZielorte.Tables(0)
            Dim dsH As New DataSetHelper()
            ' The start-place combo is filled from the table that DataSetHelper.SelectDistinct
            ' returns for the Startort column of DSStartorte, adding one item per returned row.
            Dim dt As DataTable = dsH.SelectDistinct("DistinctStartorte", DBDaten.DSStartorte.Tables(0), "Startort")
            StartortCombo.Items.Clear()
            For Each dr As DataRow In dt.Rows
                StartortCombo.Items.Add(dr("Startort"))
            Next
            Dim dv As New GridDataView(DBDaten.DSEntfernung.Tables(0))
            GridControl1.DataSource = dv
            GridView1.FocusedRowHandle = FocRH

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region
#Region "Add,Del,Update"
    Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub
    Private Sub SetNeu()
        Try
            With GridView1
                Dim cv As ColumnView = GridControl1.FocusedView
                ' And does not short-circuit in VB, so both calls always run; if either the editor
                ' post or the row update fails, no row is added.
                If Not (cv.PostEditor() And cv.UpdateCurrentRow()) Then Return

                Dim Zeilencheck As Integer = 0
                Dim i As Integer = 0
                For i = 0 To .RowCount - 1

                    ' Because VB converts True to -1, the expression gives 1 for a group row and 0
                    ' for a data row, so only data rows are checked.
                    If ((.IsGroupRow(.GetVisibleRowHandle(i)) = True) * -1) = 0 And .RowCount > 0 Then
                        ' A DBNull cell turns into "" through ToString, so blank cells count as
                        ' empty. For example, with three data rows and one missing KM, Zeilencheck
                        ' ends at 1 and the new row is refused.
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "KM").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            Zeilencheck += 1
                        End If
                    End If
                Next
                If Zeilencheck > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Startort','Zielort','Land-Zielort' und 'KM' dürfen nicht leer bleiben!")
                    Return
                End If

                ' The new row gets focus and its Startort editor opens, so typing starts in the
                ' first required field.
                .AddNewRow()
                .FocusedColumn = .Columns("Startort")
                .SelectCell(.FocusedRowHandle, .Columns("Startort"))
                .ShowEditor()
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row already filled with the given values and skips the empty-field check that SetNeu
    ''' performs; nothing is saved until UpdateDatasource runs.
    ''' </summary>
    Public Sub SetNeuEntfernt(ByVal _startort As String, ByVal _zielort As String, ByVal _landid As Integer, ByVal _km As Double)
        Try
            With GridView1
                .AddNewRow()
                .SetRowCellValue(.FocusedRowHandle, .Columns("Startort"), _startort.ToString)
                .SetRowCellValue(.FocusedRowHandle, .Columns("Zielort"), _zielort.ToString)
                .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), _landid)
                .SetRowCellValue(.FocusedRowHandle, .Columns("KM"), _km)
                .FocusedColumn = .Columns("Startort")
                .SelectCell(.FocusedRowHandle, .Columns("Startort"))
                .ShowEditor()
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub
    Private Sub SetDelete()
        With GridView1
            ' Deletion happens only when the focused handle is a data row and the user answers Yes
            ' in the confirmation box.
            If ((.IsGroupRow(.FocusedRowHandle) = True) * -1) = 0 And .RowCount > 0 Then
                If .RowCount > 0 Then  'Falls sich keine Zeilen markiert sind und versucht wird, diese zu löschen.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = MsgBoxResult.Yes Then
                        .DeleteRow(.FocusedRowHandle)
                        .FocusedColumn = .Columns("Startort")
                    End If
                End If
            End If
        End With
    End Sub
#End Region
#Region "Save&Close"
    Private Sub BarSchließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick
        Try
            With GridView1
                ' Collapsed groups hide their rows from RowCount and GetVisibleRowHandle, so
                ' expanding every group first lets the check below reach all data rows.
                .ExpandAllGroups()
                ' Commits any open cell edit, so the value being typed is included in the check.
                .CloseEditor()

                Dim Zeilencheck As Integer = 0
                Dim i As Integer = 0
                For i = 0 To .RowCount - 1

                    If ((.IsGroupRow(.GetVisibleRowHandle(i)) = True) * -1) = 0 And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "KM").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            Zeilencheck += 1
                        End If
                    End If
                Next
                If Zeilencheck > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Startort','Zielort','Land-Zielort' und 'KM' dürfen nicht leer bleiben!")
                    Return
                End If


                ' True makes UpdateDatasource close the form with DialogResult.OK once the update
                ' succeeds.
                UpdateDatasource(GridControl1, True)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' After both editor post and row update succeed, the focused handle is stored in FocRH and the
    ''' dataset update is attempted. The form reloads whether or not the update succeeded. With
    ''' close set to True, a successful update also hides and closes the form with OK.
    ''' </summary>
    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim cv As ColumnView = grid.FocusedView
        If Not (cv.PostEditor() And cv.UpdateCurrentRow()) Then Return

        FocRH = cv.FocusedRowHandle
        Try
            If DBDaten.Update_DSEntfernung(True) = True Then
                Zielorte_Load(Me, System.EventArgs.Empty)
                If close Then
                    ' Setting the opacity to zero hides the form at once, before Close runs.
                    Me.Opacity = 0.0
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Zielorte_Load(Me, System.EventArgs.Empty)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Discards the edits by replacing the shared dataset, then closes with Cancel; the Escape key
    ''' reaches this through the KeyDown handler.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DBDaten.DSEntfernung = DBDaten.CreateDSEntfernung()
        Me.Opacity = 0.0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Mitarbeiter_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, System.EventArgs.Empty)
        End If
    End Sub
#End Region
    Private Sub PauschalenLandLookUp1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauschalenLandLookUp1.EditValueChanged
        Try
            ' The sender is the in-place country lookup, and its selected value is written
            ' straight into the focused row's LandID.
            Dim edit As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)

            With GridView1
                .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), edit.EditValue)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick
        Try
            With GridView1
                .ExpandAllGroups()
                ' Same check as in Close, but UpdateDatasource is called with False, so the form
                ' stays open after saving.
                .CloseEditor()

                Dim Zeilencheck As Integer = 0
                Dim i As Integer = 0
                For i = 0 To .RowCount - 1

                    If ((.IsGroupRow(.GetVisibleRowHandle(i)) = True) * -1) = 0 And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "KM").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            Zeilencheck += 1
                        End If
                    End If
                Next
                If Zeilencheck > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Startort','Zielort','Land-Zielort' und 'KM' dürfen nicht leer bleiben!")
                    Return
                End If

                UpdateDatasource(GridControl1, False)
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Counts every visible data row whose Zielort and Startort, joined together, equal the chosen
    ''' destination joined with the focused row's start place. The focused row itself counts if it
    ''' already holds that destination, so the warning appears only when a match exists and the
    ''' focused row's current Zielort differs from the choice. The selection itself is not changed.
    ''' </summary>
    Private Sub RepLookUpZielort_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles RepLookUpZielort.Closed
        'Prüfen ob Zielort mit Startort schon vorhanden ist!

        Try
            With GridView1
                Dim edit As DevExpress.XtraEditors.LookUpEdit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
                Dim cnt As Integer = 0
                Dim startort As String = .GetRowCellValue(.FocusedRowHandle, "Startort").ToString
                Dim zielort As String = edit.GetColumnValue("Zielort").ToString

                Dim i As Integer
                For i = 0 To .RowCount - 1
                    If ((.IsGroupRow(.GetVisibleRowHandle(i)) = True) * -1) = 0 And .RowCount > 0 Then
                        If zielort.ToString & startort.ToString = .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString & .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString Then
                            cnt += 1
                        End If
                    End If
                Next

                If cnt > 0 Then
                    If .GetRowCellValue(.FocusedRowHandle, "Zielort").ToString = zielort Then
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Diese Kombination existiert bereits! Wählen Sie einen anderen Zielort.")
                    End If
                End If
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub RepLookUpZielort_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepLookUpZielort.EditValueChanged
        Dim edit As DevExpress.XtraEditors.LookUpEdit
        Try
            Try
                edit = CType(sender, DevExpress.XtraEditors.LookUpEdit)
                With GridView1
                    ' Copies the LandID column of the chosen destination into the row, so the
                    ' country follows the destination automatically.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), edit.GetColumnValue("LandID"))
                End With
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            End Try
        Catch ex As Exception
            ' Reached only if showing the inner error box throws in turn.
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub RepKM_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepKM.Leave
        With GridView1
            Dim edit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
            Try
                ' A null EditValue makes ToString throw, and every exception here, including a
                ' failing row update, produces the numeric-input message.
                .SetRowCellValue(.FocusedRowHandle, .Columns("KM"), edit.EditValue.ToString())
                .UpdateCurrentRow()
            Catch
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Geben Sie einen numerischen Wert ein!")
            End Try
        End With
    End Sub

    Private Sub BarButton_startorte_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_startorte.ItemClick
        Try
            Dim frm As New Startorte
            ' The combo is rebuilt only when the start-place dialog returns OK, in the same way
            ' Load builds it.
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim dsH As New DataSetHelper()
                Dim dt As DataTable = dsH.SelectDistinct("DistinctStartorte", DBDaten.DSStartorte.Tables(0), "Startort")
                StartortCombo.Items.Clear()
                For Each dr As DataRow In dt.Rows
                    StartortCombo.Items.Add(dr("Startort"))
                Next
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BarButton_Zielorte_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Zielorte.ItemClick
        Try
            Dim frm As New Zielorte
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Rebinding after OK lets the destination lookup show the table as it stands after
                ' the dialog.
                RepLookUpZielort.DataSource = DBDaten.DSZielorte.Tables(0)
            End If

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
End Class
