Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.MitarbeiterBarEditEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("MitarbeiterBarEditEdit.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("MitarbeiterBarEditEdit.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", Nothing, Nothing, True)})
        Me.MitarbeiterBarEditEdit.Name = "MitarbeiterBarEditEdit"
        Me.MitarbeiterBarEditEdit.NullText = "bitte wählen"
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        Me.RepositoryItemCheckedComboBoxEdit1.AutoHeight = False
        Me.RepositoryItemCheckedComboBoxEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCheckedComboBoxEdit1.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("alle", System.Windows.Forms.CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("bezahlt", System.Windows.Forms.CheckState.Checked), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("offen", System.Windows.Forms.CheckState.Checked)})
        Me.RepositoryItemCheckedComboBoxEdit1.Name = "RepositoryItemCheckedComboBoxEdit1"
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemMemoEdit1.AllowFocused = False
        Me.RepositoryItemMemoEdit1.AppearanceReadOnly.Options.UseTextOptions = True
        Me.RepositoryItemMemoEdit1.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemMemoEdit1.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        Me.RepositoryItemMemoEdit1.ReadOnly = True
        Me.RibbonStatusBar1.ItemLinks.Add(Me.StatusButton)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.StatusText, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.StatusLogin, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.StatusDatum, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.StatusZeit, True)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 543)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(1112, 23)
        Me.BarLargeButton_neuereise.Caption = "Neue Reise"
        Me.BarLargeButton_neuereise.Glyph = My.Resources.Resources._new
        Me.BarLargeButton_neuereise.Hint = "Neue Reise anlegen"
        Me.BarLargeButton_neuereise.Id = 2
        Me.BarLargeButton_neuereise.Name = "BarLargeButton_neuereise"
        Me.BarLargeButton_neuereise.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.Images24.ImageStream = CType(resources.GetObject("Images24.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images24.TransparentColor = System.Drawing.Color.Magenta
        Me.Images24.Images.SetKeyName(0, "")
        Me.Images24.Images.SetKeyName(1, "")
        Me.Images24.Images.SetKeyName(2, "")
        Me.Images24.Images.SetKeyName(3, "")
        Me.Images24.Images.SetKeyName(4, "")
        Me.Images24.Images.SetKeyName(5, "")
        Me.Images24.Images.SetKeyName(6, "")
        Me.Images24.Images.SetKeyName(7, "")
        Me.Images24.Images.SetKeyName(8, "")
        Me.Images24.Images.SetKeyName(9, "")
        Me.Images24.Images.SetKeyName(10, "")
        Me.Images24.Images.SetKeyName(11, "")
        Me.Images24.Images.SetKeyName(12, "")
        '
        'PanelControl2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl2, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.Controls.Add(Me.PanelControl13)
        Me.PanelControl2.Controls.Add(Me.PictureEdit1)
        Me.PanelControl2.Controls.Add(Me.Label_ProgVersion)
        Me.PanelControl2.Controls.Add(Me.lblProgrammversion)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 465)
        Me.PanelControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.PanelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1112, 78)
        Me.PanelControl2.TabIndex = 5
        '
        'PanelControl13
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl13, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl13.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl13.Appearance.Options.UseBackColor = True
        Me.PanelControl13.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl13.Controls.Add(Me.PictureEdit2)
        Me.PanelControl13.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl13.Location = New System.Drawing.Point(777, 3)
        Me.PanelControl13.Name = "PanelControl13"
        Me.PanelControl13.Size = New System.Drawing.Size(332, 72)
        Me.PanelControl13.TabIndex = 4
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.NullText = "Kein Logo vorhanden"
        Me.PictureEdit2.Properties.ShowMenu = False
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit2.Size = New System.Drawing.Size(330, 70)
        Me.PictureEdit2.TabIndex = 1
        Me.PictureEdit2.Visible = False
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = resources.GetObject("PictureEdit1.EditValue")
        Me.PictureEdit1.Location = New System.Drawing.Point(4, 3)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.NullText = "Keine Bilddaten"
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Size = New System.Drawing.Size(330, 70)
        Me.PictureEdit1.TabIndex = 0
        '
        'Label_ProgVersion
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.Label_ProgVersion, DevExpress.Utils.DefaultBoolean.[Default])
        Me.Label_ProgVersion.BackColor = System.Drawing.Color.Transparent
        Me.Label_ProgVersion.Location = New System.Drawing.Point(240, 11)
        Me.Label_ProgVersion.Name = "Label_ProgVersion"
        Me.Label_ProgVersion.Size = New System.Drawing.Size(24, 17)
        Me.Label_ProgVersion.TabIndex = 1
        Me.Label_ProgVersion.Visible = False
        '
        'lblProgrammversion
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.lblProgrammversion, DevExpress.Utils.DefaultBoolean.[Default])
        Me.lblProgrammversion.BackColor = System.Drawing.Color.Transparent
        Me.lblProgrammversion.Location = New System.Drawing.Point(240, 29)
        Me.lblProgrammversion.Name = "lblProgrammversion"
        Me.lblProgrammversion.Size = New System.Drawing.Size(24, 17)
        Me.lblProgrammversion.TabIndex = 2
        Me.lblProgrammversion.Visible = False
        '
        'PanelControl3
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl3, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl3.Controls.Add(Me.PanelControl4)
        Me.PanelControl3.Controls.Add(Me.AntragsPanel)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 148)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1112, 317)
        Me.PanelControl3.TabIndex = 7
        '
        'PanelControl4
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl4, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl4.Controls.Add(Me.GridControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1108, 114)
        Me.PanelControl4.TabIndex = 6
        '
        'AntragsPanel
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.AntragsPanel, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AntragsPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[NoBorder]
        Me.AntragsPanel.Controls.Add(Me.GroupControl1)
        Me.AntragsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AntragsPanel.Location = New System.Drawing.Point(2, 116)
        Me.AntragsPanel.Name = "AntragsPanel"
        Me.AntragsPanel.Size = New System.Drawing.Size(1108, 199)
        Me.AntragsPanel.TabIndex = 5
        Me.AntragsPanel.Visible = False
        '
        'GroupControl1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.GroupControl1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.GroupControl1.Controls.Add(Me.PanelControl5)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1108, 199)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Anträge auf Reisekostenabrechnungen"
        '
        'PanelControl5
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.PanelControl5, DevExpress.Utils.DefaultBoolean.[Default])
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[NoBorder]
        Me.PanelControl5.Controls.Add(Me.GridControl2)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(2, 22)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(1104, 175)
        Me.PanelControl5.TabIndex = 7
        '
        'GridControl2
        '
        Me.GridControl2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl2.Location = New System.Drawing.Point(0, 0)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit1, Me.RepositoryItemTextEdit3})
        Me.GridControl2.Size = New System.Drawing.Size(1104, 175)
        Me.GridControl2.TabIndex = 5
        Me.GridControl2.UseEmbeddedNavigator = True
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'ContextMenuStrip1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ContextMenuStrip1, DevExpress.Utils.DefaultBoolean.[Default])
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cont_antrag_neu, Me.Cont_antrag_öffnen, Me.Cont_antrag_löschen})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 70)
        '
        'cont_antrag_neu
        '
        Me.cont_antrag_neu.Image = My.Resources.Resources._new
        Me.cont_antrag_neu.Name = "cont_antrag_neu"
        Me.cont_antrag_neu.Size = New System.Drawing.Size(204, 22)
        Me.cont_antrag_neu.Text = "Neuen Antrag erstellen..."
        '
        'Cont_antrag_öffnen
        '
        Me.Cont_antrag_öffnen.Image = My.Resources.Resources.edit
        Me.Cont_antrag_öffnen.Name = "Cont_antrag_öffnen"
        Me.Cont_antrag_öffnen.Size = New System.Drawing.Size(204, 22)
        Me.Cont_antrag_öffnen.Text = "Antrag öffnen..."
        '
        'Cont_antrag_löschen
        '
        Me.Cont_antrag_löschen.Image = My.Resources.Resources.delete
        Me.Cont_antrag_löschen.Name = "Cont_antrag_löschen"
        Me.Cont_antrag_löschen.Size = New System.Drawing.Size(204, 22)
        Me.Cont_antrag_löschen.Text = "Antrag löschen"
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn15, Me.GridColumn6, Me.GridColumn17, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13})
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Images = Me.GridIcons
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsLayout.Columns.StoreAllOptions = True
        Me.GridView2.OptionsLayout.Columns.StoreAppearance = True
        Me.GridView2.OptionsLayout.StoreAllOptions = True
        Me.GridView2.OptionsLayout.StoreAppearance = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn7, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Reisender"
        Me.GridColumn5.FieldName = "Reisender"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 179
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "von"
        Me.GridColumn15.DisplayFormat.FormatString = "g"
        Me.GridColumn15.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn15.FieldName = "BeginnKomp"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowFocus = False
        Me.GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        Me.GridColumn15.Width = 115
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "von"
        Me.GridColumn6.FieldName = "BeginnKomp"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.Width = 74
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "bis"
        Me.GridColumn17.DisplayFormat.FormatString = "g"
        Me.GridColumn17.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn17.FieldName = "EndeKomp"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.AllowFocus = False
        Me.GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 2
        Me.GridColumn17.Width = 115
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "bis"
        Me.GridColumn7.FieldName = "EndeDatum"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowFocus = False
        Me.GridColumn7.Width = 74
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Start"
        Me.GridColumn8.FieldName = "Startort"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowFocus = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 3
        Me.GridColumn8.Width = 113
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Ziel"
        Me.GridColumn9.FieldName = "Zielort"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowFocus = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 4
        Me.GridColumn9.Width = 113
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.Caption = "Kosten"
        Me.GridColumn10.DisplayFormat.FormatString = "c"
        Me.GridColumn10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn10.FieldName = "Kosten"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.SummaryItem.DisplayFormat = "Summe: {0:c}"
        Me.GridColumn10.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 5
        Me.GridColumn10.Width = 105
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Status"
        Me.GridColumn11.FieldName = "Status"
        Me.GridColumn11.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowFocus = False
        Me.GridColumn11.OptionsColumn.AllowIncrementalSearch = False
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.OptionsFilter.AllowFilter = False
        Me.GridColumn11.ToolTip = "Antragsstatus"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 6
        Me.GridColumn11.Width = 87
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "AntragsID"
        Me.GridColumn12.FieldName = "x_guid"
        Me.GridColumn12.Name = "GridColumn12"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "ReiseID"
        Me.GridColumn13.FieldName = "ReiseID"
        Me.GridColumn13.Name = "GridColumn13"
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit2.PictureChecked"), System.Drawing.Image)
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit3.PictureChecked"), System.Drawing.Image)
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit1.PictureChecked"), System.Drawing.Image)
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'timer
        '
        Me.timer.Enabled = True
        Me.timer.Interval = 1000
        '
        'ntfSysteminfo
        '
        Me.ntfSysteminfo.Icon = CType(resources.GetObject("ntfSysteminfo.Icon"), System.Drawing.Icon)
        Me.ntfSysteminfo.Text = "GalraLix Reisekosten"
        '
        'DefaultToolTipController1
        '
        Me.DefaultToolTipController1.DefaultController.AutoPopDelay = 10000
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_Dat_neu)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_Dat_open)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_stamm_firma)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_Dat_saveas)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarLargeButton_reload, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_Hilfe_Login)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_last1, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_last2)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_last3)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_last4)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButton_Dat_close, True)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Datei"
        '
        'Form1
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me, DevExpress.Utils.DefaultBoolean.[Default])
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1112, 566)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Form1"
        Me.Ribbon = Me.RibbonControl1
        Me.StatusBar = Me.RibbonStatusBar1
        Me.Text = "solvero Reisekosten"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepTextFirma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTextBarMitarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GesperrtCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportFibuCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuFW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuHilfe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuReisende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuZahlstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MitarbeiterBarEditEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl13.ResumeLayout(False)
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.AntragsPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AntragsPanel.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
