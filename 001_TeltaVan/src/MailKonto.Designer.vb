<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailKonto
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ServerAuth = New DevExpress.XtraEditors.CheckEdit
        Me.Label15 = New System.Windows.Forms.Label
        Me.ServerPassword = New DevExpress.XtraEditors.TextEdit
        Me.ServerKonto = New DevExpress.XtraEditors.TextEdit
        Me.Label16 = New System.Windows.Forms.Label
        Me.kontoName = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.smtp = New DevExpress.XtraEditors.TextEdit
        Me.AbsName = New DevExpress.XtraEditors.TextEdit
        Me.AbsEmail = New DevExpress.XtraEditors.TextEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.SetSmtp = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ServerAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerKonto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.smtp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbsName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbsEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.SetSmtp)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(666, 550)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Label13)
        Me.GroupControl1.Controls.Add(Me.GroupBox4)
        Me.GroupControl1.Controls.Add(Me.GroupBox3)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(648, 499)
        Me.GroupControl1.TabIndex = 38
        Me.GroupControl1.Text = "Kontodaten Ihres Standard- Emailprogramms. Z.B. Outlook oder Outlook Express "
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(624, 34)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Die Basisdaten werden in der Datenbank gespeichet. Diese Daten müssen Sie nur ein" & _
            "mal anlegen. All diese Daten finden Sie in Ihrem Standard- Mailprogramm, in der K" & _
            "ontoverwaltung. "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.ServerAuth)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.ServerPassword)
        Me.GroupBox4.Controls.Add(Me.ServerKonto)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.kontoName)
        Me.GroupBox4.Location = New System.Drawing.Point(312, 69)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(328, 422)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Server erfodert Authentifizierung"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 319)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(296, 34)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Das Passwort finden Sie in Ihren Zugangsdaten des Providers für dieses Mailkonto."
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 362)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(296, 34)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Wenn im Mailkonto eine Authentifizierung gecheckt ist, müssen diese Daten übereins" & _
            "timmen! "
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 190)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(296, 34)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Meistens ist die Emailadresse des SMTP Servers auch der Kontoname. Beispiel: info@" & _
            "ihredomain.de"
        '
        'ServerAuth
        '
        Me.ServerAuth.Location = New System.Drawing.Point(8, 78)
        Me.ServerAuth.Name = "ServerAuth"
        Me.ServerAuth.Properties.Caption = "Ja, mein Mailkonto erfordert eine Authentifizierung"
        Me.ServerAuth.Size = New System.Drawing.Size(296, 19)
        Me.ServerAuth.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(312, 43)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Wenn Ihr Mailkonto eine Authentifizierung erfordert, geben Sie hier die entspreche" & _
            "nden Daten ein."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ServerPassword
        '
        Me.ServerPassword.EditValue = ""
        Me.ServerPassword.Location = New System.Drawing.Point(8, 284)
        Me.ServerPassword.Name = "ServerPassword"
        Me.ServerPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ServerPassword.Size = New System.Drawing.Size(120, 20)
        Me.ServerPassword.TabIndex = 6
        '
        'ServerKonto
        '
        Me.ServerKonto.EditValue = ""
        Me.ServerKonto.Location = New System.Drawing.Point(8, 155)
        Me.ServerKonto.Name = "ServerKonto"
        Me.ServerKonto.Size = New System.Drawing.Size(225, 20)
        Me.ServerKonto.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 258)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(232, 18)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Passwort für die Authentifizierung"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'kontoName
        '
        Me.kontoName.Location = New System.Drawing.Point(8, 129)
        Me.kontoName.Name = "kontoName"
        Me.kontoName.Size = New System.Drawing.Size(248, 17)
        Me.kontoName.TabIndex = 39
        Me.kontoName.Text = "Kontoname für die Authentifizierung"
        Me.kontoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.smtp)
        Me.GroupBox3.Controls.Add(Me.AbsName)
        Me.GroupBox3.Controls.Add(Me.AbsEmail)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 69)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 422)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Allgemeine Konten- Daten"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 60)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Die Absender Emailadresse muß auf alle Fälle eine Emailadresse dieses Servers sei" & _
            "n! Beispiel: info@ihredomain.de"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 310)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(224, 17)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Beispiel: A. Mustermann - Muster GmbH"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(256, 52)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Der Name Ihres SMTP Servers. Diesen finden Sie in Ihrem Mailprogramm, in den Konte" & _
            "n. Beispiel: mail.ihredomain.de"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'smtp
        '
        Me.smtp.EditValue = ""
        Me.smtp.Location = New System.Drawing.Point(8, 86)
        Me.smtp.Name = "smtp"
        Me.smtp.Size = New System.Drawing.Size(225, 20)
        Me.smtp.TabIndex = 1
        '
        'AbsName
        '
        Me.AbsName.EditValue = ""
        Me.AbsName.Location = New System.Drawing.Point(8, 284)
        Me.AbsName.Name = "AbsName"
        Me.AbsName.Size = New System.Drawing.Size(225, 20)
        Me.AbsName.TabIndex = 3
        '
        'AbsEmail
        '
        Me.AbsEmail.EditValue = ""
        Me.AbsEmail.Location = New System.Drawing.Point(8, 155)
        Me.AbsEmail.Name = "AbsEmail"
        Me.AbsEmail.Size = New System.Drawing.Size(225, 20)
        Me.AbsEmail.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 267)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 17)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Ihr Absender- Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 17)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Ihre Absender- Emailadresse"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_cancel
        '
        Me.btn_cancel.ImageIndex = 1
        Me.btn_cancel.Location = New System.Drawing.Point(568, 517)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(88, 26)
        Me.btn_cancel.TabIndex = 40
        Me.btn_cancel.TabStop = False
        Me.btn_cancel.Text = "Abbrechen"
        '
        'SetSmtp
        '
        Me.SetSmtp.ImageIndex = 1
        Me.SetSmtp.Location = New System.Drawing.Point(384, 517)
        Me.SetSmtp.Name = "SetSmtp"
        Me.SetSmtp.Size = New System.Drawing.Size(176, 26)
        Me.SetSmtp.TabIndex = 22
        Me.SetSmtp.TabStop = False
        Me.SetSmtp.Text = "OK, Kontodaten übernehmen"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageIndex = 1
        Me.SimpleButton1.Location = New System.Drawing.Point(8, 517)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(128, 26)
        Me.SimpleButton1.TabIndex = 39
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "Kontodaten testen"
        '
        'MailKonto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(666, 550)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MailKonto"
        Me.Text = "Eigenes Mailkonto für den Versand des Exportes einstellen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.ServerAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerKonto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.smtp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbsName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbsEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ServerAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ServerPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ServerKonto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents kontoName As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents smtp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AbsName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AbsEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SetSmtp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
End Class
