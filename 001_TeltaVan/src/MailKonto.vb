' Edits the per-client mail account settings (SMTP server, sender address and name, authentication
' flag, user name and password). The load handler copies each stored value into its control,
' decrypting the server, user name and password, which are the three values stored through crypto.
' The save and test handlers run the same validation and write all six values before persisting.
' Save then closes with OK, while test also sends a test mail and keeps the form open. Cancel and
' Escape close the form with Cancel.
Imports DevExpress.XtraEditors

Public Class MailKonto

    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    ''' <summary>
    ''' A setting whose stored value is empty leaves its control at the designer default. Any
    ''' exception is shown in full and the form stays open.
    ''' </summary>
    Private Sub MailKonto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim c As New crypto
            If Not Einstellungen.getKonfigMandant("EmailSmtp") = "" Then
                smtp.Text = c.Decrypt(Einstellungen.getKonfigMandant("EmailSmtp"))
            End If
            If Not Einstellungen.getKonfigMandant("EmailAbsender") = "" Then
                AbsEmail.Text = Einstellungen.getKonfigMandant("EmailAbsender")
            End If
            If Not Einstellungen.getKonfigMandant("EmailAbsenderName") = "" Then
                AbsName.Text = Einstellungen.getKonfigMandant("EmailAbsendername")
            End If
            If Not Einstellungen.getKonfigMandant("EmailAuth") = "" Then
                ' Only the exact string "True" checks the box. Any other non-empty value unchecks
                ' it, which matches the "True"/"False" strings the save handlers write.
                ServerAuth.Checked = IIf(Einstellungen.getKonfigMandant("EmailAuth") = "True", True, False)
            End If
            If Not Einstellungen.getKonfigMandant("EmailUsername") = "" Then
                ServerKonto.Text = c.Decrypt(Einstellungen.getKonfigMandant("EmailUsername"))
            End If
            If Not Einstellungen.getKonfigMandant("EmailPasswort") = "" Then
                ServerPassword.Text = c.Decrypt(Einstellungen.getKonfigMandant("EmailPasswort"))
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order, and the first failure shows its message and returns before any
    ''' setting is written.
    ''' </summary>
    Private Sub SetSmtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSmtp.Click
        Dim c As New crypto
        Try
            If smtp.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen einen SMTP Server angeben!")
                Exit Sub
            End If
            If AbsName.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen einen Absendernamen angeben!")
                Exit Sub
            End If
            If AbsEmail.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen eine Absender- Emailadresse angeben!")
                Exit Sub
            End If
            ' InStr is 1-based and returns 0 when the comma is absent, so ">= 1" means a comma
            ' anywhere; for "Muster, Max" it returns 7.
            If InStr(AbsName.Text, ",") >= 1 Then
                XtraMessageBox.Show(Me, "Ein Komma im Absendernamen ist nicht zulässig!")
                Exit Sub
            End If
            Einstellungen.setKonfigMandant("EmailSmtp", c.Encrypt(smtp.Text))
            Einstellungen.setKonfigMandant("EmailAbsender", AbsEmail.Text)
            Einstellungen.setKonfigMandant("EmailAbsenderName", AbsName.Text)
            Einstellungen.setKonfigMandant("EmailAuth", IIf(ServerAuth.Checked, "True", "False"))
            ' User name and password are written even when ServerAuth is unchecked, and empty text
            ' is passed to Encrypt as well.
            Einstellungen.setKonfigMandant("EmailUsername", c.Encrypt(ServerKonto.Text))
            Einstellungen.setKonfigMandant("EmailPasswort", c.Encrypt(ServerPassword.Text))
            ' When persisting returns False, the load handler runs again and the form stays open
            ' instead of closing with OK.
            If Not DBDaten.Update_DSEinstellungen(True) Then
                MailKonto_Load(Me, System.EventArgs.Empty)
                Exit Sub
            End If
            ' Opacity is set to 0 before DialogResult and Close, a sequence that every closing
            ' path in this form repeats.
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same validation and writes as SetSmtp_Click, so a test also saves the settings. The
    ''' result of Update_DSEinstellungen is not checked here, and the form stays open afterwards.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim c As New crypto
        Try
            If smtp.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen einen SMTP Server angeben!")
                Exit Sub
            End If
            If AbsName.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen einen Absendernamen angeben!")
                Exit Sub
            End If
            If AbsEmail.Text = "" Then
                XtraMessageBox.Show(Me, "Sie müssen eine Absender- Emailadresse angeben!")
                Exit Sub
            End If
            If InStr(AbsName.Text, ",") >= 1 Then
                XtraMessageBox.Show(Me, "Ein Komma im Absendernamen ist nicht zulässig!")
                Exit Sub
            End If

            Einstellungen.setKonfigMandant("EmailSmtp", c.Encrypt(smtp.Text))
            Einstellungen.setKonfigMandant("EmailAbsender", AbsEmail.Text)
            Einstellungen.setKonfigMandant("EmailAbsenderName", AbsName.Text)
            Einstellungen.setKonfigMandant("EmailAuth", IIf(ServerAuth.Checked, "True", "False"))
            Einstellungen.setKonfigMandant("EmailUsername", c.Encrypt(ServerKonto.Text))
            Einstellungen.setKonfigMandant("EmailPasswort", c.Encrypt(ServerPassword.Text))
            DBDaten.Update_DSEinstellungen(True)
            ' The test mail goes to the sender's own address, and the subject carries
            ' Setup.ProgName.
            Dim test As Boolean = SMTPMailer.SendMailSMTPTest(AbsEmail.Text, "Testemail von " & Setup.ProgName, "Wenn Sie diese Email erhalten, sind Ihre Mailkonto- Einstellungen korrekt!")
            If test = True Then
                ' On both outcomes the text of SMTPMailer._mess is what the user sees.
                XtraMessageBox.Show(Me, SMTPMailer._mess.ToString)
                Exit Sub
            End If
            XtraMessageBox.Show(Me, SMTPMailer._mess.ToString)

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString(), ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form with Cancel, exactly like the cancel button.
    ''' </summary>
    Private Sub MailKonto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Windows.Forms.Keys.Escape Then
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

End Class
