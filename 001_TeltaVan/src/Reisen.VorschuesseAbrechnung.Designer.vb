Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem

        GridColumn14.OptionsFilter.AllowFilter = False
        GridColumn14.SummaryItem.DisplayFormat = "{0:c}"
        GridColumn14.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        GridColumn14.Visible = True
        GridColumn14.VisibleIndex = 5
        GridColumn14.Width = 66
        '
        'GridColumn44
        '
        GridColumn44.Caption = "Betrag"
        GridColumn44.DisplayFormat.FormatString = "n"
        GridColumn44.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn44.FieldName = "BetragBruttoW"
        GridColumn44.Name = "GridColumn44"
        GridColumn44.OptionsColumn.AllowEdit = False
        GridColumn44.OptionsColumn.AllowFocus = False
        GridColumn44.OptionsColumn.AllowMove = False
        GridColumn44.OptionsColumn.ShowInCustomizationForm = False
        GridColumn44.OptionsFilter.AllowFilter = False
        GridColumn44.Visible = True
        GridColumn44.VisibleIndex = 3
        GridColumn44.Width = 48
        '
        'GridColumn15
        '
        GridColumn15.Caption = "ReiseID"
        GridColumn15.FieldName = "ReiseID"
        GridColumn15.Name = "GridColumn15"
        GridColumn15.OptionsColumn.AllowEdit = False
        GridColumn15.OptionsColumn.AllowFocus = False
        GridColumn15.OptionsColumn.AllowMove = False
        GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        GridColumn15.OptionsFilter.AllowFilter = False
        '
        'GridColumn16
        '
        GridColumn16.Caption = "LandID"
        GridColumn16.FieldName = "LandID"
        GridColumn16.Name = "GridColumn16"
        GridColumn16.OptionsColumn.AllowEdit = False
        GridColumn16.OptionsColumn.AllowFocus = False
        GridColumn16.OptionsColumn.AllowMove = False
        GridColumn16.OptionsColumn.ShowInCustomizationForm = False
        GridColumn16.OptionsFilter.AllowFilter = False
        '
        'GridColumn17
        '
        GridColumn17.Caption = "Anreise"
        GridColumn17.FieldName = "Anreise"
        GridColumn17.Name = "GridColumn17"
        GridColumn17.OptionsColumn.AllowEdit = False
        GridColumn17.OptionsColumn.AllowFocus = False
        GridColumn17.OptionsColumn.AllowMove = False
        GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        GridColumn17.OptionsFilter.AllowFilter = False
        '
        'GridColumn18
        '
        GridColumn18.Caption = "Abreise"
        GridColumn18.FieldName = "Abreise"
        GridColumn18.Name = "GridColumn18"
        GridColumn18.OptionsColumn.AllowEdit = False
        GridColumn18.OptionsColumn.AllowFocus = False
        GridColumn18.OptionsColumn.AllowMove = False
        GridColumn18.OptionsColumn.ShowInCustomizationForm = False
        GridColumn18.OptionsFilter.AllowFilter = False
        '
        'GridColumn19
        '
        GridColumn19.Caption = "AbzSonst"
        GridColumn19.DisplayFormat.FormatString = "c"
        GridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn19.FieldName = "AbzugSonstiges"
        GridColumn19.Name = "GridColumn19"
        GridColumn19.OptionsColumn.AllowEdit = False
        GridColumn19.OptionsColumn.AllowFocus = False
        GridColumn19.OptionsColumn.AllowMove = False
        GridColumn19.OptionsColumn.ShowInCustomizationForm = False
        GridColumn19.OptionsFilter.AllowFilter = False
        '
        'GridColumn20
        '
        GridColumn20.Caption = "PschAbzFrühstück"
        GridColumn20.FieldName = "PauschaleAbzugFrühstück"
        GridColumn20.Name = "GridColumn20"
        GridColumn20.OptionsColumn.AllowEdit = False
        GridColumn20.OptionsColumn.AllowFocus = False
        GridColumn20.OptionsColumn.AllowMove = False
        GridColumn20.OptionsColumn.ShowInCustomizationForm = False
        GridColumn20.OptionsFilter.AllowFilter = False
        '
        'GridColumn21
        '
        GridColumn21.Caption = "AbzFrühstück"
        GridColumn21.DisplayFormat.FormatString = "c"
        GridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn21.FieldName = "AbzugFrühstück"
        GridColumn21.Name = "GridColumn21"
        GridColumn21.OptionsColumn.AllowEdit = False
        GridColumn21.OptionsColumn.AllowFocus = False
        GridColumn21.OptionsColumn.AllowMove = False
        GridColumn21.OptionsColumn.ShowInCustomizationForm = False
        GridColumn21.OptionsFilter.AllowFilter = False
        '
        'GridColumn22
        '
        GridColumn22.Caption = "Vorsteuer"
        GridColumn22.DisplayFormat.FormatString = "c"
        GridColumn22.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn22.FieldName = "Vorsteuer"
        GridColumn22.Name = "GridColumn22"
        GridColumn22.OptionsColumn.AllowEdit = False
        GridColumn22.OptionsColumn.AllowFocus = False
        GridColumn22.OptionsColumn.AllowMove = False
        GridColumn22.OptionsColumn.ShowInCustomizationForm = False
        GridColumn22.OptionsFilter.AllowFilter = False
        '
        'GridColumn23
        '
        GridColumn23.Caption = "VorstProz"
        GridColumn23.FieldName = "VorsteuerProzent"
        GridColumn23.Name = "GridColumn23"
        GridColumn23.OptionsColumn.AllowEdit = False
        GridColumn23.OptionsColumn.AllowFocus = False
        GridColumn23.OptionsColumn.AllowMove = False
        GridColumn23.OptionsColumn.ShowInCustomizationForm = False
        GridColumn23.OptionsFilter.AllowFilter = False
        '
        'GridColumn24
        '
        GridColumn24.Caption = "Zahlung"
        GridColumn24.FieldName = "Zahlung"
        GridColumn24.Name = "GridColumn24"
        GridColumn24.OptionsColumn.AllowEdit = False
        GridColumn24.OptionsColumn.AllowFocus = False
        GridColumn24.OptionsColumn.AllowMove = False
        GridColumn24.OptionsColumn.ShowInCustomizationForm = False
        GridColumn24.OptionsFilter.AllowFilter = False
        '
        'GridColumn25
        '
        GridColumn25.Caption = "Bemerkung"
        GridColumn25.ColumnEdit = Me.MemoExBelegeBemerkung
        GridColumn25.FieldName = "Bemerkung"
        GridColumn25.Name = "GridColumn25"
        GridColumn25.OptionsColumn.AllowEdit = False
        GridColumn25.OptionsColumn.AllowFocus = False
        GridColumn25.OptionsColumn.AllowMove = False
        GridColumn25.OptionsColumn.ShowInCustomizationForm = False
        GridColumn25.OptionsFilter.AllowFilter = False
        '
        'MemoExBelegeBemerkung
        '
        Me.MemoExBelegeBemerkung.AutoHeight = False
        Me.MemoExBelegeBemerkung.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MemoExBelegeBemerkung.Name = "MemoExBelegeBemerkung"
        '
        'GridColumn38
        '
        GridColumn38.Caption = "GridColumn38"
        GridColumn38.FieldName = "AnzF"
        GridColumn38.Name = "GridColumn38"
        GridColumn38.OptionsColumn.AllowEdit = False
        GridColumn38.OptionsColumn.AllowFocus = False
        GridColumn38.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn39
        '
        GridColumn39.Caption = "GridColumn39"
        GridColumn39.FieldName = "WertF"
        GridColumn39.Name = "GridColumn39"
        GridColumn39.OptionsColumn.AllowEdit = False
        GridColumn39.OptionsColumn.AllowFocus = False
        GridColumn39.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn40
        '
        GridColumn40.Caption = "GridColumn40"
        GridColumn40.FieldName = "AnzM"
        GridColumn40.Name = "GridColumn40"
        GridColumn40.OptionsColumn.AllowEdit = False
        GridColumn40.OptionsColumn.AllowFocus = False
        GridColumn40.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn41
        '
        GridColumn41.Caption = "GridColumn41"
        GridColumn41.FieldName = "WertM"
        GridColumn41.Name = "GridColumn41"
        GridColumn41.OptionsColumn.AllowEdit = False
        GridColumn41.OptionsColumn.AllowFocus = False
        GridColumn41.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn42
        '
        GridColumn42.Caption = "GridColumn42"
        GridColumn42.FieldName = "AnzA"
        GridColumn42.Name = "GridColumn42"
        GridColumn42.OptionsColumn.AllowEdit = False
        GridColumn42.OptionsColumn.AllowFocus = False
        GridColumn42.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn43
        '
        GridColumn43.Caption = "GridColumn43"
        GridColumn43.FieldName = "WertA"
        GridColumn43.Name = "GridColumn43"
        GridColumn43.OptionsColumn.AllowEdit = False
        GridColumn43.OptionsColumn.AllowFocus = False
        GridColumn43.OptionsColumn.ShowInCustomizationForm = False
        '
        'colWaehrung
        '
        colWaehrung.Caption = "Währung"
        colWaehrung.FieldName = "Waehrung"
        colWaehrung.Name = "colWaehrung"
        colWaehrung.OptionsColumn.AllowEdit = False
        colWaehrung.OptionsColumn.AllowFocus = False
        colWaehrung.OptionsColumn.AllowMove = False
        colWaehrung.OptionsColumn.ShowInCustomizationForm = False
        colWaehrung.OptionsFilter.AllowFilter = False
        colWaehrung.Visible = True
        colWaehrung.VisibleIndex = 4
        colWaehrung.Width = 58
        '
        'colKurs
        '
        colKurs.Caption = "GridColumn44"
        colKurs.DisplayFormat.FormatString = "n"
        colKurs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colKurs.FieldName = "Kurs"
        colKurs.Name = "colKurs"
        colKurs.OptionsColumn.AllowEdit = False
        colKurs.OptionsColumn.AllowFocus = False
        colKurs.OptionsColumn.AllowMove = False
        colKurs.OptionsColumn.ShowInCustomizationForm = False
        colKurs.OptionsFilter.AllowFilter = False
        '
        'colVorsteuerProzentAbzug
        '
        colVorsteuerProzentAbzug.Caption = "VorsteuerProzentAbzug"
        colVorsteuerProzentAbzug.FieldName = "VorsteuerProzentAbzug"
        colVorsteuerProzentAbzug.Name = "colVorsteuerProzentAbzug"
        '
        'RepBelegNr
        '
        Me.RepBelegNr.AutoHeight = False
        Me.RepBelegNr.DisplayFormat.FormatString = "n0"
        Me.RepBelegNr.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepBelegNr.EditFormat.FormatString = "n0"
        Me.RepBelegNr.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepBelegNr.Name = "RepBelegNr"
        '
        'gcBelegeTB
        '
        Me.gcBelegeTB.Controls.Add(Me.btn_belege_deleteall)
        Me.gcBelegeTB.Controls.Add(Me.btn_belege_delete)
        Me.gcBelegeTB.Controls.Add(Me.btn_belege_neu)
        Me.gcBelegeTB.Location = New System.Drawing.Point(8, 9)
        Me.gcBelegeTB.Name = "gcBelegeTB"
        Me.gcBelegeTB.ShowCaption = False
        Me.gcBelegeTB.Size = New System.Drawing.Size(375, 34)
        Me.gcBelegeTB.TabIndex = 3
        Me.gcBelegeTB.Text = "GroupControl15"
        '
        'btn_belege_deleteall
        '
        Me.btn_belege_deleteall.Image = CType(resources.GetObject("btn_belege_deleteall.Image"), System.Drawing.Image)
        Me.btn_belege_deleteall.Location = New System.Drawing.Point(72, 3)
        Me.btn_belege_deleteall.Name = "btn_belege_deleteall"
        Me.btn_belege_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_belege_deleteall.TabIndex = 127
        Me.btn_belege_deleteall.Text = "al"
        Me.btn_belege_deleteall.ToolTip = "Alle Belege löschen"
        '
        'btn_belege_delete
        '
        Me.btn_belege_delete.Image = CType(resources.GetObject("btn_belege_delete.Image"), System.Drawing.Image)
        Me.btn_belege_delete.ImageList = Me.ImageList1
        Me.btn_belege_delete.Location = New System.Drawing.Point(40, 3)
        Me.btn_belege_delete.Name = "btn_belege_delete"
        Me.btn_belege_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_belege_delete.TabIndex = 126
        Me.btn_belege_delete.Text = "l"
        Me.btn_belege_delete.ToolTip = "Aktiven Beleg löschen"
        '
        'btn_belege_neu
        '
        Me.btn_belege_neu.Image = CType(resources.GetObject("btn_belege_neu.Image"), System.Drawing.Image)
        Me.btn_belege_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_belege_neu.Name = "btn_belege_neu"
        Me.btn_belege_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_belege_neu.TabIndex = 125
        Me.btn_belege_neu.Text = "n"
        Me.btn_belege_neu.ToolTip = "Neuen Beleg anlegen"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.btn_vorschuesse_weiter)
        Me.TabPage7.Controls.Add(Me.btn_save_vorschüsse1)
        Me.TabPage7.Controls.Add(Me.btn_save_vorschüsse)
        Me.TabPage7.Controls.Add(Me.GroupControl17)
        Me.TabPage7.Controls.Add(Me.GroupControl18)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(667, 479)
        Me.TabPage7.Text = "&Vorschüsse"
        '
        'btn_vorschuesse_weiter
        '
        Me.btn_vorschuesse_weiter.Image = CType(resources.GetObject("btn_vorschuesse_weiter.Image"), System.Drawing.Image)
        Me.btn_vorschuesse_weiter.Location = New System.Drawing.Point(630, 417)
        Me.btn_vorschuesse_weiter.Name = "btn_vorschuesse_weiter"
        Me.btn_vorschuesse_weiter.Size = New System.Drawing.Size(26, 28)
        Me.btn_vorschuesse_weiter.TabIndex = 151
        Me.btn_vorschuesse_weiter.ToolTip = "Belege speichern und weiter"
        '
        'btn_save_vorschüsse1
        '
        Me.btn_save_vorschüsse1.Image = CType(resources.GetObject("btn_save_vorschüsse1.Image"), System.Drawing.Image)
        Me.btn_save_vorschüsse1.Location = New System.Drawing.Point(604, 417)
        Me.btn_save_vorschüsse1.Name = "btn_save_vorschüsse1"
        Me.btn_save_vorschüsse1.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_vorschüsse1.TabIndex = 150
        Me.btn_save_vorschüsse1.ToolTip = "Vorschüsse speichern"
        '
        'btn_save_vorschüsse
        '
        Me.btn_save_vorschüsse.Image = CType(resources.GetObject("btn_save_vorschüsse.Image"), System.Drawing.Image)
        Me.btn_save_vorschüsse.Location = New System.Drawing.Point(578, 417)
        Me.btn_save_vorschüsse.Name = "btn_save_vorschüsse"
        Me.btn_save_vorschüsse.Size = New System.Drawing.Size(26, 28)
        Me.btn_save_vorschüsse.TabIndex = 122
        Me.btn_save_vorschüsse.ToolTip = "Vorschüsse speichern und zurück"
        '
        'GroupControl17
        '
        Me.GroupControl17.Controls.Add(Me.VorschüsseGrid)
        Me.GroupControl17.Location = New System.Drawing.Point(8, 43)
        Me.GroupControl17.Name = "GroupControl17"
        Me.GroupControl17.Size = New System.Drawing.Size(648, 368)
        Me.GroupControl17.TabIndex = 3
        Me.GroupControl17.Text = "Vorschüsse"
        '
        'VorschüsseGrid
        '
        Me.VorschüsseGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VorschüsseGrid.Location = New System.Drawing.Point(2, 22)
        Me.VorschüsseGrid.MainView = Me.VorschüsseGridView
        Me.VorschüsseGrid.Name = "VorschüsseGrid"
        Me.VorschüsseGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.VorschussBemerkungMemo, Me.VorschussDateEdit})
        Me.VorschüsseGrid.Size = New System.Drawing.Size(644, 344)
        Me.VorschüsseGrid.TabIndex = 0
        Me.VorschüsseGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.VorschüsseGridView})
        '
        'VorschüsseGridView
        '
        Me.VorschüsseGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30})
        Me.VorschüsseGridView.GridControl = Me.VorschüsseGrid
        Me.VorschüsseGridView.Name = "VorschüsseGridView"
        Me.VorschüsseGridView.OptionsCustomization.AllowGroup = False
        Me.VorschüsseGridView.OptionsView.EnableAppearanceOddRow = True
        Me.VorschüsseGridView.OptionsView.RowAutoHeight = True
        Me.VorschüsseGridView.OptionsView.ShowGroupPanel = False
        Me.VorschüsseGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn26, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "BelegNr"
        Me.GridColumn26.FieldName = "Belegnummer"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.AllowMove = False
        Me.GridColumn26.OptionsColumn.FixedWidth = True
        Me.GridColumn26.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 0
        Me.GridColumn26.Width = 70
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Datum"
        Me.GridColumn27.ColumnEdit = Me.VorschussDateEdit
        Me.GridColumn27.FieldName = "Datum"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.OptionsColumn.AllowMove = False
        Me.GridColumn27.OptionsColumn.FixedWidth = True
        Me.GridColumn27.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 1
        Me.GridColumn27.Width = 100
        '
        'VorschussDateEdit
        '
        Me.VorschussDateEdit.AutoHeight = False
        Me.VorschussDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.VorschussDateEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.VorschussDateEdit.Name = "VorschussDateEdit"
        '
        'VorschussDateEdit.VistaTimeProperties
        '
        Me.VorschussDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Brutto"
        Me.GridColumn28.DisplayFormat.FormatString = "c"
        Me.GridColumn28.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn28.FieldName = "BetragBrutto"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.OptionsColumn.AllowMove = False
        Me.GridColumn28.OptionsColumn.FixedWidth = True
        Me.GridColumn28.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 2
        Me.GridColumn28.Width = 70
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Bemerkung"
        Me.GridColumn29.ColumnEdit = Me.VorschussBemerkungMemo
        Me.GridColumn29.FieldName = "Bemerkung"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.OptionsColumn.AllowMove = False
        Me.GridColumn29.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 3
        Me.GridColumn29.Width = 381
        '
        'VorschussBemerkungMemo
        '
        Me.VorschussBemerkungMemo.Name = "VorschussBemerkungMemo"
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "ReiseID"
        Me.GridColumn30.FieldName = "ReiseID"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.OptionsColumn.AllowEdit = False
        Me.GridColumn30.OptionsColumn.AllowFocus = False
        Me.GridColumn30.OptionsColumn.AllowMove = False
        Me.GridColumn30.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn30.OptionsFilter.AllowFilter = False
        '
        'GroupControl18
        '
        Me.GroupControl18.Controls.Add(Me.btn_vorschuss_deleteall)
        Me.GroupControl18.Controls.Add(Me.btn_vorschuss_delete)
        Me.GroupControl18.Controls.Add(Me.btn_vorschuss_neu)
        Me.GroupControl18.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl18.Name = "GroupControl18"
        Me.GroupControl18.ShowCaption = False
        Me.GroupControl18.Size = New System.Drawing.Size(648, 34)
        Me.GroupControl18.TabIndex = 2
        Me.GroupControl18.Text = "GroupControl18"
        '
        'btn_vorschuss_deleteall
        '
        Me.btn_vorschuss_deleteall.Image = CType(resources.GetObject("btn_vorschuss_deleteall.Image"), System.Drawing.Image)
        Me.btn_vorschuss_deleteall.Location = New System.Drawing.Point(72, 3)
        Me.btn_vorschuss_deleteall.Name = "btn_vorschuss_deleteall"
        Me.btn_vorschuss_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_vorschuss_deleteall.TabIndex = 130
        Me.btn_vorschuss_deleteall.Text = "al"
        Me.btn_vorschuss_deleteall.ToolTip = "Alle Belege löschen"
        '
        'btn_vorschuss_delete
        '
        Me.btn_vorschuss_delete.Image = CType(resources.GetObject("btn_vorschuss_delete.Image"), System.Drawing.Image)
        Me.btn_vorschuss_delete.ImageList = Me.ImageList1
        Me.btn_vorschuss_delete.Location = New System.Drawing.Point(40, 3)
        Me.btn_vorschuss_delete.Name = "btn_vorschuss_delete"
        Me.btn_vorschuss_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_vorschuss_delete.TabIndex = 129
        Me.btn_vorschuss_delete.Text = "l"
        Me.btn_vorschuss_delete.ToolTip = "Aktiven Beleg löschen"
        '
        'btn_vorschuss_neu
        '
        Me.btn_vorschuss_neu.Image = CType(resources.GetObject("btn_vorschuss_neu.Image"), System.Drawing.Image)
        Me.btn_vorschuss_neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_vorschuss_neu.Name = "btn_vorschuss_neu"
        Me.btn_vorschuss_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_vorschuss_neu.TabIndex = 128
        Me.btn_vorschuss_neu.Text = "n"
        Me.btn_vorschuss_neu.ToolTip = "Neuen Beleg anlegen"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.btn_Save_Abrechnung)
        Me.TabPage8.Controls.Add(Me.btn_ret_Abrechnung)
        Me.TabPage8.Controls.Add(Me.GroupControl7)
        Me.TabPage8.Controls.Add(Me.GroupControl12)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(667, 479)
        Me.TabPage8.Text = "Abrechnung"
        '
        'btn_Save_Abrechnung
        '
        Me.btn_Save_Abrechnung.Image = CType(resources.GetObject("btn_Save_Abrechnung.Image"), System.Drawing.Image)
        Me.btn_Save_Abrechnung.Location = New System.Drawing.Point(604, 417)
        Me.btn_Save_Abrechnung.Name = "btn_Save_Abrechnung"
        Me.btn_Save_Abrechnung.Size = New System.Drawing.Size(26, 28)
        Me.btn_Save_Abrechnung.TabIndex = 154
        Me.btn_Save_Abrechnung.ToolTip = "Vorschüsse speichern"
        '
        'btn_ret_Abrechnung
        '
        Me.btn_ret_Abrechnung.Image = CType(resources.GetObject("btn_ret_Abrechnung.Image"), System.Drawing.Image)
        Me.btn_ret_Abrechnung.Location = New System.Drawing.Point(578, 417)
        Me.btn_ret_Abrechnung.Name = "btn_ret_Abrechnung"
        Me.btn_ret_Abrechnung.Size = New System.Drawing.Size(26, 28)
        Me.btn_ret_Abrechnung.TabIndex = 153
        Me.btn_ret_Abrechnung.ToolTip = "Vorschüsse speichern und zurück"
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.AuszahlungGrid)
        Me.GroupControl7.Location = New System.Drawing.Point(8, 43)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(648, 368)
        Me.GroupControl7.TabIndex = 152
        Me.GroupControl7.Text = "Auszahlungen"
        '
        'AuszahlungGrid
        '
        Me.AuszahlungGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuszahlungGrid.Location = New System.Drawing.Point(2, 22)
        Me.AuszahlungGrid.MainView = Me.AuszahlungGridView
        Me.AuszahlungGrid.Name = "AuszahlungGrid"
        Me.AuszahlungGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepAuszBemerkungMemo, Me.RepAuszDatum})
        Me.AuszahlungGrid.Size = New System.Drawing.Size(644, 344)
        Me.AuszahlungGrid.TabIndex = 0
        Me.AuszahlungGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.AuszahlungGridView})
        '
        'AuszahlungGridView
        '
        Me.AuszahlungGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49})
        Me.AuszahlungGridView.GridControl = Me.AuszahlungGrid
        Me.AuszahlungGridView.Name = "AuszahlungGridView"
        Me.AuszahlungGridView.OptionsCustomization.AllowGroup = False
        Me.AuszahlungGridView.OptionsView.EnableAppearanceOddRow = True
        Me.AuszahlungGridView.OptionsView.RowAutoHeight = True
        Me.AuszahlungGridView.OptionsView.ShowGroupPanel = False
        Me.AuszahlungGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn45, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn45
        '
        Me.GridColumn45.Caption = "BelegNr"
        Me.GridColumn45.FieldName = "Belegnummer"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowMove = False
        Me.GridColumn45.OptionsColumn.FixedWidth = True
        Me.GridColumn45.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 0
        Me.GridColumn45.Width = 70
        '
        'GridColumn46
        '
        Me.GridColumn46.Caption = "Datum"
        Me.GridColumn46.ColumnEdit = Me.RepAuszDatum
        Me.GridColumn46.FieldName = "Datum"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowMove = False
        Me.GridColumn46.OptionsColumn.FixedWidth = True
        Me.GridColumn46.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 1
        Me.GridColumn46.Width = 100
        '
        'RepAuszDatum
        '
        Me.RepAuszDatum.AutoHeight = False
        Me.RepAuszDatum.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepAuszDatum.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepAuszDatum.Name = "RepAuszDatum"
        '
        'RepAuszDatum.VistaTimeProperties
        '
        Me.RepAuszDatum.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Brutto"
        Me.GridColumn47.DisplayFormat.FormatString = "c"
        Me.GridColumn47.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn47.FieldName = "BetragBrutto"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowMove = False
        Me.GridColumn47.OptionsColumn.FixedWidth = True
        Me.GridColumn47.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 2
        Me.GridColumn47.Width = 70
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "Bemerkung"
        Me.GridColumn48.ColumnEdit = Me.RepAuszBemerkungMemo
        Me.GridColumn48.FieldName = "Bemerkung"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowMove = False
        Me.GridColumn48.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 3
        Me.GridColumn48.Width = 381
        '
        'RepAuszBemerkungMemo
        '
        Me.RepAuszBemerkungMemo.Name = "RepAuszBemerkungMemo"
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "ReiseID"
        Me.GridColumn49.FieldName = "ReiseID"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.OptionsColumn.AllowEdit = False
        Me.GridColumn49.OptionsColumn.AllowFocus = False
        Me.GridColumn49.OptionsColumn.AllowMove = False
        Me.GridColumn49.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn49.OptionsFilter.AllowFilter = False
        '
        'GroupControl12
        '
        Me.GroupControl12.Controls.Add(Me.btn_Abrechnung_DeleteAll)
        Me.GroupControl12.Controls.Add(Me.btn_Abrechnung_Delete)
        Me.GroupControl12.Controls.Add(Me.btn_Abrechnung_Neu)
        Me.GroupControl12.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl12.ShowCaption = False
        Me.GroupControl12.Size = New System.Drawing.Size(648, 34)
        Me.GroupControl12.TabIndex = 151
        Me.GroupControl12.Text = "GroupControl12"
        '
        'btn_Abrechnung_DeleteAll
        '
        Me.btn_Abrechnung_DeleteAll.Image = CType(resources.GetObject("btn_Abrechnung_DeleteAll.Image"), System.Drawing.Image)
        Me.btn_Abrechnung_DeleteAll.Location = New System.Drawing.Point(72, 3)
        Me.btn_Abrechnung_DeleteAll.Name = "btn_Abrechnung_DeleteAll"
        Me.btn_Abrechnung_DeleteAll.Size = New System.Drawing.Size(26, 28)
        Me.btn_Abrechnung_DeleteAll.TabIndex = 130
        Me.btn_Abrechnung_DeleteAll.Text = "al"
        Me.btn_Abrechnung_DeleteAll.ToolTip = "Alle Belege löschen"
        '
        'btn_Abrechnung_Delete
        '
        Me.btn_Abrechnung_Delete.Image = CType(resources.GetObject("btn_Abrechnung_Delete.Image"), System.Drawing.Image)
        Me.btn_Abrechnung_Delete.ImageList = Me.ImageList1
        Me.btn_Abrechnung_Delete.Location = New System.Drawing.Point(40, 3)
        Me.btn_Abrechnung_Delete.Name = "btn_Abrechnung_Delete"
        Me.btn_Abrechnung_Delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_Abrechnung_Delete.TabIndex = 129
        Me.btn_Abrechnung_Delete.Text = "l"
        Me.btn_Abrechnung_Delete.ToolTip = "Aktiven Beleg löschen"
        '
        'btn_Abrechnung_Neu
        '
        Me.btn_Abrechnung_Neu.Image = CType(resources.GetObject("btn_Abrechnung_Neu.Image"), System.Drawing.Image)
        Me.btn_Abrechnung_Neu.Location = New System.Drawing.Point(8, 3)
        Me.btn_Abrechnung_Neu.Name = "btn_Abrechnung_Neu"
        Me.btn_Abrechnung_Neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_Abrechnung_Neu.TabIndex = 128
        Me.btn_Abrechnung_Neu.Text = "n"
        Me.btn_Abrechnung_Neu.ToolTip = "Neuen Beleg anlegen"
        '
        'Images24
        '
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
        '
        'BarLarge_save
        '
        Me.BarLarge_save.Caption = "&Schließen"
        Me.BarLarge_save.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Right
        Me.BarLarge_save.Hint = "Reise speichern und schließen"
        Me.BarLarge_save.Id = 7
        Me.BarLarge_save.LargeGlyph = My.Resources.Resources.Close32
        Me.BarLarge_save.Name = "BarLarge_save"
        Me.BarLarge_save.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        ToolTipTitleItem19.Text = "Schließen"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Reise speichern und Fenster schließen"
        ToolTipTitleItem20.Appearance.Image = My.Resources.Resources.Close32
        ToolTipTitleItem20.Appearance.Options.UseImage = True
        ToolTipTitleItem20.Image = My.Resources.Resources.Close32
        ToolTipTitleItem20.LeftIndent = 6
        SuperToolTip11.Items.Add(ToolTipTitleItem19)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem20)
        Me.BarLarge_save.SuperTip = SuperToolTip11
        '
        'Status
        '
        Me.Status.Caption = "[abgeschlossen ]"
        Me.Status.Id = 2
        Me.Status.Name = "Status"
        Me.Status.TextAlignment = System.Drawing.StringAlignment.Near
        Me.Status.Width = 100
        '
        'StatusText
        '
        Me.StatusText.Id = 0
        Me.StatusText.Name = "StatusText"
        Me.StatusText.TextAlignment = System.Drawing.StringAlignment.Near
        Me.StatusText.Width = 32
        '
        'Bar_exit
        '
        Me.Bar_exit.Caption = "Schließen"
        Me.Bar_exit.Hint = "Reise schließen"
        Me.Bar_exit.Id = 4
        Me.Bar_exit.LargeGlyph = CType(resources.GetObject("Bar_exit.LargeGlyph"), System.Drawing.Image)
        Me.Bar_exit.Name = "Bar_exit"
        Me.Bar_exit.ShowCaptionOnBar = False
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationIcon = My.Resources.Resources.Button
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.StatusText, Me.Status, Me.Bar_exit, Me.BarLarge_save, Me.PrintPreviewStaticItem1, Me.BarStaticItem1, Me.PrintPreviewStaticItem2, Me.BarStaticItem2, Me.bbiAbrechnung, Me.bbiVorschau, Me.bbiDruck, Me.bbiSave, Me.bbiDelete, Me.bbiZurück, Me.bbiAbschließen, Me.beiStatus, Me.bbiBack, Me.bbiForward, Me.beiHinweis2, Me.bbiAntrag, Me.bbiStatus, Me.bbiStatusAbgeschl, Me.bbiKontierung})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 116
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemZoomTrackBar1, Me.RepositoryItemZoomTrackBar2, Me.RepositoryItemRadioGroup1, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemMemoEdit1})
        Me.RibbonControl1.SelectedPage = Me.RibbonPage1
        Me.RibbonControl1.ShowCategoryInCaption = False
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(944, 123)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.bbiBack)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.bbiForward)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        Me.RibbonControl1.TransparentEditors = True
        '
        'PrintPreviewStaticItem1
        '
        Me.PrintPreviewStaticItem1.Caption = "Page 0 of 0"
        Me.PrintPreviewStaticItem1.Id = 45
        Me.PrintPreviewStaticItem1.LeftIndent = 1
        Me.PrintPreviewStaticItem1.Name = "PrintPreviewStaticItem1"
        Me.PrintPreviewStaticItem1.RightIndent = 1
        Me.PrintPreviewStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        Me.PrintPreviewStaticItem1.Type = "PageOfPages"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Id = 46
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        Me.BarStaticItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PrintPreviewStaticItem2
        '
        Me.PrintPreviewStaticItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.PrintPreviewStaticItem2.Caption = "100%"
        Me.PrintPreviewStaticItem2.Id = 47
        Me.PrintPreviewStaticItem2.Name = "PrintPreviewStaticItem2"
        Me.PrintPreviewStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        Me.PrintPreviewStaticItem2.Type = "ZoomFactorText"
        Me.PrintPreviewStaticItem2.Width = 40
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Id = 94
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        Me.BarStaticItem2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiAbrechnung
        '
        Me.bbiAbrechnung.Caption = "Abrechnung"
        Me.bbiAbrechnung.Glyph = My.Resources.Resources.PrintOptions16
        Me.bbiAbrechnung.Id = 97
        Me.bbiAbrechnung.Name = "bbiAbrechnung"
        ToolTipTitleItem40.Text = "Abrechnung"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Auswahl der zu druckenden Elemente"
        ToolTipTitleItem41.Appearance.Image = My.Resources.Resources.PrintOptions16
        ToolTipTitleItem41.Appearance.Options.UseImage = True
        ToolTipTitleItem41.Image = My.Resources.Resources.PrintOptions16
        ToolTipTitleItem41.LeftIndent = 6
        SuperToolTip18.Items.Add(ToolTipTitleItem40)
        SuperToolTip18.Items.Add(ToolTipItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem41)
        Me.bbiAbrechnung.SuperTip = SuperToolTip18
        '
        'bbiVorschau
        '
        Me.bbiVorschau.Caption = "Vorschau"
        Me.bbiVorschau.Glyph = My.Resources.Resources.preview
        Me.bbiVorschau.Id = 98
        Me.bbiVorschau.Name = "bbiVorschau"
        ToolTipTitleItem42.Text = "Vorschau"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Vorschau der Reisekostenabrechnung anzeigen"
        ToolTipTitleItem43.Appearance.Image = My.Resources.Resources.preview
        ToolTipTitleItem43.Appearance.Options.UseImage = True
        ToolTipTitleItem43.Image = My.Resources.Resources.preview
        ToolTipTitleItem43.LeftIndent = 6
        SuperToolTip19.Items.Add(ToolTipTitleItem42)
        SuperToolTip19.Items.Add(ToolTipItem19)
        SuperToolTip19.Items.Add(ToolTipTitleItem43)
        Me.bbiVorschau.SuperTip = SuperToolTip19
        '
        'bbiDruck
        '
        Me.bbiDruck.Caption = "Drucken"
        Me.bbiDruck.Glyph = My.Resources.Resources.print_2
        Me.bbiDruck.Id = 99
        Me.bbiDruck.Name = "bbiDruck"
        ToolTipTitleItem37.Text = "Drucken"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Direkter Druck der Reisekostenabrechnung ohne Vorschau."
        ToolTipTitleItem38.Appearance.Image = My.Resources.Resources.print_2
        ToolTipTitleItem38.Appearance.Options.UseImage = True
        ToolTipTitleItem38.Image = My.Resources.Resources.print_2
        ToolTipTitleItem38.LeftIndent = 6
        SuperToolTip17.Items.Add(ToolTipTitleItem37)
        SuperToolTip17.Items.Add(ToolTipItem17)
        SuperToolTip17.Items.Add(ToolTipTitleItem38)
        Me.bbiDruck.SuperTip = SuperToolTip17
        '
        'bbiSave
        '
        Me.bbiSave.Caption = "Speichern"
        Me.bbiSave.Glyph = My.Resources.Resources.save16
        Me.bbiSave.Id = 100
        Me.bbiSave.Name = "bbiSave"
        ToolTipTitleItem39.Text = "Speichern"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Reise speichern"
        ToolTipTitleItem44.Appearance.Image = My.Resources.Resources.save16
        ToolTipTitleItem44.Appearance.Options.UseImage = True
        ToolTipTitleItem44.Image = My.Resources.Resources.save16
        ToolTipTitleItem44.LeftIndent = 6
        SuperToolTip20.Items.Add(ToolTipTitleItem39)
        SuperToolTip20.Items.Add(ToolTipItem20)
        SuperToolTip20.Items.Add(ToolTipTitleItem44)
        Me.bbiSave.SuperTip = SuperToolTip20
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Löschen"
        Me.bbiDelete.Glyph = My.Resources.Resources.delete
        Me.bbiDelete.Id = 101
        Me.bbiDelete.Name = "bbiDelete"
        ToolTipTitleItem45.Text = "Löschen"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Reise löschen"
        ToolTipTitleItem46.Appearance.Image = My.Resources.Resources.delete
        ToolTipTitleItem46.Appearance.Options.UseImage = True
        ToolTipTitleItem46.Image = My.Resources.Resources.delete
        ToolTipTitleItem46.LeftIndent = 6
        SuperToolTip21.Items.Add(ToolTipTitleItem45)
        SuperToolTip21.Items.Add(ToolTipItem21)
        SuperToolTip21.Items.Add(ToolTipTitleItem46)
        Me.bbiDelete.SuperTip = SuperToolTip21
        '
        'bbiZurück
        '
        Me.bbiZurück.Caption = "Reise zurücksetzen"
        Me.bbiZurück.Glyph = My.Resources.Resources.CategoryRed16
        Me.bbiZurück.Id = 105
        Me.bbiZurück.Name = "bbiZurück"
        Me.bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiAbschließen
        '
        Me.bbiAbschließen.Caption = "Reise abschließen"
        Me.bbiAbschließen.Glyph = My.Resources.Resources.CategoryGreen16
        Me.bbiAbschließen.Id = 106
        Me.bbiAbschließen.Name = "bbiAbschließen"
        '
        'beiStatus
        '
        Me.beiStatus.CanOpenEdit = False
        Me.beiStatus.Caption = "Reise"
        Me.beiStatus.Edit = Me.RepositoryItemTextEdit1
        Me.beiStatus.EditValue = "offen"
        Me.beiStatus.Id = 107
        Me.beiStatus.Name = "beiStatus"
        Me.beiStatus.Width = 100
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.RepositoryItemTextEdit1.UseParentBackground = True
        '
        'bbiBack
        '
        Me.bbiBack.Caption = "Vorherige Reise"
        Me.bbiBack.Glyph = My.Resources.Resources.back
        Me.bbiBack.Id = 108
        Me.bbiBack.LargeGlyph = My.Resources.Resources.Back32
        Me.bbiBack.Name = "bbiBack"
        '
        'bbiForward
        '
        Me.bbiForward.Caption = "Nächste Reise"
        Me.bbiForward.Glyph = My.Resources.Resources.forward
        Me.bbiForward.Id = 109
        Me.bbiForward.LargeGlyph = My.Resources.Resources.Forward32
        Me.bbiForward.Name = "bbiForward"
        '
        'beiHinweis2
        '
        Me.beiHinweis2.Edit = Me.RepositoryItemMemoEdit1
        Me.beiHinweis2.EditHeight = 60
        Me.beiHinweis2.EditValue = "Mehrfache Auswärtstätigkeit! Dreimonatsfrist erreicht!"
        Me.beiHinweis2.Glyph = My.Resources.Resources.Warning
        Me.beiHinweis2.Id = 111
        Me.beiHinweis2.LargeGlyph = My.Resources.Resources.Warning
        Me.beiHinweis2.Name = "beiHinweis2"
        Me.beiHinweis2.Width = 268
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.AllowFocused = False
        Me.RepositoryItemMemoEdit1.LinesCount = 2
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        Me.RepositoryItemMemoEdit1.ReadOnly = True
        Me.RepositoryItemMemoEdit1.UseParentBackground = True
    End Sub

End Class
