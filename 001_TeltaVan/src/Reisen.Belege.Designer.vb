#Region " Imports "

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports DevExpress.Utils
Imports DevExpress.Data

#End Region

Partial Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Vom Windows Form Designer generierter Code "

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
        '
        'GridColumn8
        '
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowFocus = False
        Me.GridColumn8.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn8.OptionsFilter.AllowFilter = False
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "_Mittagessen"
        Me.GridColumn9.FieldName = "Mittagessen"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.AllowFocus = False
        Me.GridColumn9.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn9.OptionsFilter.AllowFilter = False
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "_Abendessen"
        Me.GridColumn10.FieldName = "Abendessen"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.OptionsFilter.AllowFilter = False
        '
        'GridColumn50
        '
        Me.GridColumn50.Caption = "_Zuzahlung"
        Me.GridColumn50.FieldName = "Zuzahlung"
        Me.GridColumn50.Name = "GridColumn50"
        Me.GridColumn50.OptionsColumn.AllowEdit = False
        Me.GridColumn50.OptionsColumn.AllowFocus = False
        Me.GridColumn50.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn50.OptionsFilter.AllowFilter = False
        '
        'GridColumn51
        '
        Me.GridColumn51.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn51.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn51.Caption = "Zuzahlung"
        Me.GridColumn51.ColumnEdit = Me.BeköstZuzahlung
        Me.GridColumn51.DisplayFormat.FormatString = "c"
        Me.GridColumn51.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn51.FieldName = "_Zuzahlung"
        Me.GridColumn51.Name = "GridColumn51"
        Me.GridColumn51.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.GridColumn51.Visible = True
        Me.GridColumn51.VisibleIndex = 5
        Me.GridColumn51.Width = 126
        '
        'BeköstZuzahlung
        '
        Me.BeköstZuzahlung.Appearance.Options.UseTextOptions = True
        Me.BeköstZuzahlung.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BeköstZuzahlung.AutoHeight = False
        Me.BeköstZuzahlung.Mask.EditMask = "c"
        Me.BeköstZuzahlung.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.BeköstZuzahlung.Name = "BeköstZuzahlung"
        '
        'GridColumn52
        '
        Me.GridColumn52.Caption = "FrühstückIsTrue"
        Me.GridColumn52.FieldName = "FrühstückIsTrue"
        Me.GridColumn52.Name = "GridColumn52"
        Me.GridColumn52.OptionsColumn.AllowEdit = False
        Me.GridColumn52.OptionsColumn.AllowFocus = False
        Me.GridColumn52.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn52.OptionsFilter.AllowFilter = False
        '
        'GridColumn53
        '
        Me.GridColumn53.Caption = "MittagessenIsTrue"
        Me.GridColumn53.FieldName = "MittagessenIsTrue"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.OptionsColumn.AllowEdit = False
        Me.GridColumn53.OptionsColumn.AllowFocus = False
        Me.GridColumn53.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn53.OptionsFilter.AllowFilter = False
        '
        'GridColumn54
        '
        Me.GridColumn54.Caption = "AbendessenIsTrue"
        Me.GridColumn54.FieldName = "AbendessenIsTrue"
        Me.GridColumn54.Name = "GridColumn54"
        Me.GridColumn54.OptionsColumn.AllowEdit = False
        Me.GridColumn54.OptionsColumn.AllowFocus = False
        Me.GridColumn54.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn54.OptionsFilter.AllowFilter = False
        '
        'GroupControl14
        '
        Me.GroupControl14.Controls.Add(Me.btn_beköst_deleteall)
        Me.GroupControl14.Controls.Add(Me.btn_beköst_delete)
        Me.GroupControl14.Controls.Add(Me.btn_beköst_alleneu)
        Me.GroupControl14.Controls.Add(Me.btn_beköst_neu)
        Me.GroupControl14.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl14.Name = "GroupControl14"
        Me.GroupControl14.ShowCaption = False
        Me.GroupControl14.Size = New System.Drawing.Size(648, 34)
        Me.GroupControl14.TabIndex = 2
        Me.GroupControl14.Text = "GroupControl14"
        '
        'btn_beköst_deleteall
        '
        Me.btn_beköst_deleteall.Image = CType(resources.GetObject("btn_beköst_deleteall.Image"), System.Drawing.Image)
        Me.btn_beköst_deleteall.Location = New System.Drawing.Point(104, 3)
        Me.btn_beköst_deleteall.Name = "btn_beköst_deleteall"
        Me.btn_beköst_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_beköst_deleteall.TabIndex = 124
        Me.btn_beköst_deleteall.Text = "al"
        Me.btn_beköst_deleteall.ToolTip = "Alle Pauschalen löschen"
        '
        'btn_beköst_delete
        '
        Me.btn_beköst_delete.Image = CType(resources.GetObject("btn_beköst_delete.Image"), System.Drawing.Image)
        Me.btn_beköst_delete.ImageList = Me.ImageList1
        Me.btn_beköst_delete.Location = New System.Drawing.Point(72, 3)
        Me.btn_beköst_delete.Name = "btn_beköst_delete"
        Me.btn_beköst_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_beköst_delete.TabIndex = 123
        Me.btn_beköst_delete.Text = "l"
        Me.btn_beköst_delete.ToolTip = "Aktive Pauschale löschen"
        '
        'btn_beköst_alleneu
        '
        Me.btn_beköst_alleneu.Image = CType(resources.GetObject("btn_beköst_alleneu.Image"), System.Drawing.Image)
        Me.btn_beköst_alleneu.Location = New System.Drawing.Point(40, 3)
        Me.btn_beköst_alleneu.Name = "btn_beköst_alleneu"
        Me.btn_beköst_alleneu.Size = New System.Drawing.Size(26, 28)
        Me.btn_beköst_alleneu.TabIndex = 122
        Me.btn_beköst_alleneu.Text = "an"
        Me.btn_beköst_alleneu.ToolTip = "Pauschalen für den Reisezeitraum automatisch anlegen"
        '
        'btn_beköst_neu
        '
        Me.btn_beköst_neu.Image = CType(resources.GetObject("btn_beköst_neu.Image"), System.Drawing.Image)
        Me.btn_beköst_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_beköst_neu.Name = "btn_beköst_neu"
        Me.btn_beköst_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_beköst_neu.TabIndex = 121
        Me.btn_beköst_neu.Text = "n"
        Me.btn_beköst_neu.ToolTip = "Neue Pauschale anlegen"
        '
        'btn_ok_beköst_ret
        '
        Me.btn_ok_beköst_ret.Image = CType(resources.GetObject("btn_ok_beköst_ret.Image"), System.Drawing.Image)
        Me.btn_ok_beköst_ret.Location = New System.Drawing.Point(578, 417)
        Me.btn_ok_beköst_ret.Name = "btn_ok_beköst_ret"
        Me.btn_ok_beköst_ret.Size = New System.Drawing.Size(26, 28)
        Me.btn_ok_beköst_ret.TabIndex = 146
        Me.btn_ok_beköst_ret.ToolTip = "Beköstigungen speichern und zurück"
        '
        'btn_ok_beköst
        '
        Me.btn_ok_beköst.Image = CType(resources.GetObject("btn_ok_beköst.Image"), System.Drawing.Image)
        Me.btn_ok_beköst.Location = New System.Drawing.Point(630, 417)
        Me.btn_ok_beköst.Name = "btn_ok_beköst"
        Me.btn_ok_beköst.Size = New System.Drawing.Size(26, 28)
        Me.btn_ok_beköst.TabIndex = 145
        Me.btn_ok_beköst.ToolTip = "Beköstigungen speichern und weiter"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.BelegSpeichernSchließen)
        Me.TabPage6.Controls.Add(Me.btn_belege_ret)
        Me.TabPage6.Controls.Add(Me.btn_belege_weiter)
        Me.TabPage6.Controls.Add(Me.Belegfelder)
        Me.TabPage6.Controls.Add(Me.gcBelegeGrid)
        Me.TabPage6.Controls.Add(Me.gcBelegeTB)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(667, 479)
        Me.TabPage6.Text = "&Belege"
        '
        'BelegSpeichernSchließen
        '
        Me.BelegSpeichernSchließen.Enabled = False
        Me.BelegSpeichernSchließen.Image = CType(resources.GetObject("BelegSpeichernSchließen.Image"), System.Drawing.Image)
        Me.BelegSpeichernSchließen.Location = New System.Drawing.Point(604, 417)
        Me.BelegSpeichernSchließen.Name = "BelegSpeichernSchließen"
        Me.BelegSpeichernSchließen.Size = New System.Drawing.Size(26, 28)
        Me.BelegSpeichernSchließen.TabIndex = 149
        Me.BelegSpeichernSchließen.ToolTip = "Beleg speichern "
        '
        'btn_belege_ret
        '
        Me.btn_belege_ret.Image = CType(resources.GetObject("btn_belege_ret.Image"), System.Drawing.Image)
        Me.btn_belege_ret.Location = New System.Drawing.Point(578, 417)
        Me.btn_belege_ret.Name = "btn_belege_ret"
        Me.btn_belege_ret.Size = New System.Drawing.Size(26, 28)
        Me.btn_belege_ret.TabIndex = 148
        Me.btn_belege_ret.ToolTip = "Belege speichern und zurück"
        '
        'btn_belege_weiter
        '
        Me.btn_belege_weiter.Image = CType(resources.GetObject("btn_belege_weiter.Image"), System.Drawing.Image)
        Me.btn_belege_weiter.Location = New System.Drawing.Point(630, 417)
        Me.btn_belege_weiter.Name = "btn_belege_weiter"
        Me.btn_belege_weiter.Size = New System.Drawing.Size(26, 28)
        Me.btn_belege_weiter.TabIndex = 147
        Me.btn_belege_weiter.ToolTip = "Belege speichern und weiter"
        '
        'Belegfelder
        '
        Me.Belegfelder.Controls.Add(Me.Belegart)
        Me.Belegfelder.Controls.Add(Me.LabelControl7)
        Me.Belegfelder.Controls.Add(Me.LabelControl6)
        Me.Belegfelder.Controls.Add(Me.LabelControl4)
        Me.Belegfelder.Controls.Add(Me.ZwischensummeEUR)
        Me.Belegfelder.Controls.Add(Me.BruttoW)
        Me.Belegfelder.Controls.Add(Me.AbzugSonstigesW)
        Me.Belegfelder.Controls.Add(Me.AbzugFrühstückW)
        Me.Belegfelder.Controls.Add(Me.LabelControl5)
        Me.Belegfelder.Controls.Add(Me.Waehrung)
        Me.Belegfelder.Controls.Add(Me.Zahlung)
        Me.Belegfelder.Controls.Add(Me.Bemerkung)
        Me.Belegfelder.Controls.Add(Me.Label51)
        Me.Belegfelder.Controls.Add(Me.Netto)
        Me.Belegfelder.Controls.Add(Me.VorsteuerBetrag)
        Me.Belegfelder.Controls.Add(Me.Label43)
        Me.Belegfelder.Controls.Add(Me.VorsteuerProzent)
        Me.Belegfelder.Controls.Add(Me.Zwischensumme)
        Me.Belegfelder.Controls.Add(Me.FrühstückBerechnen)
        Me.Belegfelder.Controls.Add(Me.Brutto)
        Me.Belegfelder.Controls.Add(Me.Belegdatum)
        Me.Belegfelder.Controls.Add(Me.Belegnummer)
        Me.Belegfelder.Controls.Add(Me.Label27)
        Me.Belegfelder.Controls.Add(Me.Label26)
        Me.Belegfelder.Controls.Add(Me.Label25)
        Me.Belegfelder.Controls.Add(Me.Label24)
        Me.Belegfelder.Controls.Add(Me.LabelBrutto)
        Me.Belegfelder.Controls.Add(Me.Label23)
        Me.Belegfelder.Controls.Add(Me.Label20)
        Me.Belegfelder.Controls.Add(Me.Label17)
        Me.Belegfelder.Controls.Add(Me.Label19)
        Me.Belegfelder.Location = New System.Drawing.Point(387, 9)
        Me.Belegfelder.Name = "Belegfelder"
        Me.Belegfelder.Size = New System.Drawing.Size(269, 402)
        Me.Belegfelder.TabIndex = 116
        Me.Belegfelder.Text = "Belegdaten im Einzelnen"
        Me.Belegfelder.Visible = False
        '
        'Belegart
        '
        Me.Belegart.Location = New System.Drawing.Point(111, 77)
        Me.Belegart.Name = "Belegart"
        Me.Belegart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Belegart.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Belegart", 150, "Kostenart")})
        Me.Belegart.Properties.DisplayMember = "Belegart"
        Me.Belegart.Properties.NullText = "Kostenart wählen"
        Me.Belegart.Properties.PopupWidth = 230
        Me.Belegart.Properties.ValueMember = "Belegart"
        Me.Belegart.Size = New System.Drawing.Size(152, 20)
        Me.Belegart.TabIndex = 127
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(216, 286)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(7, 13)
        Me.LabelControl7.TabIndex = 148
        Me.LabelControl7.Text = "€"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(216, 260)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(7, 13)
        Me.LabelControl6.TabIndex = 147
        Me.LabelControl6.Text = "€"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(217, 234)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(7, 13)
        Me.LabelControl4.TabIndex = 146
        Me.LabelControl4.Text = "€"
        '
        'ZwischensummeEUR
        '
        Me.ZwischensummeEUR.EditValue = "0,00"
        Me.ZwischensummeEUR.Location = New System.Drawing.Point(111, 234)
        Me.ZwischensummeEUR.Name = "ZwischensummeEUR"
        Me.ZwischensummeEUR.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ZwischensummeEUR.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ZwischensummeEUR.Properties.DisplayFormat.FormatString = "n2"
        Me.ZwischensummeEUR.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ZwischensummeEUR.Properties.EditFormat.FormatString = "n2"
        Me.ZwischensummeEUR.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ZwischensummeEUR.Properties.Mask.EditMask = "c2"
        Me.ZwischensummeEUR.Properties.ReadOnly = True
        Me.ZwischensummeEUR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ZwischensummeEUR.Size = New System.Drawing.Size(102, 20)
        Me.ZwischensummeEUR.TabIndex = 145
        Me.ZwischensummeEUR.TabStop = False
        '
        'BruttoW
        '
        Me.BruttoW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BruttoW.Location = New System.Drawing.Point(111, 130)
        Me.BruttoW.Name = "BruttoW"
        Me.BruttoW.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.BruttoW.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BruttoW.Properties.DisplayFormat.FormatString = "n2"
        Me.BruttoW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BruttoW.Properties.EditFormat.FormatString = "n2"
        Me.BruttoW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BruttoW.Properties.ValidateOnEnterKey = True
        Me.BruttoW.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BruttoW.Size = New System.Drawing.Size(102, 20)
        Me.BruttoW.TabIndex = 129
        '
        'AbzugSonstigesW
        '
        Me.AbzugSonstigesW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AbzugSonstigesW.Location = New System.Drawing.Point(111, 182)
        Me.AbzugSonstigesW.Name = "AbzugSonstigesW"
        Me.AbzugSonstigesW.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.AbzugSonstigesW.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AbzugSonstigesW.Properties.DisplayFormat.FormatString = "n2"
        Me.AbzugSonstigesW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugSonstigesW.Properties.EditFormat.FormatString = "n2"
        Me.AbzugSonstigesW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugSonstigesW.Properties.ValidateOnEnterKey = True
        Me.AbzugSonstigesW.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugSonstigesW.Size = New System.Drawing.Size(102, 20)
        Me.AbzugSonstigesW.TabIndex = 132
        '
        'AbzugFrühstückW
        '
        Me.AbzugFrühstückW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AbzugFrühstückW.Location = New System.Drawing.Point(111, 156)
        Me.AbzugFrühstückW.Name = "AbzugFrühstückW"
        Me.AbzugFrühstückW.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.AbzugFrühstückW.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AbzugFrühstückW.Properties.DisplayFormat.FormatString = "n2"
        Me.AbzugFrühstückW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstückW.Properties.EditFormat.FormatString = "n2"
        Me.AbzugFrühstückW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AbzugFrühstückW.Properties.ValidateOnEnterKey = True
        Me.AbzugFrühstückW.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugFrühstückW.Size = New System.Drawing.Size(102, 20)
        Me.AbzugFrühstückW.TabIndex = 131
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseTextOptions = True
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl5.Location = New System.Drawing.Point(48, 234)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(57, 20)
        Me.LabelControl5.TabIndex = 144
        Me.LabelControl5.Text = "in EUR"
        '
        'Waehrung
        '
        Me.Waehrung.Location = New System.Drawing.Point(216, 208)
        Me.Waehrung.Name = "Waehrung"
        Me.Waehrung.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Waehrung.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Waehrung.Size = New System.Drawing.Size(47, 20)
        Me.Waehrung.TabIndex = 134
        '
        'Zahlung
        '
        Me.Zahlung.Location = New System.Drawing.Point(111, 103)
        Me.Zahlung.Name = "Zahlung"
        Me.Zahlung.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Zahlung.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Zahlungsart", 150, "Zahlungsart"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("_dienstlich", 80, "dienstlich")})
        Me.Zahlung.Properties.DisplayMember = "Zahlungsart"
        Me.Zahlung.Properties.NullText = "Zahlung wählen"
        Me.Zahlung.Properties.PopupWidth = 230
        Me.Zahlung.Properties.ValueMember = "Zahlungsart"
        Me.Zahlung.Size = New System.Drawing.Size(152, 20)
        Me.Zahlung.TabIndex = 128
        '
        'Bemerkung
        '
        Me.Bemerkung.Location = New System.Drawing.Point(48, 312)
        Me.Bemerkung.Name = "Bemerkung"
        Me.Bemerkung.Size = New System.Drawing.Size(215, 85)
        Me.Bemerkung.TabIndex = 136
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(5, 314)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(32, 17)
        Me.Label51.TabIndex = 138
        Me.Label51.Text = "Bem."
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Netto
        '
        Me.Netto.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Netto.Location = New System.Drawing.Point(111, 286)
        Me.Netto.Name = "Netto"
        Me.Netto.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.Netto.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Netto.Properties.DisplayFormat.FormatString = "n2"
        Me.Netto.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Netto.Properties.EditFormat.FormatString = "n2"
        Me.Netto.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Netto.Properties.ReadOnly = True
        Me.Netto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Netto.Size = New System.Drawing.Size(102, 20)
        Me.Netto.TabIndex = 136
        Me.Netto.TabStop = False
        '
        'VorsteuerBetrag
        '
        Me.VorsteuerBetrag.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.VorsteuerBetrag.Location = New System.Drawing.Point(111, 260)
        Me.VorsteuerBetrag.Name = "VorsteuerBetrag"
        Me.VorsteuerBetrag.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.VorsteuerBetrag.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.VorsteuerBetrag.Properties.DisplayFormat.FormatString = "n2"
        Me.VorsteuerBetrag.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.VorsteuerBetrag.Properties.EditFormat.FormatString = "n2"
        Me.VorsteuerBetrag.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.VorsteuerBetrag.Properties.ReadOnly = True
        Me.VorsteuerBetrag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.VorsteuerBetrag.Size = New System.Drawing.Size(102, 20)
        Me.VorsteuerBetrag.TabIndex = 135
        Me.VorsteuerBetrag.TabStop = False
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(88, 263)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(17, 19)
        Me.Label43.TabIndex = 134
        Me.Label43.Text = "%"
        '
        'VorsteuerProzent
        '
        Me.VorsteuerProzent.Location = New System.Drawing.Point(14, 260)
        Me.VorsteuerProzent.Name = "VorsteuerProzent"
        Me.VorsteuerProzent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.VorsteuerProzent.Size = New System.Drawing.Size(64, 20)
        Me.VorsteuerProzent.TabIndex = 135
        '
        'Zwischensumme
        '
        Me.Zwischensumme.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Zwischensumme.Location = New System.Drawing.Point(111, 208)
        Me.Zwischensumme.Name = "Zwischensumme"
        Me.Zwischensumme.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.Zwischensumme.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Zwischensumme.Properties.DisplayFormat.FormatString = "n2"
        Me.Zwischensumme.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Zwischensumme.Properties.EditFormat.FormatString = "n2"
        Me.Zwischensumme.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Zwischensumme.Properties.ReadOnly = True
        Me.Zwischensumme.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Zwischensumme.Size = New System.Drawing.Size(102, 20)
        Me.Zwischensumme.TabIndex = 133
        Me.Zwischensumme.TabStop = False
        '
        'FrühstückBerechnen
        '
        Me.FrühstückBerechnen.Location = New System.Drawing.Point(217, 129)
        Me.FrühstückBerechnen.Name = "FrühstückBerechnen"
        Me.FrühstückBerechnen.Size = New System.Drawing.Size(47, 21)
        Me.FrühstückBerechnen.TabIndex = 130
        Me.FrühstückBerechnen.TabStop = False
        Me.FrühstückBerechnen.Text = "..."
        Me.FrühstückBerechnen.ToolTip = "Berechnung der Belegzeit"
        '
        'Brutto
        '
        Me.Brutto.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Brutto.Location = New System.Drawing.Point(235, 231)
        Me.Brutto.Name = "Brutto"
        Me.Brutto.Properties.DisplayFormat.FormatString = "c2"
        Me.Brutto.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Brutto.Properties.EditFormat.FormatString = "n2"
        Me.Brutto.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Brutto.Properties.ReadOnly = True
        Me.Brutto.Properties.ValidateOnEnterKey = True
        Me.Brutto.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Brutto.Size = New System.Drawing.Size(22, 20)
        Me.Brutto.TabIndex = 128
        Me.Brutto.TabStop = False
        Me.Brutto.Visible = False
        '
        'Belegdatum
        '
        Me.Belegdatum.EditValue = Nothing
        Me.Belegdatum.Location = New System.Drawing.Point(111, 51)
        Me.Belegdatum.Name = "Belegdatum"
        Me.Belegdatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Belegdatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.Belegdatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Belegdatum.Size = New System.Drawing.Size(152, 20)
        Me.Belegdatum.TabIndex = 126
        '
        'Belegnummer
        '
        Me.Belegnummer.Location = New System.Drawing.Point(111, 25)
        Me.Belegnummer.Name = "Belegnummer"
        Me.Belegnummer.Size = New System.Drawing.Size(64, 20)
        Me.Belegnummer.TabIndex = 125
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(5, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(100, 17)
        Me.Label27.TabIndex = 123
        Me.Label27.Text = "Belegnummer"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(11, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(94, 18)
        Me.Label26.TabIndex = 122
        Me.Label26.Text = "Belegart"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(56, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(49, 17)
        Me.Label25.TabIndex = 121
        Me.Label25.Text = "Datum"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(0, 209)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(106, 19)
        Me.Label24.TabIndex = 120
        Me.Label24.Text = "Zwischensumme"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBrutto
        '
        Me.LabelBrutto.BackColor = System.Drawing.Color.Transparent
        Me.LabelBrutto.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBrutto.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBrutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelBrutto.Location = New System.Drawing.Point(24, 133)
        Me.LabelBrutto.Name = "LabelBrutto"
        Me.LabelBrutto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBrutto.Size = New System.Drawing.Size(81, 19)
        Me.LabelBrutto.TabIndex = 119
        Me.LabelBrutto.Text = "Brutto"
        Me.LabelBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 185)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(97, 18)
        Me.Label23.TabIndex = 118
        Me.Label23.Text = "- Sonst. Abzüge"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(11, 106)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(94, 18)
        Me.Label20.TabIndex = 117
        Me.Label20.Text = "Zahlungsart"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(24, 289)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(81, 18)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Netto"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 159)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(97, 18)
        Me.Label19.TabIndex = 114
        Me.Label19.Text = "- Verpflegung"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gcBelegeGrid
        '
        Me.gcBelegeGrid.Controls.Add(Me.BelegeGrid)
        Me.gcBelegeGrid.Location = New System.Drawing.Point(8, 43)
        Me.gcBelegeGrid.Name = "gcBelegeGrid"
        Me.gcBelegeGrid.Size = New System.Drawing.Size(375, 402)
        Me.gcBelegeGrid.TabIndex = 4
        Me.gcBelegeGrid.Text = "Belege"
        '
        'BelegeGrid
        '
        Me.BelegeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BelegeGrid.Location = New System.Drawing.Point(2, 22)
        Me.BelegeGrid.MainView = Me.BelegeGridView
        Me.BelegeGrid.Name = "BelegeGrid"
        Me.BelegeGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.MemoExBelegeBemerkung, Me.BelegeDateEdit, Me.RepBelegNr})
        Me.BelegeGrid.Size = New System.Drawing.Size(371, 378)
        Me.BelegeGrid.TabIndex = 0
        Me.BelegeGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BelegeGridView})
        '
        'BelegeGridView
        '
        Me.BelegeGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn44, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41, Me.GridColumn42, Me.GridColumn43, Me.colWaehrung, Me.colKurs, Me.colVorsteuerProzentAbzug})
        Me.BelegeGridView.GridControl = Me.BelegeGrid
        Me.BelegeGridView.Name = "BelegeGridView"
        Me.BelegeGridView.OptionsCustomization.AllowGroup = False
        Me.BelegeGridView.OptionsView.EnableAppearanceOddRow = True
        Me.BelegeGridView.OptionsView.ShowFooter = True
        Me.BelegeGridView.OptionsView.ShowGroupPanel = False
        Me.BelegeGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn11, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Nr"
        Me.GridColumn11.FieldName = "Belegnummer"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowFocus = False
        Me.GridColumn11.OptionsColumn.AllowMove = False
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.OptionsFilter.AllowFilter = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 0
        Me.GridColumn11.Width = 42
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Datum"
        Me.GridColumn12.ColumnEdit = Me.BelegeDateEdit
        Me.GridColumn12.FieldName = "Datum"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.OptionsColumn.AllowFocus = False
        Me.GridColumn12.OptionsColumn.AllowMove = False
        Me.GridColumn12.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn12.OptionsFilter.AllowFilter = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 1
        Me.GridColumn12.Width = 70
        '
        'BelegeDateEdit
        '
        Me.BelegeDateEdit.AutoHeight = False
        Me.BelegeDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BelegeDateEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BelegeDateEdit.Name = "BelegeDateEdit"
        Me.BelegeDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Art"
        Me.GridColumn13.FieldName = "Art"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowFocus = False
        Me.GridColumn13.OptionsColumn.AllowMove = False
        Me.GridColumn13.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn13.OptionsFilter.AllowFilter = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        Me.GridColumn13.Width = 66
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Betrag EUR"
        Me.GridColumn14.DisplayFormat.FormatString = "n"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "BetragBrutto"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.AllowMove = False
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
    End Sub

#End Region

End Class
