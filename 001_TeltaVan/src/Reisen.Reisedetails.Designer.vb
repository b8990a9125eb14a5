Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Printing

Partial Public Class Reisen
	Inherits DevExpress.XtraEditors.XtraForm

#Region " Vom Windows Form-Designer generierter Code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
		Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
		'
		'AuswertungVorschuss
		'
		Me.AuswertungVorschuss.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.Color.White
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label37.Location = New System.Drawing.Point(8, 266)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(121, 17)
		Me.Label37.TabIndex = 180
		Me.Label37.Text = "Reisekosten"
		'
		'AuswertungReisekosten
		'
		Me.AuswertungReisekosten.BackColor = System.Drawing.Color.White
		Me.AuswertungReisekosten.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungReisekosten.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AuswertungReisekosten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungReisekosten.Location = New System.Drawing.Point(142, 266)
		Me.AuswertungReisekosten.Name = "AuswertungReisekosten"
		Me.AuswertungReisekosten.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungReisekosten.Size = New System.Drawing.Size(94, 18)
		Me.AuswertungReisekosten.TabIndex = 179
		Me.AuswertungReisekosten.Text = "0,00"
		Me.AuswertungReisekosten.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'AuswertungAbzüge
		'
		Me.AuswertungAbzüge.BackColor = System.Drawing.Color.White
		Me.AuswertungAbzüge.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungAbzüge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.AuswertungAbzüge.Location = New System.Drawing.Point(156, 232)
		Me.AuswertungAbzüge.Name = "AuswertungAbzüge"
		Me.AuswertungAbzüge.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungAbzüge.Size = New System.Drawing.Size(81, 19)
		Me.AuswertungAbzüge.TabIndex = 178
		Me.AuswertungAbzüge.Text = "0,00"
		Me.AuswertungAbzüge.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'AuswertungKilometer
		'
		Me.AuswertungKilometer.BackColor = System.Drawing.Color.White
		Me.AuswertungKilometer.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungKilometer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungKilometer.Location = New System.Drawing.Point(156, 147)
		Me.AuswertungKilometer.Name = "AuswertungKilometer"
		Me.AuswertungKilometer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungKilometer.Size = New System.Drawing.Size(81, 19)
		Me.AuswertungKilometer.TabIndex = 177
		Me.AuswertungKilometer.Text = "0,00"
		Me.AuswertungKilometer.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'AuswertungÜbernachtung
		'
		Me.AuswertungÜbernachtung.BackColor = System.Drawing.Color.White
		Me.AuswertungÜbernachtung.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungÜbernachtung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungÜbernachtung.Location = New System.Drawing.Point(156, 198)
		Me.AuswertungÜbernachtung.Name = "AuswertungÜbernachtung"
		Me.AuswertungÜbernachtung.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungÜbernachtung.Size = New System.Drawing.Size(81, 17)
		Me.AuswertungÜbernachtung.TabIndex = 176
		Me.AuswertungÜbernachtung.Text = "0,00"
		Me.AuswertungÜbernachtung.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.White
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label35.Location = New System.Drawing.Point(8, 232)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(121, 19)
		Me.Label35.TabIndex = 175
		Me.Label35.Text = "Abzüge"
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.White
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label33.Location = New System.Drawing.Point(8, 147)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(80, 18)
		Me.Label33.TabIndex = 174
		Me.Label33.Text = "Kilometergeld"
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.White
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label32.Location = New System.Drawing.Point(8, 198)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(136, 17)
		Me.Label32.TabIndex = 173
		Me.Label32.Text = "Pauschale Übernachtung"
		'
		'AuswertungBis
		'
		Me.AuswertungBis.BackColor = System.Drawing.Color.White
		Me.AuswertungBis.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungBis.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AuswertungBis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungBis.Location = New System.Drawing.Point(56, 95)
		Me.AuswertungBis.Name = "AuswertungBis"
		Me.AuswertungBis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungBis.Size = New System.Drawing.Size(180, 18)
		Me.AuswertungBis.TabIndex = 172
		'
		'AuswertungVon
		'
		Me.AuswertungVon.BackColor = System.Drawing.Color.White
		Me.AuswertungVon.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungVon.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AuswertungVon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungVon.Location = New System.Drawing.Point(56, 69)
		Me.AuswertungVon.Name = "AuswertungVon"
		Me.AuswertungVon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungVon.Size = New System.Drawing.Size(180, 18)
		Me.AuswertungVon.TabIndex = 171
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.Color.White
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label30.Location = New System.Drawing.Point(8, 95)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(41, 17)
		Me.Label30.TabIndex = 170
		Me.Label30.Text = "bis:"
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.Color.White
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label29.Location = New System.Drawing.Point(8, 69)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(41, 17)
		Me.Label29.TabIndex = 169
		Me.Label29.Text = "von:"
		'
		'AuswertungReisender
		'
		Me.AuswertungReisender.BackColor = System.Drawing.Color.White
		Me.AuswertungReisender.Cursor = System.Windows.Forms.Cursors.Default
		Me.AuswertungReisender.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AuswertungReisender.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.AuswertungReisender.Location = New System.Drawing.Point(8, 43)
		Me.AuswertungReisender.Name = "AuswertungReisender"
		Me.AuswertungReisender.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AuswertungReisender.Size = New System.Drawing.Size(228, 18)
		Me.AuswertungReisender.TabIndex = 168
		Me.AuswertungReisender.Text = "Neue Reise"
		'
		'PanelControl4
		'
		Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.White
		Me.PanelControl4.Appearance.Options.UseBackColor = True
		Me.PanelControl4.Controls.Add(Me.PictureBox2)
		Me.PanelControl4.Controls.Add(Me.WarnungPauschalen)
		Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelControl4.Location = New System.Drawing.Point(2, 22)
		Me.PanelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
		Me.PanelControl4.LookAndFeel.UseDefaultLookAndFeel = False
		Me.PanelControl4.Name = "PanelControl4"
		Me.PanelControl4.Size = New System.Drawing.Size(254, 480)
		Me.PanelControl4.TabIndex = 197
		'
		'PictureBox2
		'
		Me.PictureBox2.BackColor = System.Drawing.Color.White
		Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureBox2.Image = My.Resources.Resources.document_protect
		Me.PictureBox2.Location = New System.Drawing.Point(200, 6)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(16, 17)
		Me.PictureBox2.TabIndex = 518
		Me.PictureBox2.TabStop = False
		Me.PictureBox2.Visible = False
		'
		'WarnungPauschalen
		'
		Me.WarnungPauschalen.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.WarnungPauschalen.Appearance.Options.UseBackColor = True
		Me.WarnungPauschalen.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.WarnungPauschalen.Controls.Add(Me.PictureBox1)
		Me.WarnungPauschalen.Controls.Add(Me.LabelControl1)
		Me.WarnungPauschalen.Location = New System.Drawing.Point(9, 403)
		Me.WarnungPauschalen.Name = "WarnungPauschalen"
		Me.WarnungPauschalen.Size = New System.Drawing.Size(239, 45)
		Me.WarnungPauschalen.TabIndex = 517
		Me.WarnungPauschalen.Visible = False
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.Image = My.Resources.Resources.permission
		Me.PictureBox1.Location = New System.Drawing.Point(5, 3)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(29, 20)
		Me.PictureBox1.TabIndex = 1
		Me.PictureBox1.TabStop = False
		'
		'LabelControl1
		'
		Me.LabelControl1.Appearance.Options.UseTextOptions = True
		Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
		Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
		Me.LabelControl1.Location = New System.Drawing.Point(40, 2)
		Me.LabelControl1.Name = "LabelControl1"
		Me.LabelControl1.Size = New System.Drawing.Size(189, 40)
		Me.LabelControl1.TabIndex = 0
		Me.LabelControl1.Text = "Es wurden Pauschalen u. Belege für einen gleichen Zeitraum erfasst. Bitte überprü" & _
		"fen!"
		'
		'PanelControl2
		'
		Me.PanelControl2.Controls.Add(Me.XtraTabControl1)
		Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
		Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
		Me.PanelControl2.Name = "PanelControl2"
		Me.PanelControl2.Size = New System.Drawing.Size(678, 508)
		Me.PanelControl2.TabIndex = 0
		'
		'XtraTabControl1
		'
		Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.XtraTabControl1.Location = New System.Drawing.Point(2, 2)
		Me.XtraTabControl1.Name = "XtraTabControl1"
		Me.XtraTabControl1.SelectedTabPage = Me.TabPage1
		Me.XtraTabControl1.Size = New System.Drawing.Size(674, 504)
		Me.XtraTabControl1.TabIndex = 0
		Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6, Me.TabPage7, Me.TabPage8})
		Me.XtraTabControl1.TabStop = False
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.btn_weiter1)
		Me.TabPage1.Controls.Add(Me.Weiter)
		Me.TabPage1.Controls.Add(Me.WarnungPflichtfelder)
		Me.TabPage1.Controls.Add(Me.Tätigkeitsbericht)
		Me.TabPage1.Controls.Add(Me.GroupControl4)
		Me.TabPage1.Controls.Add(Me.GroupControl3)
		Me.TabPage1.Controls.Add(Me.GroupControl2)
		Me.TabPage1.Controls.Add(Me.GroupControl1)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(667, 476)
		Me.TabPage1.Text = "&Reisedetails"
		'
		'btn_weiter1
		'
		Me.btn_weiter1.Image = CType(resources.GetObject("btn_weiter1.Image"), System.Drawing.Image)
		Me.btn_weiter1.Location = New System.Drawing.Point(604, 417)
		Me.btn_weiter1.Name = "btn_weiter1"
		Me.btn_weiter1.Size = New System.Drawing.Size(26, 28)
		Me.btn_weiter1.TabIndex = 515
		Me.btn_weiter1.ToolTip = "Reisedaten speichern"
		'
		'Weiter
		'
		Me.Weiter.Image = CType(resources.GetObject("Weiter.Image"), System.Drawing.Image)
		Me.Weiter.Location = New System.Drawing.Point(630, 417)
		Me.Weiter.Name = "Weiter"
		Me.Weiter.Size = New System.Drawing.Size(26, 28)
		Me.Weiter.TabIndex = 516
		Me.Weiter.ToolTip = "Reisedaten speichern und weiter"
		'
		'WarnungPflichtfelder
		'
		Me.WarnungPflichtfelder.BackColor = System.Drawing.Color.Transparent
		Me.WarnungPflichtfelder.Cursor = System.Windows.Forms.Cursors.Default
		Me.WarnungPflichtfelder.ForeColor = System.Drawing.Color.Red
		Me.WarnungPflichtfelder.Location = New System.Drawing.Point(5, 441)
		Me.WarnungPflichtfelder.Name = "WarnungPflichtfelder"
		Me.WarnungPflichtfelder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.WarnungPflichtfelder.Size = New System.Drawing.Size(319, 18)
		Me.WarnungPflichtfelder.TabIndex = 91
		Me.WarnungPflichtfelder.Text = "Hinweis: Alle fett markierten Felder müssen ausgefüllt werden."
		Me.WarnungPflichtfelder.Visible = False
		'
		'Tätigkeitsbericht
		'
		Me.Tätigkeitsbericht.Location = New System.Drawing.Point(6, 419)
		Me.Tätigkeitsbericht.Name = "Tätigkeitsbericht"
		Me.Tätigkeitsbericht.Properties.Caption = "Tätigkeits- und Reisekostenbericht aktivieren"
		Me.Tätigkeitsbericht.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.Tätigkeitsbericht.Size = New System.Drawing.Size(336, 18)
		Me.Tätigkeitsbericht.TabIndex = 514
		'
		'GroupControl4
		'
		Me.GroupControl4.Controls.Add(Me.lbTaetBeginnHinweis)
		Me.GroupControl4.Controls.Add(Me.TaetBeginn)
		Me.GroupControl4.Controls.Add(Me.Label18)
		Me.GroupControl4.Controls.Add(Me.ZielortLookUp)
		Me.GroupControl4.Controls.Add(Me._Zielort)
		Me.GroupControl4.Controls.Add(Me.Startort)
		Me.GroupControl4.Controls.Add(Me.Zweck)
		Me.GroupControl4.Controls.Add(Me.Label7)
		Me.GroupControl4.Controls.Add(Me.Label4)
		Me.GroupControl4.Controls.Add(Me.Label11)
		Me.GroupControl4.Location = New System.Drawing.Point(8, 252)
		Me.GroupControl4.Name = "GroupControl4"
		Me.GroupControl4.Size = New System.Drawing.Size(648, 161)
		Me.GroupControl4.TabIndex = 3
		Me.GroupControl4.Text = "Reiseorte und Anlass"
		'
		'lbTaetBeginnHinweis
		'
		Me.lbTaetBeginnHinweis.Location = New System.Drawing.Point(188, 125)
		Me.lbTaetBeginnHinweis.Name = "lbTaetBeginnHinweis"
		Me.lbTaetBeginnHinweis.Size = New System.Drawing.Size(388, 26)
		Me.lbTaetBeginnHinweis.TabIndex = 593
		Me.lbTaetBeginnHinweis.Text = "Beginn einer längerfristigen vorübergehen Auswärtstätigkeit bzw. Neubeginn der " & vbCrLf & _
		"Unterbrechung von min. 4 Wochen"
		'
		'TaetBeginn
		'
		Me.TaetBeginn.EditValue = Nothing
		Me.TaetBeginn.Location = New System.Drawing.Point(96, 127)
		Me.TaetBeginn.Name = "TaetBeginn"
		Me.TaetBeginn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
		Me.TaetBeginn.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.TaetBeginn.Properties.VistaEditTime = DevExpress.Utils.DefaultBoolean.[False]
		Me.TaetBeginn.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.TaetBeginn.Size = New System.Drawing.Size(86, 20)
		Me.TaetBeginn.TabIndex = 592
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(-1, 122)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(82, 37)
		Me.Label18.TabIndex = 591
		Me.Label18.Text = "Tätigkeits- beginn"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ZielortLookUp
		'
		Me.ZielortLookUp.Location = New System.Drawing.Point(446, 34)
		Me.ZielortLookUp.Name = "ZielortLookUp"
		Me.ZielortLookUp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Zielorte verwalten", Nothing, Nothing, True)})
		Me.ZielortLookUp.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Zielort", 160, "Zielort"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 240, "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "ID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
		Me.ZielortLookUp.Properties.DisplayMember = "Zielort"
		Me.ZielortLookUp.Properties.NullText = "Zielort auswählen"
		Me.ZielortLookUp.Properties.PopupWidth = 400
		Me.ZielortLookUp.Properties.ValueMember = "Zielort"
		Me.ZielortLookUp.Size = New System.Drawing.Size(189, 20)
		Me.ZielortLookUp.TabIndex = 511
		'
		'_Zielort
		'
		Me._Zielort.Location = New System.Drawing.Point(320, 34)
		Me._Zielort.Name = "_Zielort"
		Me._Zielort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
		Me._Zielort.Size = New System.Drawing.Size(24, 20)
		Me._Zielort.TabIndex = 590
		Me._Zielort.Visible = False
		'
		'Startort
		'
		Me.Startort.Location = New System.Drawing.Point(96, 34)
		Me.Startort.Name = "Startort"
		Me.Startort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Startorte verwalten", Nothing, Nothing, True)})
		Me.Startort.Size = New System.Drawing.Size(208, 20)
		Me.Startort.TabIndex = 510
		'
		'Zweck
		'
		Me.Zweck.Location = New System.Drawing.Point(96, 60)
		Me.Zweck.Name = "Zweck"
		Me.Zweck.Size = New System.Drawing.Size(539, 61)
		Me.Zweck.TabIndex = 513
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(374, 38)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(58, 17)
		Me.Label7.TabIndex = 88
		Me.Label7.Text = "Zielort"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(24, 38)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(58, 17)
		Me.Label4.TabIndex = 87
		Me.Label4.Text = "Startort"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(0, 61)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(82, 18)
		Me.Label11.TabIndex = 86
		Me.Label11.Text = "Reiseanlass"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupControl3
		'
		Me.GroupControl3.Controls.Add(Me.Buchungsmonat)
		Me.GroupControl3.Controls.Add(Me.Label22)
		Me.GroupControl3.Controls.Add(Me.EndeUhrzeit)
		Me.GroupControl3.Controls.Add(Me.EndeDatum)
		Me.GroupControl3.Controls.Add(Me.BeginnUhrzeit)
		Me.GroupControl3.Controls.Add(Me.BeginnDatum)
		Me.GroupControl3.Controls.Add(Me.Label5)
		Me.GroupControl3.Controls.Add(Me.Label8)
		Me.GroupControl3.Location = New System.Drawing.Point(8, 182)
		Me.GroupControl3.Name = "GroupControl3"
		Me.GroupControl3.Size = New System.Drawing.Size(648, 61)
		Me.GroupControl3.TabIndex = 2
		Me.GroupControl3.Text = "Datum und Uhrzeit"
		'
		'Buchungsmonat
		'
		Me.Buchungsmonat.EditValue = Nothing
		Me.Buchungsmonat.Location = New System.Drawing.Point(554, 28)
		Me.Buchungsmonat.Name = "Buchungsmonat"
		Me.Buchungsmonat.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
		Me.Buchungsmonat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DateTime), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
		Me.Buchungsmonat.Properties.DisplayFormat.FormatString = "MM.yyyy"
		Me.Buchungsmonat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.Buchungsmonat.Properties.EditFormat.FormatString = "MM.yyyy"
		Me.Buchungsmonat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.Buchungsmonat.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
		Me.Buchungsmonat.Properties.ShowPopupShadow = False
		Me.Buchungsmonat.Properties.ShowToday = False
		Me.Buchungsmonat.Properties.ShowWeekNumbers = True
		Me.Buchungsmonat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
		Me.Buchungsmonat.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.Buchungsmonat.Size = New System.Drawing.Size(81, 20)
		Me.Buchungsmonat.TabIndex = 511
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(446, 31)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(103, 17)
		Me.Label22.TabIndex = 510
		Me.Label22.Text = "Buchungsmonat"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'EndeUhrzeit
		'
		Me.EndeUhrzeit.EditValue = New Date(2006, 5, 27, 0, 0, 0, 0)
		Me.EndeUhrzeit.Location = New System.Drawing.Point(388, 28)
		Me.EndeUhrzeit.Name = "EndeUhrzeit"
		Me.EndeUhrzeit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.EndeUhrzeit.Properties.EditFormat.FormatString = "t"
		Me.EndeUhrzeit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.EndeUhrzeit.Properties.Mask.EditMask = "HH:mm"
		Me.EndeUhrzeit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.EndeUhrzeit.Size = New System.Drawing.Size(56, 20)
		Me.EndeUhrzeit.TabIndex = 509
		'
		'EndeDatum
		'
		Me.EndeDatum.EditValue = Nothing
		Me.EndeDatum.Location = New System.Drawing.Point(296, 28)
		Me.EndeDatum.Name = "EndeDatum"
		Me.EndeDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
		Me.EndeDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.EndeDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.EndeDatum.Size = New System.Drawing.Size(86, 20)
		Me.EndeDatum.TabIndex = 508
		'
		'BeginnUhrzeit
		'
		Me.BeginnUhrzeit.EditValue = New Date(2006, 5, 27, 0, 0, 0, 0)
		Me.BeginnUhrzeit.Location = New System.Drawing.Point(188, 28)
		Me.BeginnUhrzeit.Name = "BeginnUhrzeit"
		Me.BeginnUhrzeit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.BeginnUhrzeit.Properties.EditFormat.FormatString = "t"
		Me.BeginnUhrzeit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
		Me.BeginnUhrzeit.Properties.Mask.EditMask = "HH:mm"
		Me.BeginnUhrzeit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.BeginnUhrzeit.Size = New System.Drawing.Size(56, 20)
		Me.BeginnUhrzeit.TabIndex = 507
		'
		'BeginnDatum
		'
		Me.BeginnDatum.EditValue = Nothing
		Me.BeginnDatum.Location = New System.Drawing.Point(96, 28)
		Me.BeginnDatum.Name = "BeginnDatum"
		Me.BeginnDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
		Me.BeginnDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
		Me.BeginnDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.BeginnDatum.Size = New System.Drawing.Size(86, 20)
		Me.BeginnDatum.TabIndex = 506
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(40, 31)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(41, 17)
		Me.Label5.TabIndex = 89
		Me.Label5.Text = "Start"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(250, 31)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(41, 17)
		Me.Label8.TabIndex = 88
		Me.Label8.Text = "Ende"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupControl2
		'
		Me.GroupControl2.Controls.Add(Me.paKoSt)
		Me.GroupControl2.Controls.Add(Me.BelegnummerDATEV)
		Me.GroupControl2.Controls.Add(Me.lbFibuBeleg)
		Me.GroupControl2.Controls.Add(Me.Label42)
		Me.GroupControl2.Location = New System.Drawing.Point(344, 9)
		Me.GroupControl2.Name = "GroupControl2"
		Me.GroupControl2.Size = New System.Drawing.Size(312, 164)
		Me.GroupControl2.TabIndex = 1
		Me.GroupControl2.Text = "Abrechnung"
		'
		'paKoSt
		'
		Me.paKoSt.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.paKoSt.Controls.Add(Me.LookUpKoSt2)
		Me.paKoSt.Controls.Add(Me.LookUpKoSt1)
		Me.paKoSt.Controls.Add(Me.lbKoSt2)
		Me.paKoSt.Controls.Add(Me.lbKoSt1)
		Me.paKoSt.Location = New System.Drawing.Point(18, 81)
		Me.paKoSt.Name = "paKoSt"
		Me.paKoSt.Size = New System.Drawing.Size(289, 66)
		Me.paKoSt.TabIndex = 506
		'
		'LookUpKoSt2
		'
		Me.LookUpKoSt2.Location = New System.Drawing.Point(102, 34)
		Me.LookUpKoSt2.Name = "LookUpKoSt2"
		Me.LookUpKoSt2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
		Me.LookUpKoSt2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Kostenstellen 2 verwalten", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Kost2 entfernen (Strg+Entf)", Nothing, Nothing, True)})
		Me.LookUpKoSt2.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kuerzel", 10, "Kürzel"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bez", 50, "Bezeichnung"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KstNr", 10, "Kostst.")})
		Me.LookUpKoSt2.Properties.DisplayMember = "Kuerzel"
		Me.LookUpKoSt2.Properties.NullText = ""
		Me.LookUpKoSt2.Properties.PopupWidth = 400
		Me.LookUpKoSt2.Properties.ValueMember = "Kuerzel"
		Me.LookUpKoSt2.Size = New System.Drawing.Size(179, 20)
		Me.LookUpKoSt2.TabIndex = 513
		'
		'LookUpKoSt1
		'
		Me.LookUpKoSt1.Location = New System.Drawing.Point(102, 3)
		Me.LookUpKoSt1.Name = "LookUpKoSt1"
		Me.LookUpKoSt1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
		SerializableAppearanceObject6.Image = My.Resources.Resources.undo_16
		SerializableAppearanceObject6.Options.UseImage = True
		Me.LookUpKoSt1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "Kostenstellen 1 verwalten", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.undo_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "Kost1 entfernen (Strg+Entf)", Nothing, Nothing, False)})
		Me.LookUpKoSt1.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kuerzel", 10, "Kürzel"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bez", 50, "Bezeichnung"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KstNr", 10, "Kostst.")})
		Me.LookUpKoSt1.Properties.DisplayMember = "Kuerzel"
		Me.LookUpKoSt1.Properties.NullText = ""
		Me.LookUpKoSt1.Properties.PopupWidth = 400
		Me.LookUpKoSt1.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
		Me.LookUpKoSt1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
		Me.LookUpKoSt1.Properties.ValueMember = "Kuerzel"
		Me.LookUpKoSt1.Size = New System.Drawing.Size(178, 20)
		Me.LookUpKoSt1.TabIndex = 512
		'
		'lbKoSt2
		'
		Me.lbKoSt2.Appearance.Options.UseTextOptions = True
		Me.lbKoSt2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
		Me.lbKoSt2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
		Me.lbKoSt2.Location = New System.Drawing.Point(0, 37)
		Me.lbKoSt2.Name = "lbKoSt2"
		Me.lbKoSt2.Size = New System.Drawing.Size(99, 13)
		Me.lbKoSt2.TabIndex = 1
		Me.lbKoSt2.Text = "Kost2"
		'
		'lbKoSt1
		'
		Me.lbKoSt1.Appearance.Options.UseTextOptions = True
		Me.lbKoSt1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
		Me.lbKoSt1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
		Me.lbKoSt1.Location = New System.Drawing.Point(0, 6)
		Me.lbKoSt1.Name = "lbKoSt1"
		Me.lbKoSt1.Size = New System.Drawing.Size(99, 13)
		Me.lbKoSt1.TabIndex = 0
		Me.lbKoSt1.Text = "Kost1"
		'
		'BelegnummerDATEV
		'
		Me.BelegnummerDATEV.Location = New System.Drawing.Point(120, 35)
		Me.BelegnummerDATEV.Name = "BelegnummerDATEV"
		Me.BelegnummerDATEV.Size = New System.Drawing.Size(179, 20)
		Me.BelegnummerDATEV.TabIndex = 505
		'
		'lbFibuBeleg
		'
		Me.lbFibuBeleg.BackColor = System.Drawing.Color.Transparent
		Me.lbFibuBeleg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbFibuBeleg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbFibuBeleg.Location = New System.Drawing.Point(74, 35)
		Me.lbFibuBeleg.Name = "lbFibuBeleg"
		Me.lbFibuBeleg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbFibuBeleg.Size = New System.Drawing.Size(43, 18)
		Me.lbFibuBeleg.TabIndex = 164
		Me.lbFibuBeleg.Text = "TRK-"
		Me.lbFibuBeleg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.Color.Transparent
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(5, 35)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(74, 18)
		Me.Label42.TabIndex = 90
		Me.Label42.Text = "Fibu-BelegNr"
		Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'GroupControl1
		'
		Me.GroupControl1.Controls.Add(Me.rgStatus)
		Me.GroupControl1.Controls.Add(Me.Reisender)
		Me.GroupControl1.Controls.Add(Me.ReiseArt)
		Me.GroupControl1.Controls.Add(Me.Label3)
		Me.GroupControl1.Controls.Add(Me.Label48)
		Me.GroupControl1.Controls.Add(Me.Label47)
		Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
		Me.GroupControl1.Name = "GroupControl1"
		Me.GroupControl1.Size = New System.Drawing.Size(328, 164)
		Me.GroupControl1.TabIndex = 0
		Me.GroupControl1.Text = "Reise"
		'
		'rgStatus
		'
		Me.rgStatus.Enabled = False
		Me.rgStatus.Location = New System.Drawing.Point(96, 58)
		Me.rgStatus.Name = "rgStatus"
		Me.rgStatus.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.rgStatus.Properties.Appearance.Options.UseBackColor = True
		Me.rgStatus.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
	End Sub

#End Region

End Class
