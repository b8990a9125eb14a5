<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup
    Inherits DevExpress.XtraEditors.XtraForm

    'XtraForm überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LastUpdate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents SearchFolder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Folder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkZippen As DevExpress.XtraEditors.CheckEdit
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
     Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Backup))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.LastUpdate = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup
        Me.SearchFolder = New DevExpress.XtraEditors.SimpleButton
        Me.Folder = New DevExpress.XtraEditors.TextEdit
        Me.chkZippen = New DevExpress.XtraEditors.CheckEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Folder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkZippen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(666, 355)
        Me.PanelControl1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageIndex = 0
        Me.SimpleButton1.Location = New System.Drawing.Point(362, 313)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(192, 25)
        Me.SimpleButton1.TabIndex = 5
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "Datensicherung jetzt durchführen"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(560, 313)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(96, 25)
        Me.btn_cancel.TabIndex = 127
        Me.btn_cancel.Text = "Schließen"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkZippen)
        Me.GroupControl2.Controls.Add(Me.LastUpdate)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.RadioGroup1)
        Me.GroupControl2.Controls.Add(Me.SearchFolder)
        Me.GroupControl2.Controls.Add(Me.Folder)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(648, 295)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Firma sichern"
        '
        'LastUpdate
        '
        Me.LastUpdate.Location = New System.Drawing.Point(8, 86)
        Me.LastUpdate.Name = "LastUpdate"
        Me.LastUpdate.Size = New System.Drawing.Size(464, 25)
        Me.LastUpdate.TabIndex = 122
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(624, 52)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'RadioGroup1
        '
        Me.RadioGroup1.EditValue = 3
        Me.RadioGroup1.Location = New System.Drawing.Point(8, 155)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Sicherung bei jedem Programmende (erzeugt Backups jeder Sitzung)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Wöchentliche Sicherung (alle 7 Tage ab Aktivierung)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Monatliche Sicherung (alle 30 Tage ab Aktivierung) "), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Tägliche Sicherung mit Stand des jeweils letzten Programmendes (empfohlen)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(4, "keine automatische Sicherung")})
        Me.RadioGroup1.Size = New System.Drawing.Size(432, 101)
        Me.RadioGroup1.TabIndex = 119
        '
        'SearchFolder
        '
        Me.SearchFolder.ImageIndex = 2
        Me.SearchFolder.Location = New System.Drawing.Point(448, 121)
        Me.SearchFolder.Name = "SearchFolder"
        Me.SearchFolder.Size = New System.Drawing.Size(24, 21)
        Me.SearchFolder.TabIndex = 118
        Me.SearchFolder.TabStop = False
        Me.SearchFolder.Text = "..."
        '
        'Folder
        '
        Me.Folder.EditValue = ""
        Me.Folder.Location = New System.Drawing.Point(8, 121)
        Me.Folder.Name = "Folder"
        Me.Folder.Properties.ReadOnly = True
        Me.Folder.Size = New System.Drawing.Size(432, 20)
        Me.Folder.TabIndex = 117
        '
        'chkZippen
        '
        Me.chkZippen.Location = New System.Drawing.Point(6, 262)
        Me.chkZippen.Name = "chkZippen"
        Me.chkZippen.Properties.Caption = "Backup zippen"
        Me.chkZippen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkZippen.Size = New System.Drawing.Size(434, 19)
        Me.chkZippen.TabIndex = 120
        '
        'Backup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(666, 355)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Backup"
        Me.Text = "Datensicherung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Folder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkZippen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
