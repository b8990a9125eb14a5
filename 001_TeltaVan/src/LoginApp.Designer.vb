<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginApp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginApp))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.Log_In = New DevExpress.XtraEditors.SimpleButton
        Me.Cancel = New DevExpress.XtraEditors.SimpleButton
        Me.BenutzerLookUp = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.btn_passwort = New DevExpress.XtraEditors.SimpleButton
        Me.Lab_Pfad = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.ProgrammCombo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PWD = New System.Windows.Forms.TextBox
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit
        CType(Me.BenutzerLookUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgrammCombo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(18, 97)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Passwort"
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(18, 185)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(363, 10)
        Me.LabelControl2.TabIndex = 137
        '
        'Log_In
        '
        Me.Log_In.Location = New System.Drawing.Point(187, 201)
        Me.Log_In.Name = "Log_In"
        Me.Log_In.Size = New System.Drawing.Size(94, 24)
        Me.Log_In.TabIndex = 4
        Me.Log_In.Text = "OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(287, 201)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 24)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "Abbrechen"
        '
        'BenutzerLookUp
        '
        Me.BenutzerLookUp.Location = New System.Drawing.Point(136, 68)
        Me.BenutzerLookUp.Name = "BenutzerLookUp"
        Me.BenutzerLookUp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BenutzerLookUp.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 180, "Benutzername"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kuerzel", 40, "Kürzel"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("a_ID", "ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.BenutzerLookUp.Properties.DisplayMember = "Name"
        Me.BenutzerLookUp.Properties.NullText = "Benutzer"
        Me.BenutzerLookUp.Properties.PopupWidth = 200
        Me.BenutzerLookUp.Properties.ValueMember = "a_ID"
        Me.BenutzerLookUp.Size = New System.Drawing.Size(165, 20)
        Me.BenutzerLookUp.TabIndex = 0
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(18, 71)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl3.TabIndex = 139
        Me.LabelControl3.Text = "Benutzer"
        '
        'btn_passwort
        '
        Me.btn_passwort.Location = New System.Drawing.Point(18, 201)
        Me.btn_passwort.Name = "btn_passwort"
        Me.btn_passwort.Size = New System.Drawing.Size(94, 24)
        Me.btn_passwort.TabIndex = 3
        Me.btn_passwort.TabStop = False
        Me.btn_passwort.Text = "Passwort"
        '
        'Lab_Pfad
        '
        Me.Lab_Pfad.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Lab_Pfad.Location = New System.Drawing.Point(136, 147)
        Me.Lab_Pfad.Name = "Lab_Pfad"
        Me.Lab_Pfad.Size = New System.Drawing.Size(245, 0)
        Me.Lab_Pfad.TabIndex = 142
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(18, 124)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl4.TabIndex = 144
        Me.LabelControl4.Text = "Firma"
        '
        'ProgrammCombo
        '
        Me.ProgrammCombo.Location = New System.Drawing.Point(136, 121)
        Me.ProgrammCombo.Name = "ProgrammCombo"
        Me.ProgrammCombo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ProgrammCombo.Properties.Appearance.Options.UseFont = True
        Me.ProgrammCombo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ProgrammCombo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ProgrammCombo.Size = New System.Drawing.Size(245, 20)
        Me.ProgrammCombo.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PWD)
        Me.PanelControl1.Controls.Add(Me.btn_passwort)
        Me.PanelControl1.Controls.Add(Me.ProgrammCombo)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.Lab_Pfad)
        Me.PanelControl1.Controls.Add(Me.Cancel)
        Me.PanelControl1.Controls.Add(Me.Log_In)
        Me.PanelControl1.Controls.Add(Me.PictureEdit1)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.BenutzerLookUp)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(398, 237)
        Me.PanelControl1.TabIndex = 145
        '
        'PWD
        '
        Me.PWD.Location = New System.Drawing.Point(136, 94)
        Me.PWD.Name = "PWD"
        Me.PWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PWD.Size = New System.Drawing.Size(165, 21)
        Me.PWD.TabIndex = 1
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.Resources.rights48
        Me.PictureEdit1.Location = New System.Drawing.Point(17, 13)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Size = New System.Drawing.Size(44, 40)
        Me.PictureEdit1.TabIndex = 140
        '
        'LoginApp
        '
        Me.ClientSize = New System.Drawing.Size(398, 237)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anmeldung"
        CType(Me.BenutzerLookUp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgrammCombo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Log_In As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BenutzerLookUp As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents btn_passwort As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Lab_Pfad As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ProgrammCombo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PWD As System.Windows.Forms.TextBox


End Class
