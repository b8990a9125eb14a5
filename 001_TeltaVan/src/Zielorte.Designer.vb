Option Strict Off
Option Explicit On

Partial Class Zielorte
	Inherits DevExpress.XtraEditors.XtraForm
	
	
	Friend WithEvents BarSchließen As DevExpress.XtraBars.BarButtonItem
	
	Friend WithEvents BarSpeichern As DevExpress.XtraBars.BarButtonItem
	
	Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
	
	Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
	
	Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
	
	Friend WithEvents BarCheckItem2 As DevExpress.XtraBars.BarCheckItem
	
	Friend WithEvents bciLaender As DevExpress.XtraBars.BarCheckItem
	
	
	Public Sub New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'Add any initialization after the InitializeComponent() call.
		
	End Sub
	
	'Form overrides dispose to clean up the component list.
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
	Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
	Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
	Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
	Friend WithEvents BarNeu As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents BarDelete As DevExpress.XtraBars.BarButtonItem
	Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
	Friend WithEvents PauschalenDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
	Friend WithEvents colLandID As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents PauschalenLandLookUp1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
	Friend WithEvents PauschalenCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
	Friend WithEvents colZielort As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
	Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
	Friend WithEvents RepZielorte As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
	
	
<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Zielorte))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colZielort = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepZielorte = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colLandID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PauschalenLandLookUp1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PauschalenDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.PauschalenCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarSchließen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarNeu = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.bciLaender = New DevExpress.XtraBars.BarCheckItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepZielorte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(403, 374)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(399, 370)
        Me.PanelControl2.TabIndex = 8
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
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
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.PauschalenLandLookUp1, Me.PauschalenDateEdit1, Me.PauschalenCheckEdit1, Me.RepZielorte})
        Me.GridControl1.Size = New System.Drawing.Size(395, 366)
        Me.GridControl1.TabIndex = 1
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colZielort, Me.colLandID, Me.colName})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colZielort
        '
        Me.colZielort.Caption = "Zielort"
        Me.colZielort.ColumnEdit = Me.RepZielorte
        Me.colZielort.FieldName = "Zielort"
        Me.colZielort.Name = "colZielort"
        Me.colZielort.OptionsColumn.AllowMove = False
        Me.colZielort.OptionsColumn.ShowInCustomizationForm = False
        Me.colZielort.Visible = True
        Me.colZielort.VisibleIndex = 0
        Me.colZielort.Width = 150
        '
        'RepZielorte
        '
        Me.RepZielorte.AutoHeight = False
        Me.RepZielorte.Name = "RepZielorte"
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
        Me.colLandID.OptionsFilter.AllowAutoFilter = False
        Me.colLandID.OptionsFilter.AllowFilter = False
        Me.colLandID.Visible = True
        Me.colLandID.VisibleIndex = 1
        Me.colLandID.Width = 167
        '
        'PauschalenLandLookUp1
        '
        Me.PauschalenLandLookUp1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PauschalenLandLookUp1.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 150, "Land"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.PauschalenLandLookUp1.DisplayMember = "Name"
        Me.PauschalenLandLookUp1.Name = "PauschalenLandLookUp1"
        Me.PauschalenLandLookUp1.NullText = "Land auswählen"
        Me.PauschalenLandLookUp1.ValueMember = "LandID"
        '
        'colName
        '
        Me.colName.Caption = "Landname"
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.OptionsColumn.AllowFocus = False
        Me.colName.OptionsColumn.AllowMove = False
        Me.colName.OptionsColumn.ShowInCustomizationForm = False
        Me.colName.OptionsFilter.AllowAutoFilter = False
        Me.colName.OptionsFilter.AllowFilter = False
        '
        'PauschalenDateEdit1
        '
        Me.PauschalenDateEdit1.AutoHeight = False
        Me.PauschalenDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PauschalenDateEdit1.Name = "PauschalenDateEdit1"
        Me.PauschalenDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'PauschalenCheckEdit1
        '
        Me.PauschalenCheckEdit1.AutoHeight = False
        Me.PauschalenCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.PauschalenCheckEdit1.Name = "PauschalenCheckEdit1"
        Me.PauschalenCheckEdit1.PictureChecked = CType(resources.GetObject("PauschalenCheckEdit1.PictureChecked"), System.Drawing.Image)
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarNeu, Me.BarDelete, Me.BarSchließen, Me.BarSpeichern, Me.bciLaender})
        Me.BarManager1.MaxItemId = 13
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSchließen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarNeu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSpeichern), New DevExpress.XtraBars.LinkPersistInfo(Me.BarDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.bciLaender)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Toolbar"
        '
        'BarSchließen
        '
        Me.BarSchließen.Caption = "Schließen"
        Me.BarSchließen.Glyph = My.Resources.Resources.close
        Me.BarSchließen.Hint = "Schließen"
        Me.BarSchließen.Id = 6
        Me.BarSchließen.Name = "BarSchließen"
        Me.BarSchließen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarNeu
        '
        Me.BarNeu.Caption = "Neu"
        Me.BarNeu.Glyph = My.Resources.Resources._new
        Me.BarNeu.Hint = "Neuen Zielort anlegen"
        Me.BarNeu.Id = 0
        Me.BarNeu.LargeImageIndex = 0
        Me.BarNeu.Name = "BarNeu"
        Me.BarNeu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSpeichern
        '
        Me.BarSpeichern.Caption = "Speichern"
        Me.BarSpeichern.Glyph = My.Resources.Resources.save16
        Me.BarSpeichern.Hint = "Speichern"
        Me.BarSpeichern.Id = 7
        Me.BarSpeichern.Name = "BarSpeichern"
        Me.BarSpeichern.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarDelete
        '
        Me.BarDelete.Caption = "Löschen"
        Me.BarDelete.Glyph = My.Resources.Resources.delete
        Me.BarDelete.Hint = "Ausgewählten Zielort löschen"
        Me.BarDelete.Id = 1
        Me.BarDelete.LargeImageIndex = 1
        Me.BarDelete.Name = "BarDelete"
        Me.BarDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'bciLaender
        '
        Me.bciLaender.Caption = "Alle Länder"
        Me.bciLaender.Id = 12
        Me.bciLaender.Name = "bciLaender"
        Me.bciLaender.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(403, 26)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 400)
        Me.barDockControlBottom.Size = New System.Drawing.Size(403, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 26)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 374)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(403, 26)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 374)
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Edit = Me.RepositoryItemTextEdit1
        Me.BarEditItem1.Id = 9
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'Zielorte
        '
        Me.ClientSize = New System.Drawing.Size(403, 400)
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
        Me.Name = "Zielorte"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zielorte für In- und Auslandsreisen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepZielorte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
