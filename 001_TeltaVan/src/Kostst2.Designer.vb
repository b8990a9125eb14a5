<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kostst2
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAktiv As DevExpress.XtraGrid.Columns.GridColumn
    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents colBez As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInfo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents aktivCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ZwingendCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kostst2))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colBez = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colInfo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAktiv = New DevExpress.XtraGrid.Columns.GridColumn
        Me.aktivCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.ZwingendCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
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
        CType(Me.aktivCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZwingendCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(610, 324)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(606, 320)
        Me.PanelControl2.TabIndex = 8
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.aktivCheckEdit, Me.ZwingendCheckEdit})
        Me.GridControl1.Size = New System.Drawing.Size(602, 316)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBez, Me.colInfo, Me.GridColumn3, Me.colAktiv})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowColumnResizing = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupedColumns = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colBez
        '
        Me.colBez.Caption = "Bezeichnung"
        Me.colBez.FieldName = "Bez"
        Me.colBez.Name = "colBez"
        Me.colBez.OptionsColumn.FixedWidth = True
        Me.colBez.OptionsColumn.ShowInCustomizationForm = False
        Me.colBez.Visible = True
        Me.colBez.VisibleIndex = 0
        Me.colBez.Width = 260
        '
        'colInfo
        '
        Me.colInfo.Caption = "Kürzel"
        Me.colInfo.FieldName = "Kuerzel"
        Me.colInfo.Name = "colInfo"
        Me.colInfo.OptionsColumn.FixedWidth = True
        Me.colInfo.OptionsColumn.ShowInCustomizationForm = False
        Me.colInfo.Visible = True
        Me.colInfo.VisibleIndex = 1
        Me.colInfo.Width = 100
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Kostenstelle"
        Me.GridColumn3.FieldName = "KstNr"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 100
        '
        'colAktiv
        '
        Me.colAktiv.AppearanceHeader.Options.UseTextOptions = True
        Me.colAktiv.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colAktiv.Caption = "aktiv"
        Me.colAktiv.ColumnEdit = Me.aktivCheckEdit
        Me.colAktiv.FieldName = "Aktiv"
        Me.colAktiv.Name = "colAktiv"
        Me.colAktiv.OptionsColumn.FixedWidth = True
        Me.colAktiv.OptionsColumn.ShowInCustomizationForm = False
        Me.colAktiv.Visible = True
        Me.colAktiv.VisibleIndex = 3
        Me.colAktiv.Width = 60
        '
        'aktivCheckEdit
        '
        Me.aktivCheckEdit.AutoHeight = False
        Me.aktivCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.aktivCheckEdit.Name = "aktivCheckEdit"
        Me.aktivCheckEdit.PictureChecked = CType(resources.GetObject("aktivCheckEdit.PictureChecked"), System.Drawing.Image)
        '
        'ZwingendCheckEdit
        '
        Me.ZwingendCheckEdit.AutoHeight = False
        Me.ZwingendCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.ZwingendCheckEdit.Name = "ZwingendCheckEdit"
        Me.ZwingendCheckEdit.PictureChecked = CType(resources.GetObject("ZwingendCheckEdit.PictureChecked"), System.Drawing.Image)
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
        Me.Bar1.Text = "Toolbar"
        '
        'BarClose
        '
        Me.BarClose.Caption = "Schließen"
        Me.BarClose.Glyph = My.Resources.Resources.close1
        Me.BarClose.Hint = "Speichern und schließen"
        Me.BarClose.Id = 5
        Me.BarClose.Name = "BarClose"
        Me.BarClose.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarNeu
        '
        Me.BarNeu.Caption = "Neu"
        Me.BarNeu.Glyph = My.Resources.Resources.new1
        Me.BarNeu.Hint = "Neue Kostenstelle anlegen"
        Me.BarNeu.Id = 0
        Me.BarNeu.Name = "BarNeu"
        Me.BarNeu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSave
        '
        Me.BarSave.Caption = "Speichern"
        Me.BarSave.Glyph = My.Resources.Resources.save16
        Me.BarSave.Hint = "Kostenstellen 1 speichern"
        Me.BarSave.Id = 6
        Me.BarSave.Name = "BarSave"
        Me.BarSave.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarDelete
        '
        Me.BarDelete.Caption = "Löschen"
        Me.BarDelete.Glyph = My.Resources.Resources.delete1
        Me.BarDelete.Hint = "Ausgewählte Kostenstelle löschen"
        Me.BarDelete.Id = 1
        Me.BarDelete.Name = "BarDelete"
        Me.BarDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Kostst2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(610, 350)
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
        Me.Name = "Kostst2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kost2"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.aktivCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZwingendCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
