Partial Class Kurse
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kurse))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.lbWaeID = New DevExpress.XtraEditors.LabelControl()
        Me.lbBezeichnung = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lbSymbol = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Waehrung = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colDatum = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepDatum = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colKurs = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepKurs = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.w = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        Me.BarManager2 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarButton_Close = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_neu = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Save = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Delete = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Waehrung = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.Waehrung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepKurs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(406, 410)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupControl2)
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(402, 406)
        Me.PanelControl2.TabIndex = 8
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.lbWaeID)
        Me.GroupControl2.Controls.Add(Me.lbBezeichnung)
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.lbSymbol)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.Waehrung)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(389, 78)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "Währung"
        '
        'lbWaeID
        '
        Me.lbWaeID.Location = New System.Drawing.Point(334, 50)
        Me.lbWaeID.Name = "lbWaeID"
        Me.lbWaeID.Size = New System.Drawing.Size(6, 13)
        Me.lbWaeID.TabIndex = 26
        Me.lbWaeID.Text = "0"
        Me.lbWaeID.Visible = False
        '
        'lbBezeichnung
        '
        Me.lbBezeichnung.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbBezeichnung.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbBezeichnung.Location = New System.Drawing.Point(89, 49)
        Me.lbBezeichnung.Name = "lbBezeichnung"
        Me.lbBezeichnung.Size = New System.Drawing.Size(236, 21)
        Me.lbBezeichnung.TabIndex = 25
        Me.lbBezeichnung.Text = "Euro"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 50)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl3.TabIndex = 24
        Me.LabelControl3.Text = "Bezeichnung"
        '
        'lbSymbol
        '
        Me.lbSymbol.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbSymbol.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lbSymbol.Location = New System.Drawing.Point(271, 23)
        Me.lbSymbol.Name = "lbSymbol"
        Me.lbSymbol.Size = New System.Drawing.Size(54, 20)
        Me.lbSymbol.TabIndex = 23
        Me.lbSymbol.Text = "€"
        Me.lbSymbol.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 26)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl2.TabIndex = 22
        Me.LabelControl2.Text = "ISO-Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(221, 26)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(34, 13)
        Me.LabelControl1.TabIndex = 21
        Me.LabelControl1.Text = "Symbol"
        Me.LabelControl1.Visible = False
        '
        'Waehrung
        '
        Me.Waehrung.EditValue = ""
        Me.Waehrung.Location = New System.Drawing.Point(88, 23)
        Me.Waehrung.Name = "Waehrung"
        Me.Waehrung.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Waehrung.Properties.NullText = "Nach Mitarbeiter"
        Me.Waehrung.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.Waehrung.Size = New System.Drawing.Size(80, 20)
        Me.Waehrung.TabIndex = 20
        Me.Waehrung.TabStop = False
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(8, 93)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepDatum, Me.RepKurs, Me.w})
        Me.GridControl1.Size = New System.Drawing.Size(389, 269)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDatum, Me.colKurs, Me.colCode})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colDatum
        '
        Me.colDatum.Caption = "Gültig am"
        Me.colDatum.ColumnEdit = Me.RepDatum
        Me.colDatum.FieldName = "Datum"
        Me.colDatum.Name = "colDatum"
        Me.colDatum.OptionsColumn.FixedWidth = True
        Me.colDatum.OptionsColumn.ShowInCustomizationForm = False
        Me.colDatum.Visible = True
        Me.colDatum.VisibleIndex = 0
        Me.colDatum.Width = 55
        '
        'RepDatum
        '
        Me.RepDatum.AutoHeight = False
        Me.RepDatum.DisplayFormat.FormatString = "d"
        Me.RepDatum.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepDatum.EditFormat.FormatString = "d"
        Me.RepDatum.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepDatum.Mask.EditMask = "d"
        Me.RepDatum.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.RepDatum.Name = "RepDatum"
        '
        'colKurs
        '
        Me.colKurs.AppearanceHeader.Options.UseTextOptions = True
        Me.colKurs.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colKurs.Caption = "Kurs zu 1 EUR"
        Me.colKurs.ColumnEdit = Me.RepKurs
        Me.colKurs.FieldName = "Kurs"
        Me.colKurs.Name = "colKurs"
        Me.colKurs.OptionsColumn.FixedWidth = True
        Me.colKurs.OptionsColumn.ShowInCustomizationForm = False
        Me.colKurs.Visible = True
        Me.colKurs.VisibleIndex = 1
        Me.colKurs.Width = 127
        '
        'RepKurs
        '
        Me.RepKurs.AutoHeight = False
        Me.RepKurs.DisplayFormat.FormatString = "n5"
        Me.RepKurs.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepKurs.EditFormat.FormatString = "n5"
        Me.RepKurs.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepKurs.Mask.EditMask = "n5"
        Me.RepKurs.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepKurs.MaxLength = 5
        Me.RepKurs.Name = "RepKurs"
        '
        'colCode
        '
        Me.colCode.Caption = "Code"
        Me.colCode.ColumnEdit = Me.w
        Me.colCode.FieldName = "Code"
        Me.colCode.Name = "colCode"
        Me.colCode.OptionsColumn.AllowEdit = False
        Me.colCode.OptionsColumn.FixedWidth = True
        Me.colCode.OptionsColumn.ReadOnly = True
        Me.colCode.OptionsColumn.ShowInCustomizationForm = False
        '
        'w
        '
        Me.w.AutoHeight = False
        Me.w.Mask.EditMask = "d"
        Me.w.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.w.MaxLength = 50
        Me.w.Name = "w"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Neu"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Löschen"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Alle löschen"
        '
        'Images24
        '
        Me.Images24.ImageStream = CType(resources.GetObject("Images24.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images24.TransparentColor = System.Drawing.Color.Empty
        Me.Images24.Images.SetKeyName(0, "")
        Me.Images24.Images.SetKeyName(1, "")
        Me.Images24.Images.SetKeyName(2, "")
        Me.Images24.Images.SetKeyName(3, "")
        '
        'BarManager2
        '
        Me.BarManager2.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager2.DockControls.Add(Me.BarDockControl1)
        Me.BarManager2.DockControls.Add(Me.BarDockControl2)
        Me.BarManager2.DockControls.Add(Me.BarDockControl3)
        Me.BarManager2.DockControls.Add(Me.BarDockControl4)
        Me.BarManager2.Form = Me
        Me.BarManager2.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButton_Close, Me.BarButton_neu, Me.BarButton_Delete, Me.BarButton_Save, Me.BarButton_Waehrung})
        Me.BarManager2.MaxItemId = 5
        '
        'Bar2
        '
        Me.Bar2.BarName = "Tools"
        Me.Bar2.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Close), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_neu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Save), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Delete), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Waehrung, True)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.Text = "Tools"
        '
        'BarButton_Close
        '
        Me.BarButton_Close.Caption = "Schließen"
        Me.BarButton_Close.Glyph = My.Resources.Resources.close
        Me.BarButton_Close.Id = 0
        Me.BarButton_Close.Name = "BarButton_Close"
        Me.BarButton_Close.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_neu
        '
        Me.BarButton_neu.Caption = "Neu"
        Me.BarButton_neu.Glyph = My.Resources.Resources._new
        Me.BarButton_neu.Id = 1
        Me.BarButton_neu.Name = "BarButton_neu"
        Me.BarButton_neu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_Save
        '
        Me.BarButton_Save.Caption = "Speichern"
        Me.BarButton_Save.Glyph = My.Resources.Resources.save16
        Me.BarButton_Save.Id = 3
        Me.BarButton_Save.Name = "BarButton_Save"
        Me.BarButton_Save.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_Delete
        '
        Me.BarButton_Delete.Caption = "Löschen"
        Me.BarButton_Delete.Glyph = My.Resources.Resources.delete1
        Me.BarButton_Delete.Id = 2
        Me.BarButton_Delete.Name = "BarButton_Delete"
        Me.BarButton_Delete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_Waehrung
        '
        Me.BarButton_Waehrung.Caption = "Währungen"
        Me.BarButton_Waehrung.Glyph = My.Resources.Resources.Format_Currency
        Me.BarButton_Waehrung.Id = 4
        Me.BarButton_Waehrung.Name = "BarButton_Waehrung"
        Me.BarButton_Waehrung.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Kurse
        '
        Me.ClientSize = New System.Drawing.Size(406, 436)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.BarDockControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kurse"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Währungskurse"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.Waehrung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKurs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents BarManager2 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButton_Close As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarButton_neu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents BarButton_Delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Save As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDatum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepKurs As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colKurs As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents w As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepDatum As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbBezeichnung As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbSymbol As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Waehrung As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents colCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarButton_Waehrung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lbWaeID As DevExpress.XtraEditors.LabelControl
End Class
