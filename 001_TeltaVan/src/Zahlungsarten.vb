' Edits the list of payment types held in DBDaten.DSZahlungsarten through a DevExpress grid bound
' to the first table's default view. Toolbar items add, delete, save and close. Add, save and
' close first commit the open cell editor and stop while any visible row has an empty Zahlungsart
' value. The editor validator refuses a value already present in another row and sets ValiErr,
' which the form's Escape handler reads. Saving goes through UpdateDatasource, which records the
' focused row in FocRH and rebinds through the Load handler so focus returns to that row.
Imports DevExpress.XtraGrid


Public Class Zahlungsarten

    ''' <summary>
    ''' Set by the editor validator when a duplicate was refused; the next Escape clears it instead
    ''' of cancelling the form.
    ''' </summary>
    Dim ValiErr As Boolean = False
    ''' <summary>
    ''' Row handle to focus after the grid is rebound; UpdateDatasource writes it before saving and
    ''' the Load handler reads it.
    ''' </summary>
    Dim FocRH As Integer = 0

    Public Sub New()
        MyBase.New()

        'Diese Methode ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie alle Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    Private Sub Zahlungsarten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, saved or not, so the shared dataset is replaced by whatever
        ' CreateDSZahlungsarten returns and grid edits are not kept in it.
        DBDaten.DSZahlungsarten = DBDaten.CreateDSZahlungsarten
    End Sub


    Private Sub Zahlungsarten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim _DV As DataView
            _DV = DBDaten.DSZahlungsarten.Tables(0).DefaultView
            Me.GridControl1.DataSource = _DV

            ' On first load FocRH is 0, the first data row; after a save it is the row that had
            ' focus, so the user stays on it.
            Me.GridView1.FocusedRowHandle = Me.FocRH
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub
    Private Sub SetNeu()
        Try
            With Me.GridView1
                Dim currView As DevExpress.XtraGrid.Views.Base.ColumnView
                currView = CType(Me.GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

                ' Kontrolle, ob die Änderungen im Grid (View) gespeichert
                ' werden können (geänderte Zelle verlassen) 
                If Not (currView.PostEditor() And currView.UpdateCurrentRow()) Then
                    Exit Sub
                End If
                Dim CheckEingabe As Integer = 0

                ' Counts visible rows whose Zahlungsart is empty; with rows Bar, blank and Karte
                ' the count is 1, so the message is shown and no new row is added.
                For index As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(index), "Zahlungsart").ToString = "" Then
                        CheckEingabe = CheckEingabe + 1
                    End If
                Next
                If CheckEingabe > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Zahlungsarten' darf nicht leer bleiben!")
                    Exit Sub
                End If

                ' The new row gets focus and its Zahlungsart cell opens for typing straight away.
                .AddNewRow()
                .FocusedColumn = .Columns("Zahlungsart")
                .SelectCell(.FocusedRowHandle, .Columns("Zahlungsart"))
                .ShowEditor()
            End With
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub

    Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub
    Private Sub SetDelete()
        With Me.GridView1
            ' Group rows and an empty grid are skipped, and nothing is removed without a Yes in
            ' the confirmation.
            If Not (.IsGroupRow(.FocusedRowHandle)) And .RowCount > 0 Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    .DeleteRow(.FocusedRowHandle)
                    ' The deletion stays in the bound dataset until a save passes it to
                    ' Update_DSZahlungsarten.
                    .FocusedColumn = .Columns("Zahlungsart")
                End If
            End If
        End With
    End Sub

    Private Sub BarSchließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick
        Try
            With Me.GridView1
                ' Closing the editor first makes a value still being typed count in the empty
                ' check below.
                .CloseEditor()
                Dim CheckEingabe As Integer = 0

                For index As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(index), "Zahlungsart").ToString = "" Then
                        CheckEingabe = CheckEingabe + 1
                    End If
                Next
                If CheckEingabe > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Zahlungsarten' darf nicht leer bleiben!")
                    Exit Sub
                End If
                ' True makes UpdateDatasource close the form with OK after a successful save.
                UpdateDatasource(Me.GridControl1, True)
            End With
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the focused view's pending edit and stops if that fails, then saves through
    ''' Update_DSZahlungsarten and rebinds through the Load handler whether or not the save
    ''' succeeded; only a successful save with close set ends the dialog.
    ''' </summary>
    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim currView As DevExpress.XtraGrid.Views.Base.ColumnView
        currView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' Kontrolle, ob die Änderungen im Grid (View) gespeichert
        ' werden können (geänderte Zelle verlassen) 
        If Not (currView.PostEditor() And currView.UpdateCurrentRow()) Then
            Exit Sub
        End If
        ' Stored so the Load call below puts focus back on this row after rebinding.
        Me.FocRH = currView.FocusedRowHandle()

        Try
            If DBDaten.Update_DSZahlungsarten(True) Then
                Zahlungsarten_Load(Me, System.EventArgs.Empty)
                If close Then
                    ' The form is hidden before closing, and DialogResult OK tells the caller the
                    ' list was saved.
                    Me.Opacity = 0.0
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If

            Else
                Zahlungsarten_Load(Me, System.EventArgs.Empty)
            End If
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Reached from the Escape handler; it discards edits by recreating the shared dataset and
    ''' closes with Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DBDaten.DSZahlungsarten = DBDaten.CreateDSZahlungsarten
        Me.Opacity = 0.0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' Reset on every validation so only the latest refused value keeps the flag set.
        ValiErr = False
        Try
            With gridView
                If .FocusedColumn.FieldName = "Zahlungsart" Then
                    Dim CheckEingabe As Integer = 0

                    For index As Integer = 0 To .RowCount - 1
                        ' With rows Bar and Karte, typing Bar into a new row matches the first row
                        ' and gives a count of 1.
                        If .GetVisibleRowHandle(index) <> .FocusedRowHandle AndAlso e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(index), "Zahlungsart").ToString Then
                            CheckEingabe = CheckEingabe + 1
                        End If
                    Next
                    ' The row being edited is skipped above, so any match is another row and
                    ' is refused.
                    If CheckEingabe > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Diese Zahlungsart existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
            End With
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub

    Private Sub Zahlungsarten_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape after a refused duplicate only clears the flag and leaves the form open; a
        ' further Escape then cancels the form.
        If (e.KeyData = Keys.Escape) And ValiErr = False Then
            btn_cancel_Click(Me, System.EventArgs.Empty)
        ElseIf e.KeyData = Keys.Escape Then
            ValiErr = False
        End If
    End Sub

    Private Sub RepZahlungsart_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepZahlungsart.Leave
        With Me.GridView1
            Dim edit As DevExpress.XtraEditors.TextEdit
            edit = CType(sender, DevExpress.XtraEditors.TextEdit)
            ' Writes the editor's text into the focused row's Zahlungsart cell and commits that
            ' row when the editor loses focus.
            .SetRowCellValue(.FocusedRowHandle, .Columns("Zahlungsart"), edit.EditValue.ToString)
            .UpdateCurrentRow()
        End With
    End Sub


    Private Sub BarSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick
        Try
            With Me.GridView1
                .CloseEditor()
                Dim CheckEingabe As Integer = 0

                For index As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(index), "Zahlungsart").ToString = "" Then
                        CheckEingabe = CheckEingabe + 1
                    End If
                Next
                If CheckEingabe > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Zahlungsarten' darf nicht leer bleiben!")
                    Exit Sub
                End If
                ' False keeps the form open after saving, and the Load call inside
                ' UpdateDatasource refocuses the saved row.
                UpdateDatasource(Me.GridControl1, False)
            End With
        Catch Err As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Err.ToString, Err.Source)
        End Try
    End Sub
End Class
