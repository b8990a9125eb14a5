Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
        '
        'Label6
        '
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Eigentümer"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(40, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(80, 18)
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "Kennzeichen"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", CType(8.0!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(40, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(80, 17)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "Fahrzeugart"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btn_save_pauschalen)
        Me.TabPage4.Controls.Add(Me.btn_ok_pauschalen_ret)
        Me.TabPage4.Controls.Add(Me.btn_ok_pauschalen)
        Me.TabPage4.Controls.Add(Me.Picture1)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Label50)
        Me.TabPage4.Controls.Add(Me.PauschalenGroup)
        Me.TabPage4.Controls.Add(Me.GroupControl11)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(667, 479)
        Me.TabPage4.Text = "&Pauschalen"
        '
        'btn_save_pauschalen
        '
        Me.btn_save_pauschalen.Image = CType(resources.GetObject("btn_save_pauschalen.Image"), System.Drawing.Image)
        Me.btn_save_pauschalen.Location = New System.Drawing.Point(604, 417)
        Me.btn_save_pauschalen.Name = "btn_save_pauschalen"
        Me.btn_save_pauschalen.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_pauschalen.TabIndex = 152
        Me.btn_save_pauschalen.ToolTip = "Pauschalen speichern"
        '
        'btn_ok_pauschalen_ret
        '
        Me.btn_ok_pauschalen_ret.Image = CType(resources.GetObject("btn_ok_pauschalen_ret.Image"), System.Drawing.Image)
        Me.btn_ok_pauschalen_ret.Location = New System.Drawing.Point(578, 417)
        Me.btn_ok_pauschalen_ret.Name = "btn_ok_pauschalen_ret"
        Me.btn_ok_pauschalen_ret.Size = New System.Drawing.Size(26, 28)
        Me.btn_ok_pauschalen_ret.TabIndex = 126
        Me.btn_ok_pauschalen_ret.ToolTip = "Pauschalen speichern und zurück"
        '
        'btn_ok_pauschalen
        '
        Me.btn_ok_pauschalen.Image = CType(resources.GetObject("btn_ok_pauschalen.Image"), System.Drawing.Image)
        Me.btn_ok_pauschalen.Location = New System.Drawing.Point(630, 417)
        Me.btn_ok_pauschalen.Name = "btn_ok_pauschalen"
        Me.btn_ok_pauschalen.Size = New System.Drawing.Size(26, 28)
        Me.btn_ok_pauschalen.TabIndex = 121
        Me.btn_ok_pauschalen.ToolTip = "Pauschalen speichern und weiter"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(189, 417)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(17, 18)
        Me.Picture1.TabIndex = 118
        Me.Picture1.TabStop = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(5, 417)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(184, 18)
        Me.Label21.TabIndex = 120
        Me.Label21.Text = "Alle Übernachtungen, die mit einem"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(224, 417)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(320, 18)
        Me.Label50.TabIndex = 119
        Me.Label50.Text = "markiert sind, werden bei der Berechnung nicht berücksichtigt."
        '
        'PauschalenGroup
        '
        Me.PauschalenGroup.Controls.Add(Me.PauschalenGrid)
        Me.PauschalenGroup.Location = New System.Drawing.Point(8, 43)
        Me.PauschalenGroup.Name = "PauschalenGroup"
        Me.PauschalenGroup.Size = New System.Drawing.Size(648, 368)
        Me.PauschalenGroup.TabIndex = 1
        Me.PauschalenGroup.Text = "Pauschalen"
        '
        'PauschalenGrid
        '
        Me.PauschalenGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.EndEdit.Enabled = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.PauschalenGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.PauschalenGrid.Location = New System.Drawing.Point(2, 22)
        Me.PauschalenGrid.MainView = Me.PauschalenGridView
        Me.PauschalenGrid.Name = "PauschalenGrid"
        Me.PauschalenGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PauschalenLandLookUp1, Me.PauschalenDateEdit1, Me.PauschalenCheckEdit1})
        Me.PauschalenGrid.Size = New System.Drawing.Size(644, 344)
        Me.PauschalenGrid.TabIndex = 0
        Me.PauschalenGrid.UseEmbeddedNavigator = True
        Me.PauschalenGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PauschalenGridView})
        '
        'PauschalenGridView
        '
        Me.PauschalenGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDatum, Me.colStunden, Me.colLandID, Me.colVerpflegung, Me.colÜbernachtung, Me.colAktiv, Me.colVerpflegbest, Me.colÜbernachtoffiz, Me.colVerpflegungdirekt, Me.colID, Me.colReiseID, Me.colPauschKuerzung})
        Me.PauschalenGridView.GridControl = Me.PauschalenGrid
        Me.PauschalenGridView.Name = "PauschalenGridView"
        Me.PauschalenGridView.OptionsCustomization.AllowGroup = False
        Me.PauschalenGridView.OptionsView.EnableAppearanceOddRow = True
        Me.PauschalenGridView.OptionsView.ShowGroupPanel = False
        Me.PauschalenGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colDatum, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colDatum
        '
        Me.colDatum.Caption = "Datum"
        Me.colDatum.ColumnEdit = Me.PauschalenDateEdit1
        Me.colDatum.DisplayFormat.FormatString = "d"
        Me.colDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colDatum.FieldName = "Datum"
        Me.colDatum.Name = "colDatum"
        Me.colDatum.OptionsColumn.AllowMove = False
        Me.colDatum.OptionsColumn.FixedWidth = True
        Me.colDatum.OptionsColumn.ShowInCustomizationForm = False
        Me.colDatum.OptionsFilter.AllowFilter = False
        Me.colDatum.Visible = True
        Me.colDatum.VisibleIndex = 0
        Me.colDatum.Width = 90
        '
        'PauschalenDateEdit1
        '
        Me.PauschalenDateEdit1.AutoHeight = False
        Me.PauschalenDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PauschalenDateEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.PauschalenDateEdit1.Name = "PauschalenDateEdit1"
        Me.PauschalenDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'colStunden
        '
        Me.colStunden.AppearanceCell.Options.UseTextOptions = True
        Me.colStunden.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStunden.Caption = "Stunden"
        Me.colStunden.DisplayFormat.FormatString = "n"
        Me.colStunden.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colStunden.FieldName = "AnzahlStunden"
        Me.colStunden.Name = "colStunden"
        Me.colStunden.OptionsColumn.AllowEdit = False
        Me.colStunden.OptionsColumn.AllowFocus = False
        Me.colStunden.OptionsColumn.AllowMove = False
        Me.colStunden.OptionsColumn.FixedWidth = True
        Me.colStunden.OptionsColumn.ShowInCustomizationForm = False
        Me.colStunden.OptionsFilter.AllowFilter = False
        Me.colStunden.Visible = True
        Me.colStunden.VisibleIndex = 1
        Me.colStunden.Width = 55
        '
        'colLandID
        '
        Me.colLandID.Caption = "Land"
        Me.colLandID.ColumnEdit = Me.PauschalenLandLookUp1
        Me.colLandID.FieldName = "LandID"
        Me.colLandID.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.colLandID.Name = "colLandID"
        Me.colLandID.OptionsColumn.AllowMove = False
        Me.colLandID.OptionsColumn.ShowInCustomizationForm = False
        Me.colLandID.OptionsFilter.AllowFilter = False
        Me.colLandID.Visible = True
        Me.colLandID.VisibleIndex = 2
        Me.colLandID.Width = 150
        '
        'PauschalenLandLookUp1
        '
        Me.PauschalenLandLookUp1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PauschalenLandLookUp1.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 150, "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.PauschalenLandLookUp1.DisplayMember = "Name"
        Me.PauschalenLandLookUp1.Name = "PauschalenLandLookUp1"
        Me.PauschalenLandLookUp1.NullText = "Bitte wählen Sie ein Land"
        Me.PauschalenLandLookUp1.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.DoubleClick
        Me.PauschalenLandLookUp1.ValueMember = "LandID"
        '
        'colVerpflegung
        '
        Me.colVerpflegung.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.colVerpflegung.AppearanceCell.Options.UseBackColor = True
        Me.colVerpflegung.Caption = "Verpflegung"
        Me.colVerpflegung.DisplayFormat.FormatString = "c"
        Me.colVerpflegung.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colVerpflegung.FieldName = "Verpflegungspauschale"
        Me.colVerpflegung.Name = "colVerpflegung"
        Me.colVerpflegung.OptionsColumn.AllowMove = False
        Me.colVerpflegung.OptionsColumn.ShowInCustomizationForm = False
        Me.colVerpflegung.OptionsFilter.AllowFilter = False
        Me.colVerpflegung.Visible = True
        Me.colVerpflegung.VisibleIndex = 3
        Me.colVerpflegung.Width = 92
        '
        'colÜbernachtung
        '
        Me.colÜbernachtung.AppearanceCell.BackColor = System.Drawing.Color.Silver
        Me.colÜbernachtung.AppearanceCell.Options.UseBackColor = True
        Me.colÜbernachtung.Caption = "Übernachtung"
        Me.colÜbernachtung.DisplayFormat.FormatString = "c"
        Me.colÜbernachtung.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colÜbernachtung.FieldName = "Übernachtungspauschale"
        Me.colÜbernachtung.Name = "colÜbernachtung"
        Me.colÜbernachtung.OptionsColumn.AllowEdit = False
        Me.colÜbernachtung.OptionsColumn.AllowFocus = False
        Me.colÜbernachtung.OptionsColumn.AllowMove = False
        Me.colÜbernachtung.OptionsColumn.ShowInCustomizationForm = False
        Me.colÜbernachtung.OptionsFilter.AllowFilter = False
        Me.colÜbernachtung.Visible = True
        Me.colÜbernachtung.VisibleIndex = 5
        Me.colÜbernachtung.Width = 94
        '
        'colAktiv
        '
        Me.colAktiv.AppearanceCell.BackColor = System.Drawing.Color.Silver
        Me.colAktiv.AppearanceCell.Options.UseBackColor = True
        Me.colAktiv.Caption = "Aktiv"
        Me.colAktiv.ColumnEdit = Me.PauschalenCheckEdit1
        Me.colAktiv.FieldName = "inaktiv"
        Me.colAktiv.Name = "colAktiv"
        Me.colAktiv.OptionsColumn.AllowMove = False
        Me.colAktiv.OptionsColumn.FixedWidth = True
        Me.colAktiv.OptionsColumn.ShowInCustomizationForm = False
        Me.colAktiv.OptionsFilter.AllowFilter = False
        Me.colAktiv.ToolTip = "Übernachtungskostenpauschale deaktivieren"
        Me.colAktiv.Visible = True
        Me.colAktiv.VisibleIndex = 6
        Me.colAktiv.Width = 50
        '
        'PauschalenCheckEdit1
        '
        Me.PauschalenCheckEdit1.AutoHeight = False
        Me.PauschalenCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.PauschalenCheckEdit1.Name = "PauschalenCheckEdit1"
        Me.PauschalenCheckEdit1.PictureChecked = CType(resources.GetObject("PauschalenCheckEdit1.PictureChecked"), System.Drawing.Image)
        Me.PauschalenCheckEdit1.PictureUnchecked = My.Resources.Resources.tick_green
        '
        'colVerpflegbest
        '
        Me.colVerpflegbest.Caption = "Verpflegungbest"
        Me.colVerpflegbest.DisplayFormat.FormatString = "c"
        Me.colVerpflegbest.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colVerpflegbest.FieldName = "VerpflegungPauschalbesteuert"
        Me.colVerpflegbest.Name = "colVerpflegbest"
        Me.colVerpflegbest.OptionsColumn.AllowEdit = False
        Me.colVerpflegbest.OptionsColumn.AllowFocus = False
        Me.colVerpflegbest.OptionsColumn.AllowMove = False
        Me.colVerpflegbest.OptionsColumn.ShowInCustomizationForm = False
        Me.colVerpflegbest.OptionsFilter.AllowFilter = False
        Me.colVerpflegbest.Width = 85
        '
        'colÜbernachtoffiz
        '
        Me.colÜbernachtoffiz.Caption = "ÜbernachtungOffiziell"
        Me.colÜbernachtoffiz.DisplayFormat.FormatString = "c"
        Me.colÜbernachtoffiz.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colÜbernachtoffiz.FieldName = "ÜbernachtungspauschaleOffiziell"
        Me.colÜbernachtoffiz.Name = "colÜbernachtoffiz"
        Me.colÜbernachtoffiz.OptionsColumn.AllowEdit = False
        Me.colÜbernachtoffiz.OptionsColumn.AllowFocus = False
        Me.colÜbernachtoffiz.OptionsColumn.AllowMove = False
        Me.colÜbernachtoffiz.OptionsColumn.ShowInCustomizationForm = False
        Me.colÜbernachtoffiz.OptionsFilter.AllowFilter = False
        '
        'colVerpflegungdirekt
        '
        Me.colVerpflegungdirekt.Caption = "VerpflegungDirekt"
        Me.colVerpflegungdirekt.DisplayFormat.FormatString = "c"
        Me.colVerpflegungdirekt.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colVerpflegungdirekt.FieldName = "VerpflegungDirektbesteuert"
        Me.colVerpflegungdirekt.Name = "colVerpflegungdirekt"
        Me.colVerpflegungdirekt.OptionsColumn.AllowEdit = False
        Me.colVerpflegungdirekt.OptionsColumn.AllowFocus = False
        Me.colVerpflegungdirekt.OptionsColumn.AllowMove = False
        Me.colVerpflegungdirekt.OptionsColumn.ShowInCustomizationForm = False
        Me.colVerpflegungdirekt.OptionsFilter.AllowFilter = False
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.AllowEdit = False
        Me.colID.OptionsColumn.AllowFocus = False
        Me.colID.OptionsColumn.AllowMove = False
        Me.colID.OptionsColumn.ShowInCustomizationForm = False
        Me.colID.OptionsFilter.AllowFilter = False
        '
        'colReiseID
        '
        Me.colReiseID.Caption = "ReiseID"
        Me.colReiseID.FieldName = "ReiseID"
        Me.colReiseID.Name = "colReiseID"
        Me.colReiseID.OptionsColumn.AllowEdit = False
        Me.colReiseID.OptionsColumn.AllowFocus = False
        Me.colReiseID.OptionsColumn.AllowMove = False
        Me.colReiseID.OptionsColumn.ShowInCustomizationForm = False
        Me.colReiseID.OptionsFilter.AllowFilter = False
        '
        'colPauschKuerzung
        '
        Me.colPauschKuerzung.AppearanceCell.Options.UseBackColor = True
        Me.colPauschKuerzung.Caption = "Verpfl. Kürzung"
        Me.colPauschKuerzung.DisplayFormat.FormatString = "c"
        Me.colPauschKuerzung.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPauschKuerzung.FieldName = "VerpflPauschKuerzung"
        Me.colPauschKuerzung.Name = "colPauschKuerzung"
        Me.colPauschKuerzung.OptionsColumn.AllowEdit = False
        Me.colPauschKuerzung.OptionsColumn.AllowMove = False
        Me.colPauschKuerzung.OptionsColumn.ShowInCustomizationForm = False
        Me.colPauschKuerzung.OptionsFilter.AllowFilter = False
        Me.colPauschKuerzung.Visible = True
        Me.colPauschKuerzung.VisibleIndex = 4
        Me.colPauschKuerzung.Width = 92
        '
        'GroupControl11
        '
        Me.GroupControl11.Controls.Add(Me.AuswahlLand)
        Me.GroupControl11.Controls.Add(Me.btn_psch_deletealle)
        Me.GroupControl11.Controls.Add(Me.btn_psch_delete)
        Me.GroupControl11.Controls.Add(Me.btn_psch_alleneu)
        Me.GroupControl11.Controls.Add(Me.btn_psch_neu)
        Me.GroupControl11.Controls.Add(Me.Label28)
        Me.GroupControl11.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl11.Name = "GroupControl11"
        Me.GroupControl11.ShowCaption = False
        Me.GroupControl11.Size = New System.Drawing.Size(648, 34)
        Me.GroupControl11.TabIndex = 0
        Me.GroupControl11.Text = "GroupControl11"
        '
        'AuswahlLand
        '
        Me.AuswahlLand.Location = New System.Drawing.Point(448, 5)
        Me.AuswahlLand.Name = "AuswahlLand"
        Me.AuswahlLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AuswahlLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 192, "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.AuswahlLand.Properties.DisplayMember = "Name"
        Me.AuswahlLand.Properties.NullText = "Land auswählen"
        Me.AuswahlLand.Properties.PopupWidth = 192
        Me.AuswahlLand.Properties.ValueMember = "LandID"
        Me.AuswahlLand.Size = New System.Drawing.Size(192, 20)
        Me.AuswahlLand.TabIndex = 121
        Me.AuswahlLand.Visible = False
        '
        'btn_psch_deletealle
        '
        Me.btn_psch_deletealle.Image = CType(resources.GetObject("btn_psch_deletealle.Image"), System.Drawing.Image)
        Me.btn_psch_deletealle.Location = New System.Drawing.Point(104, 3)
        Me.btn_psch_deletealle.Name = "btn_psch_deletealle"
        Me.btn_psch_deletealle.Size = New System.Drawing.Size(26, 28)
        Me.btn_psch_deletealle.TabIndex = 120
        Me.btn_psch_deletealle.Text = "al"
        Me.btn_psch_deletealle.ToolTip = "Alle Pauschalen löschen"
        '
        'btn_psch_delete
        '
        Me.btn_psch_delete.Image = CType(resources.GetObject("btn_psch_delete.Image"), System.Drawing.Image)
        Me.btn_psch_delete.ImageList = Me.ImageList1
        Me.btn_psch_delete.Location = New System.Drawing.Point(72, 3)
        Me.btn_psch_delete.Name = "btn_psch_delete"
        Me.btn_psch_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_psch_delete.TabIndex = 119
        Me.btn_psch_delete.Text = "l"
        Me.btn_psch_delete.ToolTip = "Aktive Pauschale löschen"
        '
        'btn_psch_alleneu
        '
        Me.btn_psch_alleneu.Image = CType(resources.GetObject("btn_psch_alleneu.Image"), System.Drawing.Image)
        Me.btn_psch_alleneu.Location = New System.Drawing.Point(40, 3)
        Me.btn_psch_alleneu.Name = "btn_psch_alleneu"
        Me.btn_psch_alleneu.Size = New System.Drawing.Size(26, 28)
        Me.btn_psch_alleneu.TabIndex = 118
        Me.btn_psch_alleneu.Text = "an"
        Me.btn_psch_alleneu.ToolTip = "Pauschalen für den Reisezeitraum automatisch anlegen"
        '
        'btn_psch_neu
        '
        Me.btn_psch_neu.Image = CType(resources.GetObject("btn_psch_neu.Image"), System.Drawing.Image)
        Me.btn_psch_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_psch_neu.Name = "btn_psch_neu"
        Me.btn_psch_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_psch_neu.TabIndex = 117
        Me.btn_psch_neu.Text = "n"
        Me.btn_psch_neu.ToolTip = "Neue Pauschale anlegen"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(326, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(116, 18)
        Me.Label28.TabIndex = 115
        Me.Label28.Text = "Vorgabe für Land"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label28.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.LabelControl3)
        Me.TabPage5.Controls.Add(Me.LabelControl2)
        Me.TabPage5.Controls.Add(Me.btn_beköst_save)
        Me.TabPage5.Controls.Add(Me.GesamtZuVerrechnen)
        Me.TabPage5.Controls.Add(Me.GesamtSachbezüge)
        Me.TabPage5.Controls.Add(Me.SummeAbendessen)
        Me.TabPage5.Controls.Add(Me.SummeAbendessenSachbezug)
        Me.TabPage5.Controls.Add(Me.SummeMittagessen)
        Me.TabPage5.Controls.Add(Me.SummeMittagessenSachbezug)
        Me.TabPage5.Controls.Add(Me.SummeFrühstück)
        Me.TabPage5.Controls.Add(Me.Label46)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.SummeFrühstückSachbezug)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.Label45)
        Me.TabPage5.Controls.Add(Me.GroupControl13)
        Me.TabPage5.Controls.Add(Me.GroupControl14)
        Me.TabPage5.Controls.Add(Me.btn_ok_beköst_ret)
        Me.TabPage5.Controls.Add(Me.btn_ok_beköst)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(667, 479)
        Me.TabPage5.Text = "übliche Be&köstigung"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(8, 417)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl3.TabIndex = 153
        Me.LabelControl3.Text = "Hinweis:"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 432)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(532, 26)
        Me.LabelControl2.TabIndex = 152
        Me.LabelControl2.Text = "Eine übliche Beköstigung liegt nur dann vor, wenn der tatsächliche Wert der Mahlze" & _
            "it 60 EUR (bis 2013 40 EUR)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nicht übersteigt."
        '
        'btn_beköst_save
        '
        Me.btn_beköst_save.Image = CType(resources.GetObject("btn_beköst_save.Image"), System.Drawing.Image)
        Me.btn_beköst_save.Location = New System.Drawing.Point(604, 417)
        Me.btn_beköst_save.Name = "btn_beköst_save"
        Me.btn_beköst_save.Size = New System.Drawing.Size(26, 28)
        Me.btn_beköst_save.TabIndex = 151
        Me.btn_beköst_save.ToolTip = "Beköstigungen speichern"
        '
        'GesamtZuVerrechnen
        '
        Me.GesamtZuVerrechnen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GesamtZuVerrechnen.Location = New System.Drawing.Point(556, 365)
        Me.GesamtZuVerrechnen.Name = "GesamtZuVerrechnen"
        Me.GesamtZuVerrechnen.Properties.DisplayFormat.FormatString = "c"
        Me.GesamtZuVerrechnen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GesamtZuVerrechnen.Properties.EditFormat.FormatString = "c"
        Me.GesamtZuVerrechnen.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GesamtZuVerrechnen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GesamtZuVerrechnen.Size = New System.Drawing.Size(100, 20)
        Me.GesamtZuVerrechnen.TabIndex = 144
        Me.GesamtZuVerrechnen.TabStop = False
        '
        'GesamtSachbezüge
        '
        Me.GesamtSachbezüge.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GesamtSachbezüge.Location = New System.Drawing.Point(556, 391)
        Me.GesamtSachbezüge.Name = "GesamtSachbezüge"
        Me.GesamtSachbezüge.Properties.DisplayFormat.FormatString = "c"
        Me.GesamtSachbezüge.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GesamtSachbezüge.Properties.EditFormat.FormatString = "c"
        Me.GesamtSachbezüge.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GesamtSachbezüge.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.GesamtSachbezüge.Size = New System.Drawing.Size(100, 20)
        Me.GesamtSachbezüge.TabIndex = 143
        Me.GesamtSachbezüge.TabStop = False
        '
        'SummeAbendessen
        '
        Me.SummeAbendessen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeAbendessen.Location = New System.Drawing.Point(371, 365)
        Me.SummeAbendessen.Name = "SummeAbendessen"
        Me.SummeAbendessen.Properties.DisplayFormat.FormatString = "c"
        Me.SummeAbendessen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeAbendessen.Properties.EditFormat.FormatString = "c"
        Me.SummeAbendessen.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeAbendessen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeAbendessen.Size = New System.Drawing.Size(100, 20)
        Me.SummeAbendessen.TabIndex = 142
        Me.SummeAbendessen.TabStop = False
        '
        'SummeAbendessenSachbezug
        '
        Me.SummeAbendessenSachbezug.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeAbendessenSachbezug.Location = New System.Drawing.Point(371, 391)
        Me.SummeAbendessenSachbezug.Name = "SummeAbendessenSachbezug"
        Me.SummeAbendessenSachbezug.Properties.DisplayFormat.FormatString = "c"
        Me.SummeAbendessenSachbezug.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeAbendessenSachbezug.Properties.EditFormat.FormatString = "c"
        Me.SummeAbendessenSachbezug.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeAbendessenSachbezug.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeAbendessenSachbezug.Size = New System.Drawing.Size(100, 20)
        Me.SummeAbendessenSachbezug.TabIndex = 141
        Me.SummeAbendessenSachbezug.TabStop = False
        '
        'SummeMittagessen
        '
        Me.SummeMittagessen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeMittagessen.Enabled = False
        Me.SummeMittagessen.Location = New System.Drawing.Point(243, 365)
        Me.SummeMittagessen.Name = "SummeMittagessen"
        Me.SummeMittagessen.Properties.DisplayFormat.FormatString = "c"
        Me.SummeMittagessen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeMittagessen.Properties.EditFormat.FormatString = "c"
        Me.SummeMittagessen.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeMittagessen.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeMittagessen.Size = New System.Drawing.Size(100, 20)
        Me.SummeMittagessen.TabIndex = 140
        Me.SummeMittagessen.TabStop = False
        '
        'SummeMittagessenSachbezug
        '
        Me.SummeMittagessenSachbezug.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeMittagessenSachbezug.Location = New System.Drawing.Point(243, 391)
        Me.SummeMittagessenSachbezug.Name = "SummeMittagessenSachbezug"
        Me.SummeMittagessenSachbezug.Properties.DisplayFormat.FormatString = "c"
        Me.SummeMittagessenSachbezug.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeMittagessenSachbezug.Properties.EditFormat.FormatString = "c"
        Me.SummeMittagessenSachbezug.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeMittagessenSachbezug.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeMittagessenSachbezug.Size = New System.Drawing.Size(100, 20)
        Me.SummeMittagessenSachbezug.TabIndex = 139
        Me.SummeMittagessenSachbezug.TabStop = False
        '
        'SummeFrühstück
        '
        Me.SummeFrühstück.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeFrühstück.Enabled = False
        Me.SummeFrühstück.Location = New System.Drawing.Point(115, 365)
        Me.SummeFrühstück.Name = "SummeFrühstück"
        Me.SummeFrühstück.Properties.DisplayFormat.FormatString = "c"
        Me.SummeFrühstück.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeFrühstück.Properties.EditFormat.FormatString = "c"
        Me.SummeFrühstück.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeFrühstück.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeFrühstück.Size = New System.Drawing.Size(100, 20)
        Me.SummeFrühstück.TabIndex = 138
        Me.SummeFrühstück.TabStop = False
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", CType(8.0!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(498, 368)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(49, 18)
        Me.Label46.TabIndex = 137
        Me.Label46.Text = "Gesamt"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", CType(8.0!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(498, 394)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(49, 18)
        Me.Label36.TabIndex = 136
        Me.Label36.Text = "Gesamt"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SummeFrühstückSachbezug
        '
        Me.SummeFrühstückSachbezug.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SummeFrühstückSachbezug.Location = New System.Drawing.Point(115, 391)
        Me.SummeFrühstückSachbezug.Name = "SummeFrühstückSachbezug"
        Me.SummeFrühstückSachbezug.Properties.DisplayFormat.FormatString = "c"
        Me.SummeFrühstückSachbezug.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeFrühstückSachbezug.Properties.EditFormat.FormatString = "c"
        Me.SummeFrühstückSachbezug.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.SummeFrühstückSachbezug.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SummeFrühstückSachbezug.Size = New System.Drawing.Size(100, 20)
        Me.SummeFrühstückSachbezug.TabIndex = 130
        Me.SummeFrühstückSachbezug.TabStop = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", CType(8.0!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 394)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(88, 18)
        Me.Label44.TabIndex = 129
        Me.Label44.Text = "zu verrechnen"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", CType(8.0!, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(23, 368)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(81, 18)
        Me.Label45.TabIndex = 128
        Me.Label45.Text = "Sachbezüge"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupControl13
        '
        Me.GroupControl13.Controls.Add(Me.BeköstigungGrid)
        Me.GroupControl13.Location = New System.Drawing.Point(8, 43)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.Size = New System.Drawing.Size(648, 316)
        Me.GroupControl13.TabIndex = 3
        Me.GroupControl13.Text = "Beköstigung"
        '
        'BeköstigungGrid
        '
        Me.BeköstigungGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BeköstigungGrid.Location = New System.Drawing.Point(2, 22)
        Me.BeköstigungGrid.MainView = Me.BeköstigungGridView
        Me.BeköstigungGrid.Name = "BeköstigungGrid"
        Me.BeköstigungGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.BeköstFrühstückCheck, Me.BeköstMittagessenCheck, Me.BeköstAbendessenCheck, Me.BeköstVerrechnetCheck, Me.BeköstDateEdit, Me.BeköstZuzahlung})
        Me.BeköstigungGrid.Size = New System.Drawing.Size(644, 292)
        Me.BeköstigungGrid.TabIndex = 0
        Me.BeköstigungGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BeköstigungGridView})
        '
        'BeköstigungGridView
        '
        Me.BeköstigungGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn50, Me.GridColumn51, Me.GridColumn52, Me.GridColumn53, Me.GridColumn54})
        Me.BeköstigungGridView.GridControl = Me.BeköstigungGrid
        Me.BeköstigungGridView.Name = "BeköstigungGridView"
        Me.BeköstigungGridView.OptionsCustomization.AllowGroup = False
        Me.BeköstigungGridView.OptionsView.EnableAppearanceOddRow = True
        Me.BeköstigungGridView.OptionsView.ShowGroupPanel = False
        Me.BeköstigungGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Datum"
        Me.GridColumn1.ColumnEdit = Me.BeköstDateEdit
        Me.GridColumn1.FieldName = "Datum"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 80
        '
        'BeköstDateEdit
        '
        Me.BeköstDateEdit.AutoHeight = False
        Me.BeköstDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BeköstDateEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BeköstDateEdit.Name = "BeköstDateEdit"
        Me.BeköstDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Frühstück"
        Me.GridColumn2.ColumnEdit = Me.BeköstFrühstückCheck
        Me.GridColumn2.FieldName = "_Frühstück"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 101
        '
        'BeköstFrühstückCheck
        '
        Me.BeköstFrühstückCheck.AutoHeight = False
        Me.BeköstFrühstückCheck.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.BeköstFrühstückCheck.Name = "BeköstFrühstückCheck"
        Me.BeköstFrühstückCheck.PictureChecked = CType(resources.GetObject("BeköstFrühstückCheck.PictureChecked"), System.Drawing.Image)
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Mittagessen"
        Me.GridColumn3.ColumnEdit = Me.BeköstMittagessenCheck
        Me.GridColumn3.FieldName = "_Mittagessen"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 101
        '
        'BeköstMittagessenCheck
        '
        Me.BeköstMittagessenCheck.AutoHeight = False
        Me.BeköstMittagessenCheck.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.BeköstMittagessenCheck.Name = "BeköstMittagessenCheck"
        Me.BeköstMittagessenCheck.PictureChecked = CType(resources.GetObject("BeköstMittagessenCheck.PictureChecked"), System.Drawing.Image)
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Abendessen"
        Me.GridColumn4.ColumnEdit = Me.BeköstAbendessenCheck
        Me.GridColumn4.FieldName = "_Abendessen"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 101
        '
        'BeköstAbendessenCheck
        '
        Me.BeköstAbendessenCheck.AutoHeight = False
        Me.BeköstAbendessenCheck.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.BeköstAbendessenCheck.Name = "BeköstAbendessenCheck"
        Me.BeköstAbendessenCheck.PictureChecked = CType(resources.GetObject("BeköstAbendessenCheck.PictureChecked"), System.Drawing.Image)
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "verrechnen"
        Me.GridColumn5.ColumnEdit = Me.BeköstVerrechnetCheck
        Me.GridColumn5.FieldName = "verrechnet"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 110
        '
        'BeköstVerrechnetCheck
        '
        Me.BeköstVerrechnetCheck.AutoHeight = False
        Me.BeköstVerrechnetCheck.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.BeköstVerrechnetCheck.Name = "BeköstVerrechnetCheck"
        Me.BeköstVerrechnetCheck.PictureChecked = CType(resources.GetObject("BeköstVerrechnetCheck.PictureChecked"), System.Drawing.Image)
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "ReiseID"
        Me.GridColumn6.FieldName = "ReiseID"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "ID"
        Me.GridColumn7.FieldName = "ID"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.OptionsColumn.AllowFocus = False
        Me.GridColumn7.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn7.OptionsFilter.AllowFilter = False
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "_Frühstück"
        Me.GridColumn8.FieldName = "Frühstück"
    End Sub

End Class
