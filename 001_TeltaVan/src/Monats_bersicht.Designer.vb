<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Monatsübersicht
#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Monatsübersicht))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_preview = New DevExpress.XtraEditors.SimpleButton
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_print = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.rgMA1 = New DevExpress.XtraEditors.RadioGroup
        Me.rgMA2 = New DevExpress.XtraEditors.RadioGroup
        Me.rgZeit2 = New DevExpress.XtraEditors.RadioGroup
        Me.rgZeit1 = New DevExpress.XtraEditors.RadioGroup
        Me.CheckDetails = New DevExpress.XtraEditors.CheckEdit
        Me.EndeDatum = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.BeginnDatum = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.Mitarbeiter = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Monat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkStatus = New DevExpress.XtraEditors.CheckEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.rgMA1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgMA2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgZeit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgZeit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_preview)
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.btn_print)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(402, 287)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_preview
        '
        Me.btn_preview.Location = New System.Drawing.Point(280, 34)
        Me.btn_preview.Name = "btn_preview"
        Me.btn_preview.Size = New System.Drawing.Size(104, 25)
        Me.btn_preview.TabIndex = 8
        Me.btn_preview.Text = "Vorschau"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(280, 250)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_print
        '
        Me.btn_print.Location = New System.Drawing.Point(280, 9)
        Me.btn_print.Name = "btn_print"
        Me.btn_print.Size = New System.Drawing.Size(104, 24)
        Me.btn_print.TabIndex = 6
        Me.btn_print.Text = "Drucken"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkStatus)
        Me.GroupControl2.Controls.Add(Me.rgMA1)
        Me.GroupControl2.Controls.Add(Me.rgMA2)
        Me.GroupControl2.Controls.Add(Me.rgZeit2)
        Me.GroupControl2.Controls.Add(Me.rgZeit1)
        Me.GroupControl2.Controls.Add(Me.CheckDetails)
        Me.GroupControl2.Controls.Add(Me.EndeDatum)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.BeginnDatum)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.Mitarbeiter)
        Me.GroupControl2.Controls.Add(Me.Monat)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(256, 266)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Auswahl der Daten"
        '
        'rgMA1
        '
        Me.rgMA1.Location = New System.Drawing.Point(94, 144)
        Me.rgMA1.Name = "rgMA1"
        Me.rgMA1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgMA1.Properties.Appearance.Options.UseBackColor = True
        Me.rgMA1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgMA1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "")})
        Me.rgMA1.Size = New System.Drawing.Size(26, 21)
        Me.rgMA1.TabIndex = 514
        '
        'rgMA2
        '
        Me.rgMA2.Location = New System.Drawing.Point(94, 173)
        Me.rgMA2.Name = "rgMA2"
        Me.rgMA2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgMA2.Properties.Appearance.Options.UseBackColor = True
        Me.rgMA2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgMA2.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "   Alle")})
        Me.rgMA2.Size = New System.Drawing.Size(119, 21)
        Me.rgMA2.TabIndex = 513
        '
        'rgZeit2
        '
        Me.rgZeit2.Location = New System.Drawing.Point(94, 70)
        Me.rgZeit2.Name = "rgZeit2"
        Me.rgZeit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgZeit2.Properties.Appearance.Options.UseBackColor = True
        Me.rgZeit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgZeit2.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(False, "")})
        Me.rgZeit2.Size = New System.Drawing.Size(26, 21)
        Me.rgZeit2.TabIndex = 512
        '
        'rgZeit1
        '
        Me.rgZeit1.Location = New System.Drawing.Point(94, 41)
        Me.rgZeit1.Name = "rgZeit1"
        Me.rgZeit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgZeit1.Properties.Appearance.Options.UseBackColor = True
        Me.rgZeit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgZeit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(True, "")})
        Me.rgZeit1.Size = New System.Drawing.Size(26, 21)
        Me.rgZeit1.TabIndex = 511
        '
        'CheckDetails
        '
        Me.CheckDetails.Location = New System.Drawing.Point(96, 239)
        Me.CheckDetails.Name = "CheckDetails"
        Me.CheckDetails.Properties.Caption = "   Reisedetails mit drucken"
        Me.CheckDetails.Size = New System.Drawing.Size(156, 18)
        Me.CheckDetails.TabIndex = 515
        '
        'EndeDatum
        '
        Me.EndeDatum.EditValue = Nothing
        Me.EndeDatum.Location = New System.Drawing.Point(154, 96)
        Me.EndeDatum.Name = "EndeDatum"
        Me.EndeDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EndeDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.EndeDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.EndeDatum.Size = New System.Drawing.Size(86, 20)
        Me.EndeDatum.TabIndex = 509
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(131, 99)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl3.TabIndex = 508
        Me.LabelControl3.Text = "bis:"
        '
        'BeginnDatum
        '
        Me.BeginnDatum.EditValue = Nothing
        Me.BeginnDatum.Location = New System.Drawing.Point(154, 71)
        Me.BeginnDatum.Name = "BeginnDatum"
        Me.BeginnDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BeginnDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BeginnDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BeginnDatum.Size = New System.Drawing.Size(86, 20)
        Me.BeginnDatum.TabIndex = 507
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(126, 74)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "von:"
        '
        'Mitarbeiter
        '
        Me.Mitarbeiter.Location = New System.Drawing.Point(126, 145)
        Me.Mitarbeiter.Name = "Mitarbeiter"
        Me.Mitarbeiter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Mitarbeiter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Mitarbeiter.Size = New System.Drawing.Size(114, 20)
        Me.Mitarbeiter.TabIndex = 17
        '
        'Monat
        '
        Me.Monat.Location = New System.Drawing.Point(126, 42)
        Me.Monat.Name = "Monat"
        Me.Monat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Monat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Monat.Size = New System.Drawing.Size(114, 20)
        Me.Monat.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Reisezeitraum"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Mitarbeiter"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkStatus
        '
        Me.chkStatus.EditValue = True
        Me.chkStatus.Location = New System.Drawing.Point(96, 215)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Properties.Caption = "   Status drucken"
        Me.chkStatus.Size = New System.Drawing.Size(156, 18)
        Me.chkStatus.TabIndex = 514
        '
        'Monatsübersicht
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(402, 287)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Monatsübersicht"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reisekostenübersicht drucken"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.rgMA1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgMA2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgZeit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgZeit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Monat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Mitarbeiter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btn_print As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BeginnDatum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EndeDatum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents CheckDetails As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents rgZeit1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rgZeit2 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rgMA1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rgMA2 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents chkStatus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btn_preview As DevExpress.XtraEditors.SimpleButton

End Class
