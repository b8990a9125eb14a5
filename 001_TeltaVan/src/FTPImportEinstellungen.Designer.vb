<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTPImportEinstellungen
#Region "Vom Windows Form-Designer generierter Code"

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabWait As System.Windows.Forms.Label
    Friend WithEvents CheckUpdate As DevExpress.XtraEditors.CheckEdit

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_password As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_username As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_ftpNr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PG1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepPG1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents btn_ftptest As DevExpress.XtraEditors.SimpleButton
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTPImportEinstellungen))
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabWait = New System.Windows.Forms.Label()
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.btn_ftptest = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_password = New DevExpress.XtraEditors.TextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_username = New DevExpress.XtraEditors.TextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_ftpNr = New DevExpress.XtraEditors.TextEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.PG1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepPG1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckUpdate = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_ftpNr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckUpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabWait)
        Me.Panel1.Controls.Add(Me.btn_cancel)
        Me.Panel1.Controls.Add(Me.btn_ok)
        Me.Panel1.Controls.Add(Me.GroupControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(518, 220)
        Me.Panel1.TabIndex = 0
        '
        'LabWait
        '
        Me.LabWait.AutoSize = True
        Me.LabWait.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWait.Location = New System.Drawing.Point(371, 188)
        Me.LabWait.Name = "LabWait"
        Me.LabWait.Size = New System.Drawing.Size(116, 18)
        Me.LabWait.TabIndex = 13
        Me.LabWait.Text = "Bitte warten..."
        Me.LabWait.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(374, 46)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(128, 25)
        Me.btn_cancel.TabIndex = 12
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(374, 16)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(128, 24)
        Me.btn_ok.TabIndex = 11
        Me.btn_ok.Text = "Übertragung starten"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.CheckUpdate)
        Me.GroupControl1.Controls.Add(Me.btn_ftptest)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.txt_password)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.txt_username)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.txt_ftpNr)
        Me.GroupControl1.Location = New System.Drawing.Point(14, 15)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(340, 191)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Verbindungsdaten"
        '
        'btn_ftptest
        '
        Me.btn_ftptest.Location = New System.Drawing.Point(148, 118)
        Me.btn_ftptest.Name = "btn_ftptest"
        Me.btn_ftptest.Size = New System.Drawing.Size(134, 22)
        Me.btn_ftptest.TabIndex = 4
        Me.btn_ftptest.Text = "Verbindung testen"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(14, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(128, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Passwort (optional)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(148, 88)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_password.Properties.Appearance.Options.UseBackColor = True
        Me.txt_password.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(90, 20)
        Me.txt_password.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(128, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Accountname"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_username
        '
        Me.txt_username.Location = New System.Drawing.Point(148, 62)
        Me.txt_username.Name = "txt_username"
        Me.txt_username.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_username.Properties.Appearance.Options.UseBackColor = True
        Me.txt_username.Size = New System.Drawing.Size(174, 20)
        Me.txt_username.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Firmen-/Beraternummer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ftpNr
        '
        Me.txt_ftpNr.Location = New System.Drawing.Point(148, 36)
        Me.txt_ftpNr.Name = "txt_ftpNr"
        Me.txt_ftpNr.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_ftpNr.Properties.Appearance.Options.UseBackColor = True
        Me.txt_ftpNr.Size = New System.Drawing.Size(90, 20)
        Me.txt_ftpNr.TabIndex = 0
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PG1})
        Me.BarManager1.MaxItemId = 1
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepPG1})
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PG1)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'PG1
        '
        Me.PG1.AutoFillWidth = True
        Me.PG1.Caption = "Progress"
        Me.PG1.Edit = Me.RepPG1
        Me.PG1.Id = 0
        Me.PG1.Name = "PG1"
        Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RepPG1
        '
        Me.RepPG1.Name = "RepPG1"
        Me.RepPG1.Step = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'CheckUpdate
        '
        Me.CheckUpdate.Enabled = False
        Me.CheckUpdate.Location = New System.Drawing.Point(146, 156)
        Me.CheckUpdate.Name = "CheckUpdate"
        Me.CheckUpdate.Properties.Caption = "automatische Überprüfung"
        Me.CheckUpdate.Size = New System.Drawing.Size(164, 19)
        Me.CheckUpdate.TabIndex = 19
        '
        'FTPImportEinstellungen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(518, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FTPImportEinstellungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen vom Rechenzentrum importieren"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_ftpNr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckUpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
