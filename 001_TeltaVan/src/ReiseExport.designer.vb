<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ReiseExport
#Region "Vom Windows Form-Designer generierter Code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReiseExport))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.exportierteSperren = New DevExpress.XtraEditors.CheckEdit
        Me.exportierteMarkieren = New DevExpress.XtraEditors.CheckEdit
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.btn_zuruck = New DevExpress.XtraEditors.SimpleButton
        Me.AlleExportieren = New DevExpress.XtraEditors.CheckEdit
        Me.Reise = New DevExpress.XtraEditors.LookUpEdit
        Me.Mitarbeiter = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Monat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.RG1 = New DevExpress.XtraEditors.RadioGroup
        Me.txt_path = New DevExpress.XtraEditors.TextEdit
        Me.btn_path = New DevExpress.XtraEditors.SimpleButton
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.exportierteSperren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.exportierteMarkieren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.AlleExportieren.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_path.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Controls.Add(Me.GroupControl3)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(490, 398)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(368, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(368, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.Text = "Export starten"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.exportierteSperren)
        Me.GroupControl3.Controls.Add(Me.exportierteMarkieren)
        Me.GroupControl3.Location = New System.Drawing.Point(8, 293)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(344, 95)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "nach Export"
        '
        'exportierteSperren
        '
        Me.exportierteSperren.Location = New System.Drawing.Point(102, 60)
        Me.exportierteSperren.Name = "exportierteSperren"
        Me.exportierteSperren.Properties.Caption = "Buchungsmonat abschließen"
        Me.exportierteSperren.Size = New System.Drawing.Size(224, 19)
        Me.exportierteSperren.TabIndex = 1
        '
        'exportierteMarkieren
        '
        Me.exportierteMarkieren.Location = New System.Drawing.Point(102, 34)
        Me.exportierteMarkieren.Name = "exportierteMarkieren"
        Me.exportierteMarkieren.Properties.Caption = "exportierte Reisen kennzeichnen"
        Me.exportierteMarkieren.Size = New System.Drawing.Size(224, 19)
        Me.exportierteMarkieren.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.btn_zuruck)
        Me.GroupControl2.Controls.Add(Me.AlleExportieren)
        Me.GroupControl2.Controls.Add(Me.Reise)
        Me.GroupControl2.Controls.Add(Me.Mitarbeiter)
        Me.GroupControl2.Controls.Add(Me.Monat)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 121)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(344, 163)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Auswahl der Reisen"
        '
        'btn_zuruck
        '
        Me.btn_zuruck.Location = New System.Drawing.Point(264, 43)
        Me.btn_zuruck.Name = "btn_zuruck"
        Me.btn_zuruck.Size = New System.Drawing.Size(72, 22)
        Me.btn_zuruck.TabIndex = 20
        Me.btn_zuruck.Text = "Alle Reisen"
        '
        'AlleExportieren
        '
        Me.AlleExportieren.Location = New System.Drawing.Point(102, 129)
        Me.AlleExportieren.Name = "AlleExportieren"
        Me.AlleExportieren.Properties.Caption = "Bereits exportierte Reise erneut exportieren"
        Me.AlleExportieren.Size = New System.Drawing.Size(242, 19)
        Me.AlleExportieren.TabIndex = 19
        '
        'Reise
        '
        Me.Reise.Location = New System.Drawing.Point(104, 103)
        Me.Reise.Name = "Reise"
        Me.Reise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reise.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Reisender", "Reisender", 200), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BeginnDatum", "Reisebeginn", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EndeDatum", "Reiseende", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReiseID", "RID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.Reise.Properties.DisplayMember = "Reisender"
        Me.Reise.Properties.NullText = ""
        Me.Reise.Properties.PopupWidth = 300
        Me.Reise.Properties.ValueMember = "ReiseID"
        Me.Reise.Size = New System.Drawing.Size(136, 20)
        Me.Reise.TabIndex = 18
        '
        'Mitarbeiter
        '
        Me.Mitarbeiter.Location = New System.Drawing.Point(104, 69)
        Me.Mitarbeiter.Name = "Mitarbeiter"
        Me.Mitarbeiter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Mitarbeiter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Mitarbeiter.Size = New System.Drawing.Size(136, 20)
        Me.Mitarbeiter.TabIndex = 17
        '
        'Monat
        '
        Me.Monat.Location = New System.Drawing.Point(104, 43)
        Me.Monat.Name = "Monat"
        Me.Monat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Monat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Monat.Size = New System.Drawing.Size(88, 20)
        Me.Monat.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 103)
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
        Me.Label3.Location = New System.Drawing.Point(3, 43)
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
        Me.Label2.Location = New System.Drawing.Point(16, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Reisender"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.RG1)
        Me.GroupControl1.Controls.Add(Me.txt_path)
        Me.GroupControl1.Controls.Add(Me.btn_path)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(344, 103)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Ziel für Datenexport"
        '
        'RG1
        '
        Me.RG1.Location = New System.Drawing.Point(8, 26)
        Me.RG1.Name = "RG1"
        Me.RG1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RG1.Properties.Appearance.Options.UseBackColor = True
        Me.RG1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RG1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Datei"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Diskette (A:)"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Mail")})
        Me.RG1.Size = New System.Drawing.Size(88, 60)
        Me.RG1.TabIndex = 10
        '
        'txt_path
        '
        Me.txt_path.Location = New System.Drawing.Point(104, 34)
        Me.txt_path.Name = "txt_path"
        Me.txt_path.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txt_path.Properties.Appearance.Options.UseBackColor = True
        Me.txt_path.Properties.ReadOnly = True
        Me.txt_path.Size = New System.Drawing.Size(192, 20)
        Me.txt_path.TabIndex = 0
        '
        'btn_path
        '
        Me.btn_path.Location = New System.Drawing.Point(304, 34)
        Me.btn_path.Name = "btn_path"
        Me.btn_path.Size = New System.Drawing.Size(32, 22)
        Me.btn_path.TabIndex = 8
        Me.btn_path.Text = "..."
        '
        'ReiseExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(490, 398)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReiseExport"
        Me.ShowInTaskbar = False
        Me.Text = "Reisen exportieren"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.exportierteSperren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.exportierteMarkieren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.AlleExportieren.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.RG1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_path.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_path As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btn_path As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Monat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Mitarbeiter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Reise As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents AlleExportieren As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents exportierteMarkieren As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents exportierteSperren As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btn_zuruck As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RG1 As DevExpress.XtraEditors.RadioGroup
#End Region
End Class
