Partial Class Frühstück2008
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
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
    Friend WithEvents AnzA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AnzM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AnzF As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WertA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents WertM As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents WertF As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents VorsteuerProzent As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frühstück2008))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.Label10 = New System.Windows.Forms.Label
        Me.VorsteuerProzent = New DevExpress.XtraEditors.ComboBoxEdit
        Me.WertA = New DevExpress.XtraEditors.TextEdit
        Me.WertM = New DevExpress.XtraEditors.TextEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.WertF = New DevExpress.XtraEditors.TextEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.AnzA = New DevExpress.XtraEditors.TextEdit
        Me.AnzM = New DevExpress.XtraEditors.TextEdit
        Me.AnzF = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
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
        CType(Me.VorsteuerProzent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WertF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugFrühstück.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugJaNein.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.Abreise.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Abreise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anreise.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelControl1.Size = New System.Drawing.Size(393, 421)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.Label10)
        Me.GroupControl2.Controls.Add(Me.VorsteuerProzent)
        Me.GroupControl2.Controls.Add(Me.WertA)
        Me.GroupControl2.Controls.Add(Me.WertM)
        Me.GroupControl2.Controls.Add(Me.Label9)
        Me.GroupControl2.Controls.Add(Me.WertF)
        Me.GroupControl2.Controls.Add(Me.Label7)
        Me.GroupControl2.Controls.Add(Me.AnzA)
        Me.GroupControl2.Controls.Add(Me.AnzM)
        Me.GroupControl2.Controls.Add(Me.AnzF)
        Me.GroupControl2.Controls.Add(Me.Label6)
        Me.GroupControl2.Controls.Add(Me.Label4)
        Me.GroupControl2.Controls.Add(Me.Label3)
        Me.GroupControl2.Controls.Add(Me.AuswahlLand)
        Me.GroupControl2.Controls.Add(Me.AbzugFrühstück)
        Me.GroupControl2.Controls.Add(Me.Label28)
        Me.GroupControl2.Controls.Add(Me.Label1)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.AbzugJaNein)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 112)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(292, 285)
        Me.GroupControl2.TabIndex = 3
        Me.GroupControl2.Text = "Pauschale Verpflegungskosten"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(19, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(64, 18)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "Vorsteuer"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VorsteuerProzent
        '
        Me.VorsteuerProzent.Location = New System.Drawing.Point(100, 98)
        Me.VorsteuerProzent.Name = "VorsteuerProzent"
        Me.VorsteuerProzent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.VorsteuerProzent.Properties.DisplayFormat.FormatString = "n2"
        Me.VorsteuerProzent.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.VorsteuerProzent.Properties.ReadOnly = True
        Me.VorsteuerProzent.Size = New System.Drawing.Size(62, 20)
        Me.VorsteuerProzent.TabIndex = 123
        '
        'WertA
        '
        Me.WertA.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.WertA.Location = New System.Drawing.Point(166, 210)
        Me.WertA.Name = "WertA"
        Me.WertA.Properties.DisplayFormat.FormatString = "c2"
        Me.WertA.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertA.Properties.EditFormat.FormatString = "n2"
        Me.WertA.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertA.Properties.ReadOnly = True
        Me.WertA.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.WertA.Size = New System.Drawing.Size(72, 20)
        Me.WertA.TabIndex = 129
        '
        'WertM
        '
        Me.WertM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.WertM.Location = New System.Drawing.Point(166, 184)
        Me.WertM.Name = "WertM"
        Me.WertM.Properties.DisplayFormat.FormatString = "c2"
        Me.WertM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertM.Properties.EditFormat.FormatString = "n2"
        Me.WertM.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertM.Properties.ReadOnly = True
        Me.WertM.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.WertM.Size = New System.Drawing.Size(72, 20)
        Me.WertM.TabIndex = 127
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(190, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(48, 19)
        Me.Label9.TabIndex = 131
        Me.Label9.Text = "Kosten"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WertF
        '
        Me.WertF.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.WertF.Location = New System.Drawing.Point(166, 158)
        Me.WertF.Name = "WertF"
        Me.WertF.Properties.DisplayFormat.FormatString = "c2"
        Me.WertF.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertF.Properties.EditFormat.FormatString = "n2"
        Me.WertF.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.WertF.Properties.ReadOnly = True
        Me.WertF.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.WertF.Size = New System.Drawing.Size(72, 20)
        Me.WertF.TabIndex = 125
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(97, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(48, 19)
        Me.Label7.TabIndex = 129
        Me.Label7.Text = "Anzahl"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AnzA
        '
        Me.AnzA.Location = New System.Drawing.Point(101, 210)
        Me.AnzA.Name = "AnzA"
        Me.AnzA.Properties.Appearance.Options.UseTextOptions = True
        Me.AnzA.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AnzA.Properties.DisplayFormat.FormatString = "n0"
        Me.AnzA.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzA.Properties.EditFormat.FormatString = "n0"
        Me.AnzA.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzA.Properties.ReadOnly = True
        Me.AnzA.Size = New System.Drawing.Size(44, 20)
        Me.AnzA.TabIndex = 128
        '
        'AnzM
        '
        Me.AnzM.Location = New System.Drawing.Point(101, 184)
        Me.AnzM.Name = "AnzM"
        Me.AnzM.Properties.Appearance.Options.UseTextOptions = True
        Me.AnzM.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AnzM.Properties.DisplayFormat.FormatString = "n0"
        Me.AnzM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzM.Properties.EditFormat.FormatString = "n0"
        Me.AnzM.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzM.Properties.ReadOnly = True
        Me.AnzM.Size = New System.Drawing.Size(44, 20)
        Me.AnzM.TabIndex = 126
        '
        'AnzF
        '
        Me.AnzF.Location = New System.Drawing.Point(101, 158)
        Me.AnzF.Name = "AnzF"
        Me.AnzF.Properties.Appearance.Options.UseTextOptions = True
        Me.AnzF.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AnzF.Properties.DisplayFormat.FormatString = "n0"
        Me.AnzF.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzF.Properties.EditFormat.FormatString = "n0"
        Me.AnzF.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AnzF.Properties.ReadOnly = True
        Me.AnzF.Size = New System.Drawing.Size(44, 20)
        Me.AnzF.TabIndex = 124
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 19)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Abendessen"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(67, 19)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "Mittagessen"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(67, 19)
        Me.Label3.TabIndex = 123
        Me.Label3.Text = "Frühstück"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AuswahlLand
        '
        Me.AuswahlLand.Location = New System.Drawing.Point(100, 72)
        Me.AuswahlLand.Name = "AuswahlLand"
        Me.AuswahlLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AuswahlLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 192, "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.AuswahlLand.Properties.DisplayMember = "Name"
        Me.AuswahlLand.Properties.NullText = "Land auswählen"
        Me.AuswahlLand.Properties.PopupWidth = 192
        Me.AuswahlLand.Properties.ReadOnly = True
        Me.AuswahlLand.Properties.ValueMember = "LandID"
        Me.AuswahlLand.Size = New System.Drawing.Size(138, 20)
        Me.AuswahlLand.TabIndex = 122
        '
        'AbzugFrühstück
        '
        Me.AbzugFrühstück.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AbzugFrühstück.Location = New System.Drawing.Point(166, 246)
        Me.AbzugFrühstück.Name = "AbzugFrühstück"
        Me.AbzugFrühstück.Properties.DisplayFormat.FormatString = "c2"
        Me.AbzugFrühstück.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstück.Properties.EditFormat.FormatString = "n2"
        Me.AbzugFrühstück.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstück.Properties.ReadOnly = True
        Me.AbzugFrühstück.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugFrühstück.Size = New System.Drawing.Size(72, 20)
        Me.AbzugFrühstück.TabIndex = 130
        Me.AbzugFrühstück.TabStop = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(40, 75)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(43, 18)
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
        Me.Label1.Location = New System.Drawing.Point(35, 249)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Abzug"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(100, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(187, 32)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Pauschale Ermittlung des Anteils der Verpflegungskosten"
        '
        'AbzugJaNein
        '
        Me.AbzugJaNein.Location = New System.Drawing.Point(78, 34)
        Me.AbzugJaNein.Name = "AbzugJaNein"
        Me.AbzugJaNein.Properties.Caption = ""
        Me.AbzugJaNein.Size = New System.Drawing.Size(22, 18)
        Me.AbzugJaNein.TabIndex = 18
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(306, 34)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(75, 25)
        Me.CancelButton_Renamed.TabIndex = 2
        Me.CancelButton_Renamed.Text = "Abbrechen"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(306, 9)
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
        Me.GroupControl1.Size = New System.Drawing.Size(292, 94)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Anreise/Abreise"
        '
        'Abreise
        '
        Me.Abreise.EditValue = Nothing
        Me.Abreise.Location = New System.Drawing.Point(100, 60)
        Me.Abreise.Name = "Abreise"
        Me.Abreise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Abreise.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Abreise.Size = New System.Drawing.Size(138, 20)
        Me.Abreise.TabIndex = 21
        '
        'Anreise
        '
        Me.Anreise.EditValue = Nothing
        Me.Anreise.Location = New System.Drawing.Point(100, 34)
        Me.Anreise.Name = "Anreise"
        Me.Anreise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Anreise.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Anreise.Size = New System.Drawing.Size(138, 20)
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
        'Frühstück2008
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(393, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frühstück2008"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Angaben zur Übernachtung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.VorsteuerProzent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WertF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugFrühstück.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugJaNein.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.Abreise.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Abreise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anreise.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anreise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
