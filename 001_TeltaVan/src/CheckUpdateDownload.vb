' Dialog that closes with Cancel, or with OK after setting _art to 2.
Option Strict Off
Option Explicit On
Public Class CheckUpdateDownload
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Stays 0 unless the download-and-install button is pressed, so cancelling leaves it 0.
    ''' </summary>
    Public _art As Integer = 0

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_downloadinstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_downloadinstall.Click
        _art = 2
        ' Set before closing so callers see it alongside OK.
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
