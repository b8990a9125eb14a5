<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entfernungen
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Entfernungen))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StartortCombo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colZielort = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepLookUpZielort = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colLandID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PauschalenLandLookUp1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepKM = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarSchließen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_startorte = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Zielorte = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartortCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepLookUpZielort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepKM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(508, 374)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(504, 370)
        Me.PanelControl2.TabIndex = 8
        Me.PanelControl2.Text = "PanelControl2"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PauschalenLandLookUp1, Me.RepLookUpZielort, Me.StartortCombo, Me.RepKM})
        Me.GridControl1.Size = New System.Drawing.Size(500, 366)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.colZielort, Me.colLandID, Me.GridColumn2})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Startort"
        Me.GridColumn1.ColumnEdit = Me.StartortCombo
        Me.GridColumn1.FieldName = "Startort"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 140
        '
        'StartortCombo
        '
        Me.StartortCombo.AutoHeight = False
        Me.StartortCombo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StartortCombo.Name = "StartortCombo"
        '
        'colZielort
        '
        Me.colZielort.Caption = "Zielort"
        Me.colZielort.ColumnEdit = Me.RepLookUpZielort
        Me.colZielort.FieldName = "Zielort"
        Me.colZielort.Name = "colZielort"
        Me.colZielort.OptionsColumn.AllowMove = False
        Me.colZielort.OptionsColumn.ShowInCustomizationForm = False
        Me.colZielort.Visible = True
        Me.colZielort.VisibleIndex = 1
        Me.colZielort.Width = 140
        '
        'RepLookUpZielort
        '
        Me.RepLookUpZielort.AutoHeight = False
        Me.RepLookUpZielort.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepLookUpZielort.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Zielort", "Zielort", 150), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land", 150), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.RepLookUpZielort.DisplayMember = "Zielort"
        Me.RepLookUpZielort.Name = "RepLookUpZielort"
        Me.RepLookUpZielort.NullText = "Zielorte"
        Me.RepLookUpZielort.PopupWidth = 300
        Me.RepLookUpZielort.ValueMember = "Zielort"
        '
        'colLandID
        '
        Me.colLandID.Caption = "Land-Zielort"
        Me.colLandID.ColumnEdit = Me.PauschalenLandLookUp1
        Me.colLandID.FieldName = "LandID"
        Me.colLandID.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.colLandID.Name = "colLandID"
        Me.colLandID.OptionsColumn.AllowEdit = False
        Me.colLandID.OptionsColumn.AllowFocus = False
        Me.colLandID.OptionsColumn.AllowMove = False
        Me.colLandID.OptionsColumn.ShowInCustomizationForm = False
        Me.colLandID.OptionsFilter.AllowAutoFilter = False
        Me.colLandID.OptionsFilter.AllowFilter = False
        Me.colLandID.Visible = True
        Me.colLandID.VisibleIndex = 2
        Me.colLandID.Width = 134
        '
        'PauschalenLandLookUp1
        '
        Me.PauschalenLandLookUp1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PauschalenLandLookUp1.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Land", 150), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None)})
        Me.PauschalenLandLookUp1.DisplayMember = "Name"
        Me.PauschalenLandLookUp1.Name = "PauschalenLandLookUp1"
        Me.PauschalenLandLookUp1.NullText = "Land auswählen"
        Me.PauschalenLandLookUp1.ValueMember = "LandID"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "KM"
        Me.GridColumn2.ColumnEdit = Me.RepKM
        Me.GridColumn2.FieldName = "KM"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        Me.GridColumn2.Width = 65
        '
        'RepKM
        '
        Me.RepKM.AutoHeight = False
        Me.RepKM.Name = "RepKM"
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarNeu, Me.BarDelete, Me.BarSchließen, Me.BarSpeichern, Me.BarButton_startorte, Me.BarButton_Zielorte})
        Me.BarManager1.MaxItemId = 10
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSchließen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarNeu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSpeichern), New DevExpress.XtraBars.LinkPersistInfo(Me.BarDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_startorte, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Zielorte)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Toolbar"
        '
        'BarSchließen
        '
        Me.BarSchließen.Caption = "Schließen"
        Me.BarSchließen.Glyph = My.Resources.close
        Me.BarSchließen.Hint = "Schließen"
        Me.BarSchließen.Id = 6
        Me.BarSchließen.Name = "BarSchließen"
        Me.BarSchließen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarNeu
        '
        Me.BarNeu.Caption = "Neu"
        Me.BarNeu.Glyph = My.Resources._new
        Me.BarNeu.Hint = "Neuen Zielort anlegen"
        Me.BarNeu.Id = 0
        Me.BarNeu.LargeImageIndex = 0
        Me.BarNeu.Name = "BarNeu"
        Me.BarNeu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSpeichern
        '
        Me.BarSpeichern.Caption = "Speichern"
        Me.BarSpeichern.Glyph = My.Resources.save16
        Me.BarSpeichern.Hint = "Speichern"
        Me.BarSpeichern.Id = 7
        Me.BarSpeichern.Name = "BarSpeichern"
        Me.BarSpeichern.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarDelete
        '
        Me.BarDelete.Caption = "Löschen"
        Me.BarDelete.Glyph = My.Resources.delete
        Me.BarDelete.Hint = "Ausgewählten Zielort löschen"
        Me.BarDelete.Id = 1
        Me.BarDelete.LargeImageIndex = 1
        Me.BarDelete.Name = "BarDelete"
        Me.BarDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_startorte
        '
        Me.BarButton_startorte.Caption = "Startorte"
        Me.BarButton_startorte.Glyph = My.Resources.start
        Me.BarButton_startorte.Hint = "Startorte verwalten"
        Me.BarButton_startorte.Id = 8
        Me.BarButton_startorte.Name = "BarButton_startorte"
        Me.BarButton_startorte.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_Zielorte
        '
        Me.BarButton_Zielorte.Caption = "Zielorte"
        Me.BarButton_Zielorte.Glyph = My.Resources.ziel
        Me.BarButton_Zielorte.Hint = "Zielorte verwalten"
        Me.BarButton_Zielorte.Id = 9
        Me.BarButton_Zielorte.Name = "BarButton_Zielorte"
        Me.BarButton_Zielorte.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Entfernungen
        '
        Me.ClientSize = New System.Drawing.Size(508, 400)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Entfernungen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entfernungen zw. Startort und Zielort"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartortCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepLookUpZielort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarSchließen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents colLandID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PauschalenLandLookUp1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colZielort As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepLookUpZielort As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents StartortCombo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepKM As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_startorte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Zielorte As DevExpress.XtraBars.BarButtonItem
End Class
