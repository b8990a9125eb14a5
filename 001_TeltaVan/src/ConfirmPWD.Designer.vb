<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmPWD
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.Cancel = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.Lab_header = New DevExpress.XtraEditors.LabelControl
        Me.CheckPWD = New DevExpress.XtraEditors.TextEdit
        Me.btn_pwd = New DevExpress.XtraEditors.SimpleButton
        Me.txt_pwd = New DevExpress.XtraEditors.TextEdit
        Me.txt_confirm_pwd = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        CType(Me.CheckPWD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_pwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_confirm_pwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(16, 54)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(293, 13)
        Me.LabelControl2.TabIndex = 137
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(146, 150)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(63, 24)
        Me.btn_ok.TabIndex = 5
        Me.btn_ok.Text = "OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(215, 150)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 24)
        Me.Cancel.TabIndex = 6
        Me.Cancel.Text = "Abbrechen"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl1.TabIndex = 138
        Me.LabelControl1.Text = "Passwort"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 108)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(105, 13)
        Me.LabelControl3.TabIndex = 139
        Me.LabelControl3.Text = "Passwort wiederholen"
        '
        'Lab_header
        '
        Me.Lab_header.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Lab_header.Location = New System.Drawing.Point(16, 9)
        Me.Lab_header.Name = "Lab_header"
        Me.Lab_header.Size = New System.Drawing.Size(302, 13)
        Me.Lab_header.TabIndex = 140
        Me.Lab_header.Text = "Passwort ändern:  Geben Sie das bisherige Passwort ein."
        '
        'CheckPWD
        '
        Me.CheckPWD.Location = New System.Drawing.Point(146, 28)
        Me.CheckPWD.Name = "CheckPWD"
        Me.CheckPWD.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CheckPWD.Size = New System.Drawing.Size(118, 20)
        Me.CheckPWD.TabIndex = 1
        '
        'btn_pwd
        '
        Me.btn_pwd.Location = New System.Drawing.Point(270, 28)
        Me.btn_pwd.Name = "btn_pwd"
        Me.btn_pwd.Size = New System.Drawing.Size(28, 20)
        Me.btn_pwd.TabIndex = 2
        Me.btn_pwd.Text = "OK"
        '
        'txt_pwd
        '
        Me.txt_pwd.Enabled = False
        Me.txt_pwd.Location = New System.Drawing.Point(146, 79)
        Me.txt_pwd.Name = "txt_pwd"
        Me.txt_pwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_pwd.Size = New System.Drawing.Size(118, 20)
        Me.txt_pwd.TabIndex = 3
        '
        'txt_confirm_pwd
        '
        Me.txt_confirm_pwd.Enabled = False
        Me.txt_confirm_pwd.Location = New System.Drawing.Point(146, 105)
        Me.txt_confirm_pwd.Name = "txt_confirm_pwd"
        Me.txt_confirm_pwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_confirm_pwd.Size = New System.Drawing.Size(118, 20)
        Me.txt_confirm_pwd.TabIndex = 4
        '
        'LabelControl5
        '
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl5.LineVisible = True
        Me.LabelControl5.Location = New System.Drawing.Point(16, 131)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(293, 13)
        Me.LabelControl5.TabIndex = 145
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.Cancel)
        Me.PanelControl1.Controls.Add(Me.txt_confirm_pwd)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Controls.Add(Me.txt_pwd)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.btn_pwd)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.CheckPWD)
        Me.PanelControl1.Controls.Add(Me.Lab_header)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(325, 178)
        Me.PanelControl1.TabIndex = 146
        Me.PanelControl1.Text = "PanelControl1"
        '
        'ConfirmPWD
        '
        Me.ClientSize = New System.Drawing.Size(325, 178)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfirmPWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passwort"
        CType(Me.CheckPWD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_pwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_confirm_pwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Lab_header As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckPWD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btn_pwd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_pwd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txt_confirm_pwd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
End Class
