<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fremdwaehrung
    Inherits DevExpress.XtraEditors.XtraForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents colCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colBezeichnung As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSymbol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepBezeichnung As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colAktiv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepAktiv As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepSymbol As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fremdwaehrung))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colBezeichnung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepBezeichnung = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colSymbol = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepSymbol = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colAktiv = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepAktiv = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.BarClose = New DevExpress.XtraBars.BarButtonItem
        Me.BarNeu = New DevExpress.XtraBars.BarButtonItem
        Me.BarSave = New DevExpress.XtraBars.BarButtonItem
        Me.BarDelete = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepBezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(394, 322)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(390, 318)
        Me.PanelControl2.TabIndex = 8
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepSymbol, Me.RepCode, Me.RepBezeichnung, Me.RepAktiv})
        Me.GridControl1.Size = New System.Drawing.Size(386, 314)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCode, Me.colBezeichnung, Me.colSymbol, Me.colAktiv})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colCode
        '
        Me.colCode.Caption = "ISO-Code"
        Me.colCode.ColumnEdit = Me.RepCode
        Me.colCode.FieldName = "Code"
        Me.colCode.Name = "colCode"
        Me.colCode.OptionsColumn.FixedWidth = True
        Me.colCode.OptionsColumn.ShowInCustomizationForm = False
        Me.colCode.Visible = True
        Me.colCode.VisibleIndex = 0
        Me.colCode.Width = 45
        '
        'RepCode
        '
        Me.RepCode.AutoHeight = False
        Me.RepCode.MaxLength = 5
        Me.RepCode.Name = "RepCode"
        '
        'colBezeichnung
        '
        Me.colBezeichnung.Caption = "Bezeichnung"
        Me.colBezeichnung.ColumnEdit = Me.RepBezeichnung
        Me.colBezeichnung.FieldName = "Bezeichnung"
        Me.colBezeichnung.Name = "colBezeichnung"
        Me.colBezeichnung.OptionsColumn.FixedWidth = True
        Me.colBezeichnung.OptionsColumn.ShowInCustomizationForm = False
        Me.colBezeichnung.Visible = True
        Me.colBezeichnung.VisibleIndex = 1
        Me.colBezeichnung.Width = 127
        '
        'RepBezeichnung
        '
        Me.RepBezeichnung.AutoHeight = False
        Me.RepBezeichnung.MaxLength = 50
        Me.RepBezeichnung.Name = "RepBezeichnung"
        '
        'colSymbol
        '
        Me.colSymbol.Caption = "Symbol"
        Me.colSymbol.ColumnEdit = Me.RepSymbol
        Me.colSymbol.FieldName = "Symbol"
        Me.colSymbol.Name = "colSymbol"
        Me.colSymbol.OptionsColumn.FixedWidth = True
        Me.colSymbol.OptionsColumn.ShowInCustomizationForm = False
        Me.colSymbol.Width = 35
        '
        'RepSymbol
        '
        Me.RepSymbol.AutoHeight = False
        Me.RepSymbol.MaxLength = 3
        Me.RepSymbol.Name = "RepSymbol"
        '
        'colAktiv
        '
        Me.colAktiv.AppearanceCell.Options.UseTextOptions = True
        Me.colAktiv.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAktiv.AppearanceHeader.Options.UseTextOptions = True
        Me.colAktiv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAktiv.Caption = "Aktiv"
        Me.colAktiv.ColumnEdit = Me.RepAktiv
        Me.colAktiv.FieldName = "Aktiv"
        Me.colAktiv.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.colAktiv.Name = "colAktiv"
        Me.colAktiv.OptionsColumn.FixedWidth = True
        Me.colAktiv.OptionsColumn.ShowInCustomizationForm = False
        Me.colAktiv.Visible = True
        Me.colAktiv.VisibleIndex = 2
        Me.colAktiv.Width = 30
        '
        'RepAktiv
        '
        Me.RepAktiv.AutoHeight = False
        Me.RepAktiv.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepAktiv.Name = "RepAktiv"
        Me.RepAktiv.PictureChecked = Global.TeltaVan.My.Resources.Resources.tick_green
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarNeu, Me.BarDelete, Me.BarClose, Me.BarSave})
        Me.BarManager1.MaxItemId = 7
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarClose), New DevExpress.XtraBars.LinkPersistInfo(Me.BarNeu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSave), New DevExpress.XtraBars.LinkPersistInfo(Me.BarDelete)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'BarClose
        '
        Me.BarClose.Caption = "Schließen"
        Me.BarClose.Glyph = Global.TeltaVan.My.Resources.Resources.close
        Me.BarClose.Hint = "Schließen"
        Me.BarClose.Id = 5
        Me.BarClose.Name = "BarClose"
        Me.BarClose.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarNeu
        '
        Me.BarNeu.Caption = "Neu"
        Me.BarNeu.Glyph = Global.TeltaVan.My.Resources.Resources._new
        Me.BarNeu.Hint = "Neue Belegart anlegen"
        Me.BarNeu.Id = 0
        Me.BarNeu.LargeImageIndex = 0
        Me.BarNeu.Name = "BarNeu"
        Me.BarNeu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSave
        '
        Me.BarSave.Caption = "Speichern"
        Me.BarSave.Glyph = Global.TeltaVan.My.Resources.Resources.save16
        Me.BarSave.Hint = "Belegarten speichern"
        Me.BarSave.Id = 6
        Me.BarSave.Name = "BarSave"
        Me.BarSave.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarDelete
        '
        Me.BarDelete.Caption = "Löschen"
        Me.BarDelete.Glyph = Global.TeltaVan.My.Resources.Resources.delete
        Me.BarDelete.Hint = "Ausgewählte Belegart löschen"
        Me.BarDelete.Id = 1
        Me.BarDelete.LargeImageIndex = 1
        Me.BarDelete.Name = "BarDelete"
        Me.BarDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(394, 26)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 348)
        Me.barDockControlBottom.Size = New System.Drawing.Size(394, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 26)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 322)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(394, 26)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 322)
        '
        'Fremdwaehrung
        '
        Me.ClientSize = New System.Drawing.Size(394, 348)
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
        Me.Name = "Fremdwaehrung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Währungen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepBezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
