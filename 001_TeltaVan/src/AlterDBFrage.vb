''' <summary>
''' Modal dialog that closes with OK or Abort, depending on the button pressed, so its caller can
''' branch on DialogResult.
''' </summary>
Public Class AlterDBFrage

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_kill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kill.Click
        ' Abort is distinct from Cancel, which WinForms returns when the dialog is simply closed.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
End Class
