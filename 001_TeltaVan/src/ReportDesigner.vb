''' <summary>
''' Opens the report designer for one of seven reports, one button per report, and closes itself on
''' the close button or the Escape key. Every report button works the same way: it creates a new
''' report object and calls ShowDesigner on it. Any exception is shown in a message box, and the
''' form stays open. Closing first sets Opacity to 0, then sets DialogResult, so the caller can tell
''' which way the form was closed.
''' </summary>
Public Class ReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btn_abrechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abrechnung.Click
        ' Each click creates a fresh report object, so no designer state carries over from one
        ' click to the next.
        Try
            Dim ab_it As New ReportAbrechnung
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_einzel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_einzel.Click
        Try
            Dim ab_it As New ReportEinzelaufstellung
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_lohn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_lohn.Click
        Try
            Dim ab_it As New ReportLohnsteuerbericht
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_tät_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tät.Click
        Try
            Dim ab_it As New ReportTätigkeitsbericht
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_zusammen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_zusammen.Click
        Try
            Dim ab_it As New ReportZusammenfassung
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as above, for ReportGesamtausdruck.
    ''' </summary>
    Private Sub btn_gesamt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_gesamt.Click
        Try
            Dim ab_it As New ReportGesamtausdruck
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_monat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_monat.Click
        Try
            Dim ab_it As New ReportMonatsübersicht
            ab_it.ShowDesigner()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Opacity 0 hides the form at once, before the result is set and it closes.
        Me.Opacity = 0
        ' The close button reports OK to the caller, while Escape below reports Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ReportDesigner_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifier keys, so only Escape pressed alone matches; Shift+Escape, for
        ' example, is ignored.
        If e.KeyData = Windows.Forms.Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

End Class
