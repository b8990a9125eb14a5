' Company picker: lists the company databases (*.rkdb) of a folder; the caller reads _pfad and ListBoxControl1.SelectedValue.
Public Class OpenReise
    Inherits DevExpress.XtraEditors.XtraForm

    Public _pfad As String
    Friend WithEvents ListBoxControl1 As New DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btn_ok As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_cancel As New DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ordner As New DevExpress.XtraEditors.SimpleButton
    Private lbl_pfad As New DevExpress.XtraEditors.LabelControl

    Public Sub New(ByVal path As String)
        _pfad = path
        Text = "Firma öffnen"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(360, 330)
        lbl_pfad.SetBounds(10, 10, 340, 16)
        ListBoxControl1.SetBounds(10, 32, 340, 250)
        btn_ordner.SetBounds(10, 292, 100, 26) : btn_ordner.Text = "Ordner..."
        btn_ok.SetBounds(164, 292, 90, 26) : btn_ok.Text = "Öffnen"
        btn_cancel.SetBounds(260, 292, 90, 26) : btn_cancel.Text = "Abbrechen"
        ' Cancel closes the dialog by itself, but OK has no DialogResult, so btn_ok_Click can
        ' refuse an empty selection first.
        btn_cancel.DialogResult = DialogResult.Cancel
        AcceptButton = btn_ok : CancelButton = btn_cancel
        Controls.AddRange(New Control() {lbl_pfad, ListBoxControl1, btn_ordner, btn_ok, btn_cancel})
        FillList()
    End Sub

    Private Sub FillList()
        lbl_pfad.Text = "Ordner: " & _pfad
        ' The list is cleared first, so picking another folder replaces the entries instead of
        ' adding to them.
        ListBoxControl1.Items.Clear()
        ' If the folder is missing, the list stays empty instead of throwing.
        If IO.Directory.Exists(_pfad) Then
            For Each f In IO.Directory.GetFiles(_pfad, "*.rkdb")
                ' Entries are bare names, without folder or ".rkdb" extension, so they only make
                ' sense together with _pfad.
                ListBoxControl1.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            Next
        End If
        ' Selecting the first entry lets Enter (AcceptButton) open it at once.
        If ListBoxControl1.Items.Count > 0 Then ListBoxControl1.SelectedIndex = 0
    End Sub

    Private Sub btn_ordner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ordner.Click
        Using fb As New FolderBrowserDialog
            fb.SelectedPath = _pfad
            ' Cancelling the folder dialog leaves _pfad and the list as they were.
            If fb.ShowDialog(Me) = DialogResult.OK Then
                _pfad = fb.SelectedPath
                FillList()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Double-clicking an entry acts the same as the OK button.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ok.Click, ListBoxControl1.DoubleClick
        If ListBoxControl1.SelectedValue Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Bitte wählen Sie eine Firma aus.", "Firma öffnen")
            Return
        End If
        ' Setting DialogResult closes the modal form and returns OK to the caller.
        DialogResult = DialogResult.OK
    End Sub
End Class
