<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MailData
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Label8 = New System.Windows.Forms.Label
        Me.btn_mailkonto = New DevExpress.XtraEditors.SimpleButton
        Me.RG1 = New DevExpress.XtraEditors.RadioGroup
        Me.txt_bcc = New DevExpress.XtraEditors.TextEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_cc = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_from_name = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_body = New DevExpress.XtraEditors.MemoEdit
        Me.txt_subject = New DevExpress.XtraEditors.TextEdit
        Me.txt_from = New DevExpress.XtraEditors.TextEdit
        Me.txt_to = New DevExpress.XtraEditors.TextEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_bcc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_cc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_from_name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_body.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_subject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_from.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_to.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(570, 612)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(456, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 13
        Me.btn_cancel.TabStop = False
        Me.btn_cancel.Text = "Abbrechen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(456, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 12
        Me.btn_ok.TabStop = False
        Me.btn_ok.Text = "Senden"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Controls.Add(Me.btn_mailkonto)
        Me.GroupControl1.Controls.Add(Me.RG1)
        Me.GroupControl1.Controls.Add(Me.txt_bcc)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.txt_cc)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.txt_from_name)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.txt_body)
        Me.GroupControl1.Controls.Add(Me.txt_subject)
        Me.GroupControl1.Controls.Add(Me.txt_from)
        Me.GroupControl1.Controls.Add(Me.txt_to)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(440, 594)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Daten erfassen"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(111, 222)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(320, 14)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Multiple CC oder BCC mit einem Semikolon (;) trennen"
        '
        'btn_mailkonto
        '
        Me.btn_mailkonto.Location = New System.Drawing.Point(8, 52)
        Me.btn_mailkonto.Name = "btn_mailkonto"
        Me.btn_mailkonto.Size = New System.Drawing.Size(104, 21)
        Me.btn_mailkonto.TabIndex = 15
        Me.btn_mailkonto.Text = "Kontoeinstellungen"
        Me.btn_mailkonto.Visible = False
        '
        'RG1
        '
        Me.RG1.EditValue = 0
        Me.RG1.Location = New System.Drawing.Point(112, 26)
        Me.RG1.Name = "RG1"
        Me.RG1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RG1.Properties.Appearance.Options.UseBackColor = True
        Me.RG1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RG1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Programm- interner Mailversand"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Eigenes Konto für den Mailversand nutzen")})
        Me.RG1.Size = New System.Drawing.Size(232, 52)
        Me.RG1.TabIndex = 14
        '
        'txt_bcc
        '
        Me.txt_bcc.Location = New System.Drawing.Point(112, 198)
        Me.txt_bcc.Name = "txt_bcc"
        Me.txt_bcc.Size = New System.Drawing.Size(256, 20)
        Me.txt_bcc.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 18)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "BCC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_cc
        '
        Me.txt_cc.Location = New System.Drawing.Point(112, 172)
        Me.txt_cc.Name = "txt_cc"
        Me.txt_cc.Size = New System.Drawing.Size(256, 20)
        Me.txt_cc.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 18)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "CC"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_from_name
        '
        Me.txt_from_name.Location = New System.Drawing.Point(112, 112)
        Me.txt_from_name.Name = "txt_from_name"
        Me.txt_from_name.Size = New System.Drawing.Size(256, 20)
        Me.txt_from_name.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Ihr Name"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_body
        '
        Me.txt_body.Location = New System.Drawing.Point(112, 267)
        Me.txt_body.Name = "txt_body"
        Me.txt_body.Size = New System.Drawing.Size(320, 319)
        Me.txt_body.TabIndex = 11
        '
        'txt_subject
        '
        Me.txt_subject.Location = New System.Drawing.Point(112, 241)
        Me.txt_subject.Name = "txt_subject"
        Me.txt_subject.Size = New System.Drawing.Size(320, 20)
        Me.txt_subject.TabIndex = 10
        '
        'txt_from
        '
        Me.txt_from.Location = New System.Drawing.Point(112, 86)
        Me.txt_from.Name = "txt_from"
        Me.txt_from.Size = New System.Drawing.Size(184, 20)
        Me.txt_from.TabIndex = 5
        '
        'txt_to
        '
        Me.txt_to.Location = New System.Drawing.Point(112, 146)
        Me.txt_to.Name = "txt_to"
        Me.txt_to.Size = New System.Drawing.Size(184, 20)
        Me.txt_to.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Text"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Betreff"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ihre E-Mail-Adresse"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empfängeradresse"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MailData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(570, 612)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MailData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reisekosten Export - Daten für die Mail"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_bcc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_cc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_from_name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_body.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_subject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_from.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_to.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_body As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txt_subject As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_from As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_to As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_from_name As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_cc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_bcc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RG1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btn_mailkonto As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
