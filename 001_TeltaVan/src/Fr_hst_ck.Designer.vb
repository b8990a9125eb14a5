<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frühstück
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AbzugJaNein As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OKButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Anreise As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Abreise As DevExpress.XtraEditors.DateEdit
    Friend WithEvents AbzugFrühstück As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AuswahlLand As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CancelButton_Renamed As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frühstück))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.AuswahlLand = New DevExpress.XtraEditors.LookUpEdit
        Me.AbzugFrühstück = New DevExpress.XtraEditors.TextEdit
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.AbzugJaNein = New DevExpress.XtraEditors.CheckEdit
        Me.CancelButton_Renamed = New DevExpress.XtraEditors.SimpleButton
        Me.OKButton = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Abreise = New DevExpress.XtraEditors.DateEdit
        Me.Anreise = New DevExpress.XtraEditors.DateEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugFrühstück.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugJaNein.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.Abreise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anreise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.CancelButton_Renamed)
        Me.PanelControl1.Controls.Add(Me.OKButton)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(330, 294)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.AuswahlLand)
        Me.GroupControl2.Controls.Add(Me.AbzugFrühstück)
        Me.GroupControl2.Controls.Add(Me.Label28)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.AbzugJaNein)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 112)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(232, 172)
        Me.GroupControl2.TabIndex = 3
        Me.GroupControl2.Text = "Pauschale Frühstückskosten"
        '
        'AuswahlLand
        '
        Me.AuswahlLand.Location = New System.Drawing.Point(80, 86)
        Me.AuswahlLand.Name = "AuswahlLand"
        Me.AuswahlLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AuswahlLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name", 192), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.AuswahlLand.Properties.DisplayMember = "Name"
        Me.AuswahlLand.Properties.NullText = "Land auswählen"
        Me.AuswahlLand.Properties.PopupWidth = 192
        Me.AuswahlLand.Properties.ValueMember = "LandID"
        Me.AuswahlLand.Size = New System.Drawing.Size(132, 20)
        Me.AuswahlLand.TabIndex = 122
        '
        'AbzugFrühstück
        '
        Me.AbzugFrühstück.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AbzugFrühstück.Location = New System.Drawing.Point(80, 112)
        Me.AbzugFrühstück.Name = "AbzugFrühstück"
        Me.AbzugFrühstück.Properties.DisplayFormat.FormatString = "c2"
        Me.AbzugFrühstück.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstück.Properties.EditFormat.FormatString = "n2"
        Me.AbzugFrühstück.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstück.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugFrühstück.Size = New System.Drawing.Size(72, 20)
        Me.AbzugFrühstück.TabIndex = 23
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(40, 89)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(33, 18)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Land"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Abzug"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(96, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 34)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "des Anteils der Frühstückskosten"
        '
        'AbzugJaNein
        '
        Me.AbzugJaNein.Location = New System.Drawing.Point(80, 34)
        Me.AbzugJaNein.Name = "AbzugJaNein"
        Me.AbzugJaNein.Properties.Caption = "Pauschalierte Ermittlung"
        Me.AbzugJaNein.Size = New System.Drawing.Size(144, 19)
        Me.AbzugJaNein.TabIndex = 18
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(248, 34)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton_Renamed.TabIndex = 2
        Me.CancelButton_Renamed.Text = "Abbrechen"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(248, 9)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 24)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Abreise)
        Me.GroupControl1.Controls.Add(Me.Anreise)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(232, 94)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Anreise/Abreise"
        '
        'Abreise
        '
        Me.Abreise.EditValue = Nothing
        Me.Abreise.Location = New System.Drawing.Point(80, 60)
        Me.Abreise.Name = "Abreise"
        Me.Abreise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Abreise.Size = New System.Drawing.Size(128, 20)
        Me.Abreise.TabIndex = 21
        '
        'Anreise
        '
        Me.Anreise.EditValue = Nothing
        Me.Anreise.Location = New System.Drawing.Point(80, 34)
        Me.Anreise.Name = "Anreise"
        Me.Anreise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Anreise.Size = New System.Drawing.Size(128, 20)
        Me.Anreise.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Anreise"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 18)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Abreise"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frühstück
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(330, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frühstück"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Angaben zur Übernachtung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugFrühstück.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugJaNein.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.Abreise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anreise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
