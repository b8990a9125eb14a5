Partial Class Freischaltung
    Inherits DevExpress.XtraEditors.XtraForm

    'Dispose wird vom Komponenten-Designer überschrieben. Verwenden Sie den Code-Editor, 
    'um Änderungen vorzunehmen.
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

    'Kann mit dem Windows Form-Designer modifiziert werden.  
    'Verwenden Sie nicht den Code-Editor zur Bearbeitung. 
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem3 = New DevExpress.Utils.ToolTipItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Freischaltung))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.Label8 = New System.Windows.Forms.Label
        Me.dcAwareBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.btnNeu2 = New DevExpress.XtraEditors.SimpleButton
        Me.txRegName = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnNeu = New DevExpress.XtraEditors.SimpleButton
        Me.LabNetzwerk = New DevExpress.XtraEditors.LabelControl
        Me.LabFrei = New DevExpress.XtraEditors.LabelControl
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_upgrade = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_netzwerk = New DevExpress.XtraEditors.TextEdit
        Me.txt_licpath = New DevExpress.XtraEditors.ButtonEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Freischaltcode = New DevExpress.XtraEditors.TextEdit
        Me._Line1_1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.dcAwareBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txRegName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_upgrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_netzwerk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_licpath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Freischaltcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label8)
        Me.PanelControl1.Controls.Add(Me.dcAwareBy)
        Me.PanelControl1.Controls.Add(Me.Label7)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdOK)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(435, 302)
        Me.PanelControl1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(248, 23)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Wie sind Sie auf uns aufmerksam geworden?"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dcAwareBy
        '
        Me.dcAwareBy.Location = New System.Drawing.Point(262, 211)
        Me.dcAwareBy.Name = "dcAwareBy"
        Me.dcAwareBy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dcAwareBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.dcAwareBy.Size = New System.Drawing.Size(162, 20)
        Me.dcAwareBy.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(416, 46)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Ihre Registrierungsdaten werden in regelmäßigen Abständen online mit unserem Regi" & _
            "strierungs-System abgeglichen, um die Echtheit Ihrer Lizenz zu verifizieren."
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btnNeu2)
        Me.GroupControl1.Controls.Add(Me.txRegName)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.btnNeu)
        Me.GroupControl1.Controls.Add(Me.LabNetzwerk)
        Me.GroupControl1.Controls.Add(Me.LabFrei)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.txt_upgrade)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.txt_netzwerk)
        Me.GroupControl1.Controls.Add(Me.txt_licpath)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.Freischaltcode)
        Me.GroupControl1.Controls.Add(Me._Line1_1)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(416, 146)
        Me.GroupControl1.TabIndex = 32
        Me.GroupControl1.Text = "Das Programm freischalten"
        '
        'btnNeu2
        '
        Me.btnNeu2.Image = My.Resources.Resources.new1
        Me.btnNeu2.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnNeu2.Location = New System.Drawing.Point(363, 101)
        Me.btnNeu2.Name = "btnNeu2"
        Me.btnNeu2.Size = New System.Drawing.Size(34, 22)
        ToolTipTitleItem1.Text = "Freischaltung"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Neuen Benutzernamen und Aktivierungscode eingeben."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem3)
        Me.btnNeu2.SuperTip = SuperToolTip1
        Me.btnNeu2.TabIndex = 45
        '
        'txRegName
        '
        Me.txRegName.Location = New System.Drawing.Point(16, 52)
        Me.txRegName.Name = "txRegName"
        Me.txRegName.Size = New System.Drawing.Size(341, 20)
        Me.txRegName.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(13, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(344, 17)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Bitte geben Sie Ihren Registrierungsnamen hier ein"
        '
        'btnNeu
        '
        Me.btnNeu.Image = My.Resources.Resources.new1
        Me.btnNeu.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnNeu.Location = New System.Drawing.Point(363, 50)
        Me.btnNeu.Name = "btnNeu"
        Me.btnNeu.Size = New System.Drawing.Size(34, 22)
        ToolTipTitleItem3.Text = "Freischaltung"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Neuen Benutzernamen und Aktivierungscode eingeben."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem4)
        Me.btnNeu.SuperTip = SuperToolTip3
        Me.btnNeu.TabIndex = 0
        '
        'LabNetzwerk
        '
        Me.LabNetzwerk.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabNetzwerk.Location = New System.Drawing.Point(254, 248)
        Me.LabNetzwerk.Name = "LabNetzwerk"
        Me.LabNetzwerk.Size = New System.Drawing.Size(50, 15)
        Me.LabNetzwerk.TabIndex = 42
        Me.LabNetzwerk.Text = "********"
        Me.LabNetzwerk.ToolTip = "Der Netzwerkzugriff ist erfolgreich freigeschaltet"
        Me.LabNetzwerk.Visible = False
        '
        'LabFrei
        '
        Me.LabFrei.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabFrei.Location = New System.Drawing.Point(347, 208)
        Me.LabFrei.Name = "LabFrei"
        Me.LabFrei.Size = New System.Drawing.Size(50, 15)
        Me.LabFrei.TabIndex = 41
        Me.LabFrei.Text = "********"
        Me.LabFrei.ToolTip = "Das Programm ist erfolgreich freigeschaltet"
        Me.LabFrei.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(414, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Freischaltung einer Upgradeversion"
        Me.Label4.Visible = False
        '
        'txt_upgrade
        '
        Me.txt_upgrade.Location = New System.Drawing.Point(16, 300)
        Me.txt_upgrade.Name = "txt_upgrade"
        Me.txt_upgrade.Size = New System.Drawing.Size(232, 20)
        Me.txt_upgrade.TabIndex = 2
        Me.txt_upgrade.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 226)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(398, 17)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Bitte geben Sie Ihren Aktivierungscode für den Netzwerkzugriff hier ein"
        Me.Label3.Visible = False
        '
        'txt_netzwerk
        '
        Me.txt_netzwerk.Location = New System.Drawing.Point(16, 246)
        Me.txt_netzwerk.Name = "txt_netzwerk"
        Me.txt_netzwerk.Size = New System.Drawing.Size(232, 20)
        Me.txt_netzwerk.TabIndex = 1
        Me.txt_netzwerk.Visible = False
        '
        'txt_licpath
        '
        Me.txt_licpath.Location = New System.Drawing.Point(16, 376)
        Me.txt_licpath.Name = "txt_licpath"
        Me.txt_licpath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txt_licpath.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("txt_licpath.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.txt_licpath.Properties.ReadOnly = True
        Me.txt_licpath.Size = New System.Drawing.Size(349, 22)
        Me.txt_licpath.TabIndex = 3
        Me.txt_licpath.TabStop = False
        Me.txt_licpath.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(13, 356)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(264, 17)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Lizenzdatei auswählen"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(13, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(264, 17)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Bitte geben Sie Ihren Aktivierungscode hier ein"
        '
        'Freischaltcode
        '
        Me.Freischaltcode.Location = New System.Drawing.Point(16, 103)
        Me.Freischaltcode.Name = "Freischaltcode"
        Me.Freischaltcode.Size = New System.Drawing.Size(341, 20)
        Me.Freischaltcode.TabIndex = 1
        '
        '_Line1_1
        '
        Me._Line1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._Line1_1.Location = New System.Drawing.Point(0, 388)
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.Size = New System.Drawing.Size(284, 0)
        Me._Line1_1.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 421)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(240, 12)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Zum Freischalten benötigen Sie Administrator-Rechte!"
        Me.Label5.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(8, 267)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Abbrechen"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(344, 267)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'Freischaltung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(435, 302)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Freischaltung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Freischaltung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.dcAwareBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txRegName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_upgrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_netzwerk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_licpath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Freischaltcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNeu As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txRegName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnNeu2 As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dcAwareBy As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _Line1_1 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_licpath As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_upgrade As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_netzwerk As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabNetzwerk As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabFrei As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Freischaltcode As DevExpress.XtraEditors.TextEdit
End Class
