<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlterDB
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PB1 As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Labtext As System.Windows.Forms.Label
    Friend WithEvents btn_kill As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlterDB))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_kill = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.PB1 = New DevExpress.XtraEditors.ProgressBarControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.Labtext = New System.Windows.Forms.Label
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_kill)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(441, 337)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_kill
        '
        Me.btn_kill.Location = New System.Drawing.Point(325, 301)
        Me.btn_kill.Name = "btn_kill"
        Me.btn_kill.Size = New System.Drawing.Size(104, 24)
        Me.btn_kill.TabIndex = 9
        Me.btn_kill.Text = "Abbrechen"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.PictureEdit1)
        Me.GroupControl1.Controls.Add(Me.PB1)
        Me.GroupControl1.Controls.Add(Me.Labtext)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(421, 286)
        Me.GroupControl1.TabIndex = 8
        Me.GroupControl1.Text = "Wichtiger Hinweis!"
        '
        'PB1
        '
        Me.PB1.Location = New System.Drawing.Point(41, 255)
        Me.PB1.Name = "PB1"
        Me.PB1.Properties.EndColor = System.Drawing.Color.Brown
        Me.PB1.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.PB1.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PB1.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.PB1.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.PB1.Properties.StartColor = System.Drawing.Color.IndianRed
        Me.PB1.Properties.Step = 1
        Me.PB1.Size = New System.Drawing.Size(328, 15)
        Me.PB1.TabIndex = 27
        Me.PB1.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(38, 237)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 15)
        Me.Label1.TabIndex = 26
        Me.Label1.Visible = False
        '
        'Labtext
        '
        Me.Labtext.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labtext.Location = New System.Drawing.Point(72, 35)
        Me.Labtext.Name = "Labtext"
        Me.Labtext.Size = New System.Drawing.Size(297, 54)
        Me.Labtext.TabIndex = 25
        Me.Labtext.Text = "Die Datenbank muss aktualisiert werden. Hierfür müssen alle Anwender den Zugriff auf die Datenbank beenden."
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(215, 301)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.Text = "OK"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(72, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 73)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Bitte beachten Sie, dass die Datenbank zerstört werden kann, wenn andere Anwender während der Aktualisierung auf die Datenbank zugreifen!"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(72, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(297, 39)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Wir empfehlen Ihnen außerdem, vorher eine Sicherung der Datenbank durchzuführen."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(72, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 25)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Wollen Sie mit der Aktualisierung fortfahren?"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = My.Resources.ErrExcl32
        Me.PictureEdit1.Location = New System.Drawing.Point(14, 35)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Size = New System.Drawing.Size(52, 46)
        Me.PictureEdit1.TabIndex = 28
        '
        'AlterDB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(441, 337)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AlterDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Achtung Datenbankaktualisierung!"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
