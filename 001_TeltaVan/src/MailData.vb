' Edits the export e-mail settings held in the mandant configuration. On load, each field is
' filled from the stored settings. The RG1 choice switches the form between two layouts: value 1
' swaps the sender fields for a mail-account button. OK validates the input and writes every value
' back. It then persists the settings and closes with DialogResult.OK, leaving the chosen type in
' _mailtype for the caller.
Imports DevExpress.XtraEditors

Public Class MailData
    ''' <summary>
    ''' Stays 0 unless OK succeeds, so callers should read it only after a DialogResult.OK.
    ''' </summary>
    Public _mailtype As Integer = 0

    Private Sub MailData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txt_to.Text = Einstellungen.getKonfigMandant("ExportEmail")
            txt_cc.Text = Einstellungen.getKonfigMandant("ExportCC")
            txt_bcc.Text = Einstellungen.getKonfigMandant("ExportBCC")
            txt_from.Text = Einstellungen.getKonfigMandant("ExportAbsender")
            txt_from_name.Text = Einstellungen.getKonfigMandant("ExportAbsenderName")
            txt_subject.Text = Einstellungen.getKonfigMandant("ExportSubject")
            txt_body.Text = Einstellungen.getKonfigMandant("ExportBody")
            Try
                ' A stored value that CInt cannot convert, such as an empty string, throws here
                ' and falls back to type 0.
                RG1.EditValue = CInt(Einstellungen.getKonfigMandant("ExportType"))
            Catch
                RG1.EditValue = 0
            End Try
            ' Only value 1 changes the layout here; any other value keeps the designer's
            ' visibility, which shows the sender fields.
            If RG1.EditValue = 1 Then
                btn_mailkonto.Visible = True
                Label2.Visible = False
                Label5.Visible = False
                txt_from.Visible = False
                txt_from_name.Visible = False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            ' Or evaluates every operand; one empty field is enough to stop saving, and nothing is
            ' written.
            If txt_to.Text = "" Or txt_from.Text = "" Or txt_from_name.Text = "" Or txt_subject.Text = "" Or txt_body.Text = "" Then
                XtraMessageBox.Show(Me, "Es müssen alle Felder ausgefüllt werden!")
                Exit Sub
            End If
            ' Type 1 relies on the account settings edited through MailKonto, so they are checked
            ' before anything is saved.
            If RG1.EditValue = 1 Then
                Dim c As New crypto
                Dim err As Integer = 0

                ' err counts missing account entries; for example, empty EmailSmtp and
                ' EmailAbsender give err = 2, and any count of 1 or more aborts.
                If Einstellungen.getKonfigMandant("EmailSmtp") = "" Then
                    err += 1
                End If
                If Einstellungen.getKonfigMandant("EmailAbsender") = "" Then
                    err += 1
                End If
                If Einstellungen.getKonfigMandant("EmailAbsenderName") = "" Then
                    err += 1
                End If
                If err >= 1 Then
                    XtraMessageBox.Show(Me, "Es müssen alle Mailkonto- Einstellungen korrekt eingetragen sein." & vbNewLine & "Bitte überprüfen Sie ihre Kontoeinstellungen!")
                    Exit Sub
                End If
            End If
            Einstellungen.setKonfigMandant("ExportEmail", txt_to.Text)
            Einstellungen.setKonfigMandant("ExportAbsender", txt_from.Text)
            Einstellungen.setKonfigMandant("ExportCC", txt_cc.Text)
            Einstellungen.setKonfigMandant("ExportBCC", txt_bcc.Text)
            Einstellungen.setKonfigMandant("ExportAbsenderName", txt_from_name.Text)
            Einstellungen.setKonfigMandant("ExportSubject", txt_subject.Text)
            Einstellungen.setKonfigMandant("ExportBody", txt_body.Text)
            Einstellungen.setKonfigMandant("ExportType", RG1.EditValue)
            ' Runs only after every setKonfigMandant call above, so all changed values are
            ' included in this update.
            DBDaten.Update_DSEinstellungen(True)
            _mailtype = RG1.EditValue
            ' Hides the form at once before it closes.
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RG1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RG1.EditValueChanged
        If RG1.EditValue = 1 Then
            btn_mailkonto.Visible = True
            Label2.Visible = False
            Label5.Visible = False
            txt_from.Visible = False
            txt_from_name.Visible = False
        Else
            ' Any value other than 1 restores the sender fields and hides the account button.
            btn_mailkonto.Visible = False
            Label2.Visible = True
            Label5.Visible = True
            txt_from.Visible = True
            txt_from_name.Visible = True
        End If
    End Sub

    Private Sub btn_mailkonto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mailkonto.Click
        Dim mk As New MailKonto
        ' After the account dialog is confirmed, the type-1 layout is applied again; on cancel the
        ' layout stays as it was.
        If mk.ShowDialog = Windows.Forms.DialogResult.OK Then
            btn_mailkonto.Visible = True
            Label2.Visible = False
            Label5.Visible = False
            txt_from.Visible = False
            txt_from_name.Visible = False
        End If
        mk.Dispose()
    End Sub
End Class
