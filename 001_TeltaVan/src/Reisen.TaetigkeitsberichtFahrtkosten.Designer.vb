Partial Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.rgStatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Arbeitnehmer"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Unternehmer")})
        Me.rgStatus.Size = New System.Drawing.Size(195, 21)
        Me.rgStatus.TabIndex = 504
        Me.Reisender.Location = New System.Drawing.Point(96, 32)
        Me.Reisender.Name = "Reisender"
        Me.Reisender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Mitarbeiter verwalten", Nothing, Nothing, True)})
        Me.Reisender.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 180, "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PersNr", 75, "Pers.-Nr."), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MitarbeiterArt", 100, "Status"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Fahrzeug", "Fahrzeug", 80, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nutzung", "Nutzung", 80, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.Reisender.Properties.DisplayMember = "Name"
        Me.Reisender.Properties.NullText = "Reisenden wählen"
        Me.Reisender.Properties.PopupWidth = 280
        Me.Reisender.Properties.ShowFooter = False
        Me.Reisender.Properties.ValueMember = "Name"
        Me.Reisender.Size = New System.Drawing.Size(195, 20)
        Me.Reisender.TabIndex = 500
        Me.ReiseArt.EditValue = 1
        Me.ReiseArt.Location = New System.Drawing.Point(96, 81)
        Me.ReiseArt.Name = "ReiseArt"
        Me.ReiseArt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ReiseArt.Properties.Appearance.Options.UseBackColor = True
        Me.ReiseArt.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ReiseArt.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Inland"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Inland und Ausland"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Nur Belege"), New DevExpress.XtraEditors.Controls.RadioGroupItem(4, "2tägige Reise ohne Übernachtung")})
        Me.ReiseArt.Size = New System.Drawing.Size(194, 78)
        Me.ReiseArt.TabIndex = 504
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(64, 19)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "Reisender"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(16, 85)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(64, 19)
        Me.Label48.TabIndex = 91
        Me.Label48.Text = "Art"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(40, 58)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(40, 18)
        Me.Label47.TabIndex = 83
        Me.Label47.Text = "Status"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TabPage2.Controls.Add(Me.btn_save_ttb1)
        Me.TabPage2.Controls.Add(Me.btn_save_ttb_ret)
        Me.TabPage2.Controls.Add(Me.btn_save_ttb)
        Me.TabPage2.Controls.Add(Me.GroupControl6)
        Me.TabPage2.Controls.Add(Me.GroupControl5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(667, 479)
        Me.TabPage2.Text = "&Tätigkeitsbericht"
        Me.btn_save_ttb1.Image = CType(resources.GetObject("btn_save_ttb1.Image"), System.Drawing.Image)
        Me.btn_save_ttb1.Location = New System.Drawing.Point(604, 417)
        Me.btn_save_ttb1.Name = "btn_save_ttb1"
        Me.btn_save_ttb1.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_ttb1.TabIndex = 154
        Me.btn_save_ttb1.ToolTip = "Tätigkeitsbericht speichern"
        Me.btn_save_ttb_ret.Image = CType(resources.GetObject("btn_save_ttb_ret.Image"), System.Drawing.Image)
        Me.btn_save_ttb_ret.Location = New System.Drawing.Point(578, 417)
        Me.btn_save_ttb_ret.Name = "btn_save_ttb_ret"
        Me.btn_save_ttb_ret.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_ttb_ret.TabIndex = 124
        Me.btn_save_ttb_ret.ToolTip = "Tätigkeitsbericht speichern und zurück"
        Me.btn_save_ttb.Image = CType(resources.GetObject("btn_save_ttb.Image"), System.Drawing.Image)
        Me.btn_save_ttb.Location = New System.Drawing.Point(630, 417)
        Me.btn_save_ttb.Name = "btn_save_ttb"
        Me.btn_save_ttb.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_ttb.TabIndex = 123
        Me.btn_save_ttb.ToolTip = "Tätigkeitsbericht speichern und weiter"
        Me.GroupControl6.Controls.Add(Me.TätigkeitsberichtGrid)
        Me.GroupControl6.Location = New System.Drawing.Point(8, 43)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(648, 368)
        Me.GroupControl6.TabIndex = 1
        Me.GroupControl6.Text = "Tätigkeitsbericht"
        Me.TätigkeitsberichtGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TätigkeitsberichtGrid.Location = New System.Drawing.Point(2, 22)
        Me.TätigkeitsberichtGrid.MainView = Me.TätigkeitsberichtGridView
        Me.TätigkeitsberichtGrid.Name = "TätigkeitsberichtGrid"
        Me.TätigkeitsberichtGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.TätigkeitMemo, Me.TTB_VonTimeEdit, Me.TTB_BisTimeEdit, Me.TTB_DateEdit})
        Me.TätigkeitsberichtGrid.Size = New System.Drawing.Size(644, 344)
        Me.TätigkeitsberichtGrid.TabIndex = 0
        Me.TätigkeitsberichtGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TätigkeitsberichtGridView})
        Me.TätigkeitsberichtGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37})
        Me.TätigkeitsberichtGridView.GridControl = Me.TätigkeitsberichtGrid
        Me.TätigkeitsberichtGridView.Name = "TätigkeitsberichtGridView"
        Me.TätigkeitsberichtGridView.OptionsCustomization.AllowGroup = False
        Me.TätigkeitsberichtGridView.OptionsView.EnableAppearanceOddRow = True
        Me.TätigkeitsberichtGridView.OptionsView.RowAutoHeight = True
        Me.TätigkeitsberichtGridView.OptionsView.ShowGroupPanel = False
        Me.TätigkeitsberichtGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn31, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.GridColumn31.Caption = "Datum"
        Me.GridColumn31.ColumnEdit = Me.TTB_DateEdit
        Me.GridColumn31.FieldName = "Datum"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.OptionsColumn.FixedWidth = True
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 0
        Me.GridColumn31.Width = 100
        Me.TTB_DateEdit.AutoHeight = False
        Me.TTB_DateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TTB_DateEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.TTB_DateEdit.Name = "TTB_DateEdit"
        Me.TTB_DateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.GridColumn32.Caption = "von"
        Me.GridColumn32.ColumnEdit = Me.TTB_VonTimeEdit
        Me.GridColumn32.FieldName = "_von"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.OptionsColumn.FixedWidth = True
        Me.GridColumn32.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 1
        Me.GridColumn32.Width = 50
        Me.TTB_VonTimeEdit.AutoHeight = False
        Me.TTB_VonTimeEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TTB_VonTimeEdit.EditFormat.FormatString = "t"
        Me.TTB_VonTimeEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TTB_VonTimeEdit.Mask.EditMask = "HH:mm"
        Me.TTB_VonTimeEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.TTB_VonTimeEdit.Name = "TTB_VonTimeEdit"
        Me.GridColumn33.Caption = "bis"
        Me.GridColumn33.ColumnEdit = Me.TTB_BisTimeEdit
        Me.GridColumn33.FieldName = "_bis"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.OptionsColumn.FixedWidth = True
        Me.GridColumn33.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 2
        Me.GridColumn33.Width = 50
        Me.TTB_BisTimeEdit.AutoHeight = False
        Me.TTB_BisTimeEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TTB_BisTimeEdit.EditFormat.FormatString = "t"
        Me.TTB_BisTimeEdit.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TTB_BisTimeEdit.Mask.EditMask = "HH:mm"
        Me.TTB_BisTimeEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.TTB_BisTimeEdit.Name = "TTB_BisTimeEdit"
        Me.GridColumn34.Caption = "Tätigkeit"
        Me.GridColumn34.ColumnEdit = Me.TätigkeitMemo
        Me.GridColumn34.FieldName = "Tätigkeit"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 3
        Me.GridColumn34.Width = 207
        Me.TätigkeitMemo.Name = "TätigkeitMemo"
        Me.GridColumn35.Caption = "ReiseID"
        Me.GridColumn35.FieldName = "ReiseID"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsColumn.AllowEdit = False
        Me.GridColumn35.OptionsColumn.AllowFocus = False
        Me.GridColumn35.OptionsColumn.AllowMove = False
        Me.GridColumn35.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn35.Width = 214
        Me.GridColumn36.Caption = "von_int"
        Me.GridColumn36.FieldName = "von"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsColumn.AllowEdit = False
        Me.GridColumn36.OptionsColumn.AllowFocus = False
        Me.GridColumn36.OptionsColumn.AllowMove = False
        Me.GridColumn36.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn37.Caption = "bis_int"
        Me.GridColumn37.FieldName = "bis"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.AllowFocus = False
        Me.GridColumn37.OptionsColumn.AllowMove = False
        Me.GridColumn37.OptionsColumn.ShowInCustomizationForm = False
        Me.GroupControl5.Controls.Add(Me.btn_ttb_deleteall)
        Me.GroupControl5.Controls.Add(Me.btn_ttb_delete)
        Me.GroupControl5.Controls.Add(Me.btn_ttb_alleneu)
        Me.GroupControl5.Controls.Add(Me.btn_ttb_neu)
        Me.GroupControl5.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.ShowCaption = False
        Me.GroupControl5.Size = New System.Drawing.Size(648, 34)
        Me.GroupControl5.TabIndex = 0
        Me.GroupControl5.Text = "GroupControl5"
        Me.btn_ttb_deleteall.Image = CType(resources.GetObject("btn_ttb_deleteall.Image"), System.Drawing.Image)
        Me.btn_ttb_deleteall.Location = New System.Drawing.Point(104, 3)
        Me.btn_ttb_deleteall.Name = "btn_ttb_deleteall"
        Me.btn_ttb_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_ttb_deleteall.TabIndex = 124
        Me.btn_ttb_deleteall.Text = "al"
        Me.btn_ttb_deleteall.ToolTip = "Alle Einträge löschen"
        Me.btn_ttb_delete.Image = CType(resources.GetObject("btn_ttb_delete.Image"), System.Drawing.Image)
        Me.btn_ttb_delete.ImageList = Me.ImageList1
        Me.btn_ttb_delete.Location = New System.Drawing.Point(72, 3)
        Me.btn_ttb_delete.Name = "btn_ttb_delete"
        Me.btn_ttb_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_ttb_delete.TabIndex = 123
        Me.btn_ttb_delete.Text = "l"
        Me.btn_ttb_delete.ToolTip = "Aktiven Eintrag löschen"
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.btn_ttb_alleneu.Image = CType(resources.GetObject("btn_ttb_alleneu.Image"), System.Drawing.Image)
        Me.btn_ttb_alleneu.Location = New System.Drawing.Point(40, 3)
        Me.btn_ttb_alleneu.Name = "btn_ttb_alleneu"
        Me.btn_ttb_alleneu.Size = New System.Drawing.Size(26, 28)
        Me.btn_ttb_alleneu.TabIndex = 122
        Me.btn_ttb_alleneu.Text = "an"
        Me.btn_ttb_alleneu.ToolTip = "Tätigkeitsbericht für den Reisezeitraum automatisch erstellen"
        Me.btn_ttb_neu.Image = CType(resources.GetObject("btn_ttb_neu.Image"), System.Drawing.Image)
        Me.btn_ttb_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_ttb_neu.Name = "btn_ttb_neu"
        Me.btn_ttb_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_ttb_neu.TabIndex = 121
        Me.btn_ttb_neu.Text = "n"
        Me.btn_ttb_neu.ToolTip = "Neuen Eintrag erstellen"
        Me.TabPage3.Controls.Add(Me.btn_save_fahrtkosten)
        Me.TabPage3.Controls.Add(Me.btn_fahrtkosten_ret)
        Me.TabPage3.Controls.Add(Me.btn_fahtkosten)
        Me.TabPage3.Controls.Add(Me.WarnungDienstfahrzeug)
        Me.TabPage3.Controls.Add(Me.GroupControl9)
        Me.TabPage3.Controls.Add(Me.MitfahrerGroup)
        Me.TabPage3.Controls.Add(Me.FahrtkostenFahrzeugGroup)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(667, 479)
        Me.TabPage3.Text = "&Fahrtkosten"
        Me.btn_save_fahrtkosten.Image = CType(resources.GetObject("btn_save_fahrtkosten.Image"), System.Drawing.Image)
        Me.btn_save_fahrtkosten.Location = New System.Drawing.Point(604, 417)
        Me.btn_save_fahrtkosten.Name = "btn_save_fahrtkosten"
        Me.btn_save_fahrtkosten.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_fahrtkosten.TabIndex = 153
        Me.btn_save_fahrtkosten.ToolTip = "Fahrtkosten speichern"
        Me.btn_fahrtkosten_ret.Image = CType(resources.GetObject("btn_fahrtkosten_ret.Image"), System.Drawing.Image)
        Me.btn_fahrtkosten_ret.Location = New System.Drawing.Point(578, 417)
        Me.btn_fahrtkosten_ret.Name = "btn_fahrtkosten_ret"
        Me.btn_fahrtkosten_ret.Size = New System.Drawing.Size(26, 28)
        Me.btn_fahrtkosten_ret.TabIndex = 125
        Me.btn_fahrtkosten_ret.ToolTip = "Fahrtkosten speichern und zurück"
        Me.btn_fahtkosten.Image = CType(resources.GetObject("btn_fahtkosten.Image"), System.Drawing.Image)
        Me.btn_fahtkosten.Location = New System.Drawing.Point(630, 417)
        Me.btn_fahtkosten.Name = "btn_fahtkosten"
        Me.btn_fahtkosten.Size = New System.Drawing.Size(26, 28)
        Me.btn_fahtkosten.TabIndex = 122
        Me.btn_fahtkosten.Text = "Speichern"
        Me.btn_fahtkosten.ToolTip = "Fahrtkosten speichern und weiter"
        Me.WarnungDienstfahrzeug.BackColor = System.Drawing.Color.Transparent
        Me.WarnungDienstfahrzeug.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarnungDienstfahrzeug.ForeColor = System.Drawing.Color.Red
        Me.WarnungDienstfahrzeug.Location = New System.Drawing.Point(5, 417)
        Me.WarnungDienstfahrzeug.Name = "WarnungDienstfahrzeug"
        Me.WarnungDienstfahrzeug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarnungDienstfahrzeug.Size = New System.Drawing.Size(528, 18)
        Me.WarnungDienstfahrzeug.TabIndex = 100
        Me.WarnungDienstfahrzeug.Text = "Hinweis: Bei Nutzung eines Dienstfahrzeuges werden keine Fahrtkosten berechnet u" & _
            "nd vergütet."
        Me.WarnungDienstfahrzeug.Visible = False
        Me.GroupControl9.Controls.Add(Me.PCRoute)
        Me.GroupControl9.Controls.Add(Me.btn_google)
        Me.GroupControl9.Controls.Add(Me.btn_neueentfernung)
        Me.GroupControl9.Controls.Add(Me.btn_km)
        Me.GroupControl9.Controls.Add(Me.kmGesamt)
        Me.GroupControl9.Controls.Add(Me.Tachoende)
        Me.GroupControl9.Controls.Add(Me.Tachoanfang)
        Me.GroupControl9.Controls.Add(Me.kmPrivat)
        Me.GroupControl9.Controls.Add(Me.kmDienstlich)
        Me.GroupControl9.Controls.Add(Me.Line5)
        Me.GroupControl9.Controls.Add(Me.Label9)
        Me.GroupControl9.Controls.Add(Me.Label10)
        Me.GroupControl9.Controls.Add(Me.Line4)
        Me.GroupControl9.Controls.Add(Me.Label2)
        Me.GroupControl9.Controls.Add(Me.Label16)
        Me.GroupControl9.Controls.Add(Me.Label15)
        Me.GroupControl9.Controls.Add(Me.Label14)
        Me.GroupControl9.Location = New System.Drawing.Point(8, 215)
        Me.GroupControl9.Name = "GroupControl9"
        Me.GroupControl9.Size = New System.Drawing.Size(648, 196)
        Me.GroupControl9.TabIndex = 2
        Me.GroupControl9.Text = "Kilometer"
        Me.PCRoute.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PCRoute.Appearance.Options.UseBackColor = True
        Me.PCRoute.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PCRoute.Controls.Add(Me.btn_saveroute)
        Me.PCRoute.Controls.Add(Me.txt_route)
        Me.PCRoute.Location = New System.Drawing.Point(8, 148)
        Me.PCRoute.Name = "PCRoute"
        Me.PCRoute.Size = New System.Drawing.Size(635, 28)
        Me.PCRoute.TabIndex = 114
        Me.PCRoute.Visible = False
        Me.btn_saveroute.Image = My.Resources.Resources.save16
        Me.btn_saveroute.Location = New System.Drawing.Point(604, 3)
        Me.btn_saveroute.Name = "btn_saveroute"
        Me.btn_saveroute.Size = New System.Drawing.Size(28, 23)
        Me.btn_saveroute.TabIndex = 113
        Me.txt_route.Location = New System.Drawing.Point(3, 5)
        Me.txt_route.Name = "txt_route"
        Me.txt_route.Size = New System.Drawing.Size(606, 20)
        Me.txt_route.TabIndex = 112
        Me.txt_route.Visible = False
        Me.btn_google.Appearance.Options.UseTextOptions = True
        Me.btn_google.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btn_google.Image = My.Resources.Resources.Server_Print
        Me.btn_google.Location = New System.Drawing.Point(483, 60)
        Me.btn_google.Name = "btn_google"
        Me.btn_google.Size = New System.Drawing.Size(139, 46)
        Me.btn_google.TabIndex = 111
        Me.btn_google.Text = "Route berechnen/drucken"
        Me.btn_google.ToolTip = "Route über Google Maps berechnen und drucken"
        Me.btn_neueentfernung.Image = CType(resources.GetObject("btn_neueentfernung.Image"), System.Drawing.Image)
        Me.btn_neueentfernung.Location = New System.Drawing.Point(218, 60)
        Me.btn_neueentfernung.Name = "btn_neueentfernung"
        Me.btn_neueentfernung.Size = New System.Drawing.Size(25, 20)
        Me.btn_neueentfernung.TabIndex = 110
        Me.btn_neueentfernung.TabStop = False
        Me.btn_neueentfernung.ToolTip = "Diese Entfernung in die Verwaltung übernehmen"
        Me.btn_neueentfernung.Visible = False
        Me.btn_km.Location = New System.Drawing.Point(244, 60)
        Me.btn_km.Name = "btn_km"
        Me.btn_km.Size = New System.Drawing.Size(61, 20)
        Me.btn_km.TabIndex = 109
        Me.btn_km.TabStop = False
        Me.btn_km.ToolTip = "vorgeschlagene km übernehmen"
        Me.btn_km.Visible = False
        Me.kmGesamt.EditValue = 0
        Me.kmGesamt.Location = New System.Drawing.Point(128, 121)
        Me.kmGesamt.Name = "kmGesamt"
        Me.kmGesamt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.kmGesamt.Properties.ReadOnly = True
        Me.kmGesamt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.kmGesamt.Size = New System.Drawing.Size(88, 20)
        Me.kmGesamt.TabIndex = 108
        Me.Tachoende.Location = New System.Drawing.Point(384, 86)
        Me.Tachoende.Name = "Tachoende"
        Me.Tachoende.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Tachoende.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Tachoende.Size = New System.Drawing.Size(80, 20)
        Me.Tachoende.TabIndex = 107
        Me.Tachoanfang.Location = New System.Drawing.Point(384, 60)
        Me.Tachoanfang.Name = "Tachoanfang"
        Me.Tachoanfang.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Tachoanfang.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Tachoanfang.Size = New System.Drawing.Size(80, 20)
        Me.Tachoanfang.TabIndex = 106
        Me.kmPrivat.EditValue = 0
        Me.kmPrivat.Location = New System.Drawing.Point(128, 86)
        Me.kmPrivat.Name = "kmPrivat"
        Me.kmPrivat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.kmPrivat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.kmPrivat.Size = New System.Drawing.Size(88, 20)
        Me.kmPrivat.TabIndex = 105
        Me.kmDienstlich.EditValue = 0
        Me.kmDienstlich.Location = New System.Drawing.Point(128, 60)
        Me.kmDienstlich.Name = "kmDienstlich"
        Me.kmDienstlich.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.kmDienstlich.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.kmDienstlich.Size = New System.Drawing.Size(88, 20)
        Me.kmDienstlich.TabIndex = 104
        Me.Line5.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line5.Location = New System.Drawing.Point(424, 71)
        Me.Line5.Name = "Line5"
        Me.Line5.Size = New System.Drawing.Size(1, 59)
        Me.Line5.TabIndex = 103
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(294, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 18)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Tachoende"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(303, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(72, 18)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Tachoanfang"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line4.Location = New System.Drawing.Point(200, 129)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(224, 1)
        Me.Line4.TabIndex = 102
        Me.Label2.BackColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(40, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 1)
        Me.Label2.TabIndex = 96
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(14, 123)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(105, 17)
        Me.Label16.TabIndex = 99
        Me.Label16.Text = "km gesamt"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(14, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(105, 18)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "km privat"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(14, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(105, 18)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "km dienstlich"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MitfahrerGroup.Controls.Add(Me.MitfahrerGrid)
        Me.MitfahrerGroup.Controls.Add(Me.GroupControl10)
        Me.MitfahrerGroup.Location = New System.Drawing.Point(328, 9)
        Me.MitfahrerGroup.Name = "MitfahrerGroup"
        Me.MitfahrerGroup.Size = New System.Drawing.Size(328, 198)
        Me.MitfahrerGroup.TabIndex = 1
        Me.MitfahrerGroup.Text = "Mitfahrer"
        Me.MitfahrerGrid.Location = New System.Drawing.Point(8, 60)
        Me.MitfahrerGrid.MainView = Me.MitfahrerGridview
        Me.MitfahrerGrid.Name = "MitfahrerGrid"
        Me.MitfahrerGrid.Size = New System.Drawing.Size(312, 130)
        Me.MitfahrerGrid.TabIndex = 1
        Me.MitfahrerGrid.TabStop = False
        Me.MitfahrerGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MitfahrerGridview})
        Me.MitfahrerGridview.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAnzahl, Me.colNamen, Me.colKM, Me.colReiseIDMF})
        Me.MitfahrerGridview.GridControl = Me.MitfahrerGrid
        Me.MitfahrerGridview.Name = "MitfahrerGridview"
        Me.MitfahrerGridview.OptionsCustomization.AllowGroup = False
        Me.MitfahrerGridview.OptionsView.ShowGroupPanel = False
        Me.MitfahrerGridview.OptionsView.ShowIndicator = False
        Me.colAnzahl.Caption = "Anzahl"
        Me.colAnzahl.FieldName = "AnzahlMitfahrer"
        Me.colAnzahl.Name = "colAnzahl"
        Me.colAnzahl.OptionsColumn.AllowMove = False
        Me.colAnzahl.OptionsColumn.ShowInCustomizationForm = False
        Me.colAnzahl.OptionsFilter.AllowAutoFilter = False
        Me.colAnzahl.OptionsFilter.AllowFilter = False
        Me.colAnzahl.Visible = True
        Me.colAnzahl.VisibleIndex = 0
        Me.colAnzahl.Width = 45
        Me.colNamen.Caption = "Namen"
        Me.colNamen.FieldName = "Namen"
        Me.colNamen.Name = "colNamen"
        Me.colNamen.OptionsColumn.AllowMove = False
        Me.colNamen.OptionsColumn.ShowInCustomizationForm = False
        Me.colNamen.OptionsFilter.AllowAutoFilter = False
        Me.colNamen.OptionsFilter.AllowFilter = False
        Me.colNamen.Visible = True
        Me.colNamen.VisibleIndex = 1
        Me.colNamen.Width = 202
        Me.colKM.Caption = "KM"
        Me.colKM.FieldName = "AnzahlKM"
        Me.colKM.Name = "colKM"
        Me.colKM.OptionsColumn.AllowMove = False
        Me.colKM.OptionsColumn.ShowInCustomizationForm = False
        Me.colKM.OptionsFilter.AllowAutoFilter = False
        Me.colKM.OptionsFilter.AllowFilter = False
        Me.colKM.Visible = True
        Me.colKM.VisibleIndex = 2
        Me.colKM.Width = 42
        Me.colReiseIDMF.Caption = "ReiseID"
        Me.colReiseIDMF.FieldName = "ReiseID"
        Me.colReiseIDMF.Name = "colReiseIDMF"
        Me.colReiseIDMF.OptionsColumn.AllowMove = False
        Me.colReiseIDMF.OptionsColumn.ShowInCustomizationForm = False
        Me.colReiseIDMF.OptionsFilter.AllowAutoFilter = False
        Me.colReiseIDMF.OptionsFilter.AllowFilter = False
        Me.GroupControl10.Controls.Add(Me.btn_mitfahrer_deleteall)
        Me.GroupControl10.Controls.Add(Me.btn_mitfahrer_delete)
        Me.GroupControl10.Controls.Add(Me.btn_mitfahrer_neu)
        Me.GroupControl10.Location = New System.Drawing.Point(8, 26)
        Me.GroupControl10.Name = "GroupControl10"
        Me.GroupControl10.ShowCaption = False
        Me.GroupControl10.Size = New System.Drawing.Size(312, 34)
        Me.GroupControl10.TabIndex = 0
        Me.GroupControl10.Text = "GroupControl10"
        Me.btn_mitfahrer_deleteall.Image = CType(resources.GetObject("btn_mitfahrer_deleteall.Image"), System.Drawing.Image)
        Me.btn_mitfahrer_deleteall.Location = New System.Drawing.Point(72, 3)
        Me.btn_mitfahrer_deleteall.Name = "btn_mitfahrer_deleteall"
        Me.btn_mitfahrer_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_mitfahrer_deleteall.TabIndex = 123
        Me.btn_mitfahrer_deleteall.Text = "al"
        Me.btn_mitfahrer_deleteall.ToolTip = "Alle Pauschalen löschen"
        Me.btn_mitfahrer_delete.Image = CType(resources.GetObject("btn_mitfahrer_delete.Image"), System.Drawing.Image)
        Me.btn_mitfahrer_delete.ImageList = Me.ImageList1
        Me.btn_mitfahrer_delete.Location = New System.Drawing.Point(40, 3)
        Me.btn_mitfahrer_delete.Name = "btn_mitfahrer_delete"
        Me.btn_mitfahrer_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_mitfahrer_delete.TabIndex = 122
        Me.btn_mitfahrer_delete.Text = "l"
        Me.btn_mitfahrer_delete.ToolTip = "Aktive Pauschale löschen"
        Me.btn_mitfahrer_neu.Image = CType(resources.GetObject("btn_mitfahrer_neu.Image"), System.Drawing.Image)
        Me.btn_mitfahrer_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_mitfahrer_neu.Name = "btn_mitfahrer_neu"
        Me.btn_mitfahrer_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_mitfahrer_neu.TabIndex = 121
        Me.btn_mitfahrer_neu.Text = "n"
        Me.btn_mitfahrer_neu.ToolTip = "Neue Pauschale anlegen"
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.rgFahrzeug)
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.Kennzeichen)
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.Fahrzeugart)
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.Label6)
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.Label13)
        Me.FahrtkostenFahrzeugGroup.Controls.Add(Me.Label12)
        Me.FahrtkostenFahrzeugGroup.Location = New System.Drawing.Point(8, 9)
        Me.FahrtkostenFahrzeugGroup.Name = "FahrtkostenFahrzeugGroup"
        Me.FahrtkostenFahrzeugGroup.Size = New System.Drawing.Size(312, 198)
        Me.FahrtkostenFahrzeugGroup.TabIndex = 0
        Me.FahrtkostenFahrzeugGroup.Text = "Fahrzeug"
        Me.rgFahrzeug.EditValue = 2
        Me.rgFahrzeug.Enabled = False
        Me.rgFahrzeug.Location = New System.Drawing.Point(127, 130)
        Me.rgFahrzeug.Name = "rgFahrzeug"
        Me.rgFahrzeug.Properties.AllowFocused = False
        Me.rgFahrzeug.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgFahrzeug.Properties.Appearance.Options.UseBackColor = True
        Me.rgFahrzeug.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rgFahrzeug.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Privatfahrzeug"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Dienstfahrzeug")})
        Me.rgFahrzeug.Properties.ReadOnly = True
        Me.rgFahrzeug.Size = New System.Drawing.Size(145, 60)
        Me.rgFahrzeug.TabIndex = 108
        Me.Kennzeichen.Location = New System.Drawing.Point(128, 86)
        Me.Kennzeichen.Name = "Kennzeichen"
        Me.Kennzeichen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Fahrzeuge verwalten", Nothing, Nothing, True)})
        Me.Kennzeichen.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kennzeichen", 80, "Fahrzeug"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nutzungsart", 80, "Status"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.Kennzeichen.Properties.DisplayMember = "Kennzeichen"
        Me.Kennzeichen.Properties.NullText = "Fahrzeug wählen"
        Me.Kennzeichen.Properties.PopupWidth = 160
        Me.Kennzeichen.Properties.ShowFooter = False
        Me.Kennzeichen.Properties.ValueMember = "Kennzeichen"
        Me.Kennzeichen.Size = New System.Drawing.Size(144, 20)
        Me.Kennzeichen.TabIndex = 107
        Me.Fahrzeugart.Location = New System.Drawing.Point(128, 43)
        Me.Fahrzeugart.Name = "Fahrzeugart"
        Me.Fahrzeugart.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Fahrzeugart.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Fahrzeugart.Size = New System.Drawing.Size(144, 20)
        Me.Fahrzeugart.TabIndex = 102
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 17)
    End Sub

End Class
