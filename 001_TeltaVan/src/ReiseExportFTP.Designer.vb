Partial Class ReiseExportFTP
    Inherits DevExpress.XtraEditors.XtraForm

    'Die Form überschreibt den Löschvorgang der Basisklasse.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabWait As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_mandant As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CheckEinstellungen As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Monat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Mitarbeiter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Reise As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents exportierteMarkieren As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents exportierteSperren As DevExpress.XtraEditors.CheckEdit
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
    Friend WithEvents RG1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents PG1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepPG1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents btn_ftptest As DevExpress.XtraEditors.SimpleButton
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReiseExportFTP))
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl
        Me.LabWait = New System.Windows.Forms.Label
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.exportierteSperren = New DevExpress.XtraEditors.CheckEdit
        Me.exportierteMarkieren = New DevExpress.XtraEditors.CheckEdit
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.CheckEinstellungen = New DevExpress.XtraEditors.CheckEdit
        Me.RG1 = New DevExpress.XtraEditors.RadioGroup
        Me.Reise = New DevExpress.XtraEditors.LookUpEdit
        Me.Mitarbeiter = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Monat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_mandant = New DevExpress.XtraEditors.TextEdit
        Me.btn_ftptest = New DevExpress.XtraEditors.SimpleButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_password = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_username = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_ftpNr = New DevExpress.XtraEditors.TextEdit
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.PG1 = New DevExpress.XtraBars.BarEditItem
        Me.RepPG1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.exportierteSperren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exportierteMarkieren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.CheckEinstellungen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txt_mandant.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_ftpNr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabWait)
        Me.Panel1.Controls.Add(Me.btn_cancel)
        Me.Panel1.Controls.Add(Me.btn_ok)
        Me.Panel1.Controls.Add(Me.GroupControl3)
        Me.Panel1.Controls.Add(Me.GroupControl2)
        Me.Panel1.Controls.Add(Me.GroupControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(630, 528)
        Me.Panel1.TabIndex = 0
        '
        'LabWait
        '
        Me.LabWait.AutoSize = True
        Me.LabWait.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWait.Location = New System.Drawing.Point(477, 498)
        Me.LabWait.Name = "LabWait"
        Me.LabWait.Size = New System.Drawing.Size(116, 18)
        Me.LabWait.TabIndex = 13
        Me.LabWait.Text = "Bitte warten..."
        Me.LabWait.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(480, 45)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(128, 25)
        Me.btn_cancel.TabIndex = 12
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(480, 15)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(128, 24)
        Me.btn_ok.TabIndex = 11
        Me.btn_ok.Text = "Übertragung starten"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.exportierteSperren)
        Me.GroupControl3.Controls.Add(Me.exportierteMarkieren)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 421)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(440, 95)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "nach Übertragung..."
        '
        'exportierteSperren
        '
        Me.exportierteSperren.Location = New System.Drawing.Point(166, 62)
        Me.exportierteSperren.Name = "exportierteSperren"
        Me.exportierteSperren.Properties.Caption = "Buchnungsmonat abschließen"
        Me.exportierteSperren.Size = New System.Drawing.Size(224, 19)
        Me.exportierteSperren.TabIndex = 10
        '
        'exportierteMarkieren
        '
        Me.exportierteMarkieren.Location = New System.Drawing.Point(166, 37)
        Me.exportierteMarkieren.Name = "exportierteMarkieren"
        Me.exportierteMarkieren.Properties.Caption = "übertragene Reisen als exportiert kennzeichnen"
        Me.exportierteMarkieren.Size = New System.Drawing.Size(254, 19)
        Me.exportierteMarkieren.TabIndex = 9
        Me.exportierteMarkieren.Visible = False
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.CheckEinstellungen)
        Me.GroupControl2.Controls.Add(Me.RG1)
        Me.GroupControl2.Controls.Add(Me.Reise)
        Me.GroupControl2.Controls.Add(Me.Mitarbeiter)
        Me.GroupControl2.Controls.Add(Me.Monat)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 202)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(440, 213)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Auswahl der Reisen"
        '
        'CheckEinstellungen
        '
        Me.CheckEinstellungen.Location = New System.Drawing.Point(166, 175)
        Me.CheckEinstellungen.Name = "CheckEinstellungen"
        Me.CheckEinstellungen.Properties.Caption = "Einstellungsdaten mit exportieren"
        Me.CheckEinstellungen.Size = New System.Drawing.Size(224, 19)
        Me.CheckEinstellungen.TabIndex = 15
        '
        'RG1
        '
        Me.RG1.EditValue = 0
        Me.RG1.Location = New System.Drawing.Point(164, 37)
        Me.RG1.Name = "RG1"
        Me.RG1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RG1.Properties.Appearance.Options.UseBackColor = True
        Me.RG1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RG1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "noch nicht übetragene Daten übertragen"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "alle Daten übertragen")})
        Me.RG1.Size = New System.Drawing.Size(236, 44)
        Me.RG1.TabIndex = 5
        '
        'Reise
        '
        Me.Reise.Location = New System.Drawing.Point(168, 147)
        Me.Reise.Name = "Reise"
        Me.Reise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, My.Resources.undo_161)})
        Me.Reise.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Reisender", "Reisender", 200), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BeginnDatum", "Reisebeginn", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EndeDatum", "Reiseende", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReiseID", "RID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None)})
        Me.Reise.Properties.DisplayMember = "Reisender"
        Me.Reise.Properties.NullText = ""
        Me.Reise.Properties.PopupWidth = 300
        Me.Reise.Properties.ValueMember = "ReiseID"
        Me.Reise.Size = New System.Drawing.Size(174, 22)
        Me.Reise.TabIndex = 8
        '
        'Mitarbeiter
        '
        Me.Mitarbeiter.Location = New System.Drawing.Point(168, 121)
        Me.Mitarbeiter.Name = "Mitarbeiter"
        Me.Mitarbeiter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, My.Resources.undo_161)})
        Me.Mitarbeiter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Mitarbeiter.Size = New System.Drawing.Size(174, 22)
        Me.Mitarbeiter.TabIndex = 7
        '
        'Monat
        '
        Me.Monat.Location = New System.Drawing.Point(168, 95)
        Me.Monat.Name = "Monat"
        Me.Monat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, My.Resources.undo_161)})
        Me.Monat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Monat.Size = New System.Drawing.Size(122, 22)
        Me.Monat.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(66, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(96, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "oder spez. Reise"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(69, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(93, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Buchungsmonat"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(82, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Reisender"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.txt_mandant)
        Me.GroupControl1.Controls.Add(Me.btn_ftptest)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.txt_password)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.txt_username)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.txt_ftpNr)
        Me.GroupControl1.Location = New System.Drawing.Point(14, 15)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(438, 181)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Verbindungsdaten"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(155, 17)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Mandant/Filiale (optional)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_mandant
        '
        Me.txt_mandant.Location = New System.Drawing.Point(166, 88)
        Me.txt_mandant.Name = "txt_mandant"
        Me.txt_mandant.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_mandant.Properties.Appearance.Options.UseBackColor = True
        Me.txt_mandant.Size = New System.Drawing.Size(90, 20)
        Me.txt_mandant.TabIndex = 2
        '
        'btn_ftptest
        '
        Me.btn_ftptest.Location = New System.Drawing.Point(166, 140)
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
        Me.Label6.Location = New System.Drawing.Point(32, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(128, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Passwort (optional)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(166, 114)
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
        Me.Label5.Location = New System.Drawing.Point(32, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(128, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Accountname"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_username
        '
        Me.txt_username.Location = New System.Drawing.Point(166, 62)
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
        Me.Label1.Location = New System.Drawing.Point(32, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(128, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Firmen-/Beraternummer"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ftpNr
        '
        Me.txt_ftpNr.Location = New System.Drawing.Point(166, 36)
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
        'ReiseExportFTP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(630, 550)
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
        Me.Name = "ReiseExportFTP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Daten zum Rechenzentrum übertragen (nur mit aktiver Internetverbindung)"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.exportierteSperren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exportierteMarkieren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.CheckEinstellungen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txt_mandant.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_username.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_ftpNr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
