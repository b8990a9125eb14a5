<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupMsg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupMsg))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.pic = New DevExpress.XtraEditors.PictureEdit()
        Me.btnNein = New DevExpress.XtraEditors.SimpleButton()
        Me.lbHinw = New DevExpress.XtraEditors.LabelControl()
        Me.btnJa = New DevExpress.XtraEditors.SimpleButton()
        Me.chkNicht = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pic.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNicht.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Controls.Add(Me.chkNicht)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(471, 227)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "Datensicherung"
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.pic)
        Me.PanelControl1.Controls.Add(Me.btnNein)
        Me.PanelControl1.Controls.Add(Me.lbHinw)
        Me.PanelControl1.Controls.Add(Me.btnJa)
        Me.PanelControl1.Location = New System.Drawing.Point(5, 23)
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(454, 168)
        Me.PanelControl1.TabIndex = 0
        '
        'pic
        '
        Me.pic.EditValue = My.Resources.Resources.Database_Save32
        Me.pic.Location = New System.Drawing.Point(16, 16)
        Me.pic.Name = "pic"
        Me.pic.Properties.AllowFocused = False
        Me.pic.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pic.Size = New System.Drawing.Size(39, 35)
        Me.pic.TabIndex = 4
        '
        'btnNein
        '
        Me.btnNein.Location = New System.Drawing.Point(360, 131)
        Me.btnNein.Name = "btnNein"
        Me.btnNein.Size = New System.Drawing.Size(82, 22)
        Me.btnNein.TabIndex = 0
        Me.btnNein.Text = "Nein"
        '
        'lbHinw
        '
        Me.lbHinw.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbHinw.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbHinw.Location = New System.Drawing.Point(61, 7)
        Me.lbHinw.Name = "lbHinw"
        Me.lbHinw.Size = New System.Drawing.Size(390, 118)
        Me.lbHinw.TabIndex = 2
        Me.lbHinw.Text = "Backup-hinw"
        '
        'btnJa
        '
        Me.btnJa.Location = New System.Drawing.Point(272, 131)
        Me.btnJa.Name = "btnJa"
        Me.btnJa.Size = New System.Drawing.Size(82, 22)
        Me.btnJa.TabIndex = 1
        Me.btnJa.Text = "Ja"
        '
        'chkNicht
        '
        Me.chkNicht.Location = New System.Drawing.Point(5, 197)
        Me.chkNicht.Name = "chkNicht"
        Me.chkNicht.Properties.Caption = "Hinweis nicht mehr anzeigen"
        Me.chkNicht.Size = New System.Drawing.Size(226, 18)
        Me.chkNicht.TabIndex = 3
        '
        'BackupMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 227)
        Me.Controls.Add(Me.GroupControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BackupMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datensicherung"
        Me.TopMost = True
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.pic.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNicht.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pic As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents btnNein As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbHinw As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnJa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkNicht As DevExpress.XtraEditors.CheckEdit
End Class
