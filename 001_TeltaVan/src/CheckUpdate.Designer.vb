<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckUpdate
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

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_check As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabUpgradekosten As System.Windows.Forms.Label
    Friend WithEvents btn_downloadinstall As DevExpress.XtraEditors.SimpleButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckUpdate))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_downloadinstall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LabUpgradekosten = New System.Windows.Forms.Label
        Me.btn_check = New DevExpress.XtraEditors.SimpleButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_downloadinstall)
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(494, 299)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_downloadinstall
        '
        Me.btn_downloadinstall.Location = New System.Drawing.Point(12, 262)
        Me.btn_downloadinstall.Name = "btn_downloadinstall"
        Me.btn_downloadinstall.Size = New System.Drawing.Size(152, 25)
        Me.btn_downloadinstall.TabIndex = 8
        Me.btn_downloadinstall.Text = "Download und Installation"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(346, 262)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(136, 25)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Schließen"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabUpgradekosten)
        Me.GroupControl1.Controls.Add(Me.btn_check)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 13)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(470, 243)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Bitte stellen Sie sicher, dass eine aktive Internetverbindung besteht!"
        '
        'LabUpgradekosten
        '
        Me.LabUpgradekosten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabUpgradekosten.ForeColor = System.Drawing.Color.Red
        Me.LabUpgradekosten.Location = New System.Drawing.Point(40, 194)
        Me.LabUpgradekosten.Name = "LabUpgradekosten"
        Me.LabUpgradekosten.Size = New System.Drawing.Size(416, 47)
        Me.LabUpgradekosten.TabIndex = 7
        Me.LabUpgradekosten.Text = "Wichtiger Hinweis: Auf dem Server steht ein (kostenpflichtiges) Upgrade auf eine n" & _
            "eue Programmversion zur Verfügung. Die Upgradepreise entnehmen Sie bitte der Hom" & _
            "epage."
        Me.LabUpgradekosten.Visible = False
        '
        'btn_check
        '
        Me.btn_check.Location = New System.Drawing.Point(43, 77)
        Me.btn_check.Name = "btn_check"
        Me.btn_check.Size = New System.Drawing.Size(144, 25)
        Me.btn_check.TabIndex = 6
        Me.btn_check.Text = "Überprüfung starten"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(40, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(416, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Sie haben die aktuellste Version. Ein erneuter Download ist nicht nötig."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(40, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 25)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Aktuelle Programmversion: "
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(200, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 25)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Label4"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(200, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Ihre Programmversion:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 52)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sie können jetzt überprüfen, ob eine neue Programmversion zum Download bereit lie" & _
            "gt. Klicken Sie hierzu den Button 'Überprüfung starten'"
        '
        'CheckUpdate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(494, 299)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auf neue Programmversionen überprüfen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
