<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mitarbeiter
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mitarbeiter))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepName = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colKürzel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepKuerzel = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusLookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.col_Startort = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepStartortLookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colFahrzeug = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FahrzeugLookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colAktiv = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_Kost1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepKost1LookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.col_Kost2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepKost2LookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colPersNr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.BarSchließen = New DevExpress.XtraBars.BarButtonItem
        Me.BarNeu = New DevExpress.XtraBars.BarButtonItem
        Me.BarSpeichern = New DevExpress.XtraBars.BarButtonItem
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
        CType(Me.RepName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepKuerzel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepStartortLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FahrzeugLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepKost1LookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepKost2LookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(894, 382)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(890, 378)
        Me.PanelControl2.TabIndex = 8
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.FahrzeugLookUp, Me.StatusLookUp, Me.RepositoryItemCheckEdit1, Me.RepKuerzel, Me.RepName, Me.RepKost1LookUp, Me.RepKost2LookUp, Me.RepStartortLookUp})
        Me.GridControl1.Size = New System.Drawing.Size(886, 374)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colKürzel, Me.colStatus, Me.col_Startort, Me.colFahrzeug, Me.colAktiv, Me.GridColumn1, Me.col_Kost1, Me.col_Kost2, Me.colPersNr})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colName
        '
        Me.colName.Caption = "Name"
        Me.colName.ColumnEdit = Me.RepName
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.FixedWidth = True
        Me.colName.OptionsColumn.ShowInCustomizationForm = False
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 0
        Me.colName.Width = 200
        '
        'RepName
        '
        Me.RepName.AutoHeight = False
        Me.RepName.Name = "RepName"
        '
        'colKürzel
        '
        Me.colKürzel.Caption = "Kürzel"
        Me.colKürzel.ColumnEdit = Me.RepKuerzel
        Me.colKürzel.FieldName = "Kürzel"
        Me.colKürzel.Name = "colKürzel"
        Me.colKürzel.OptionsColumn.FixedWidth = True
        Me.colKürzel.OptionsColumn.ShowInCustomizationForm = False
        Me.colKürzel.Visible = True
        Me.colKürzel.VisibleIndex = 1
        Me.colKürzel.Width = 60
        '
        'RepKuerzel
        '
        Me.RepKuerzel.AutoHeight = False
        Me.RepKuerzel.MaxLength = 3
        Me.RepKuerzel.Name = "RepKuerzel"
        '
        'colStatus
        '
        Me.colStatus.Caption = "Status"
        Me.colStatus.ColumnEdit = Me.StatusLookUp
        Me.colStatus.FieldName = "MitarbeiterArt"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.OptionsColumn.FixedWidth = True
        Me.colStatus.OptionsColumn.ShowInCustomizationForm = False
        Me.colStatus.Visible = True
        Me.colStatus.VisibleIndex = 2
        Me.colStatus.Width = 80
        '
        'StatusLookUp
        '
        Me.StatusLookUp.AutoHeight = False
        Me.StatusLookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StatusLookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MitArt", 100, "Status")})
        Me.StatusLookUp.DisplayMember = "MitArt"
        Me.StatusLookUp.DropDownRows = 2
        Me.StatusLookUp.Name = "StatusLookUp"
        Me.StatusLookUp.NullText = ""
        Me.StatusLookUp.PopupWidth = 100
        Me.StatusLookUp.ShowFooter = False
        Me.StatusLookUp.ValueMember = "MitArt"
        '
        'col_Startort
        '
        Me.col_Startort.Caption = "Startort"
        Me.col_Startort.ColumnEdit = Me.RepStartortLookUp
        Me.col_Startort.FieldName = "Startort"
        Me.col_Startort.Name = "col_Startort"
        Me.col_Startort.OptionsColumn.FixedWidth = True
        Me.col_Startort.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Startort.Visible = True
        Me.col_Startort.VisibleIndex = 3
        Me.col_Startort.Width = 150
        '
        'RepStartortLookUp
        '
        Me.RepStartortLookUp.AutoHeight = False
        Me.RepStartortLookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepStartortLookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Startort", 100, "Startort")})
        Me.RepStartortLookUp.DisplayMember = "Startort"
        Me.RepStartortLookUp.Name = "RepStartortLookUp"
        Me.RepStartortLookUp.NullText = ""
        Me.RepStartortLookUp.ValueMember = "Startort"
        '
        'colFahrzeug
        '
        Me.colFahrzeug.Caption = "Fahrzeug (optional)"
        Me.colFahrzeug.ColumnEdit = Me.FahrzeugLookUp
        Me.colFahrzeug.FieldName = "FahrzeugID"
        Me.colFahrzeug.Name = "colFahrzeug"
        Me.colFahrzeug.OptionsColumn.FixedWidth = True
        Me.colFahrzeug.OptionsColumn.ShowInCustomizationForm = False
        Me.colFahrzeug.Visible = True
        Me.colFahrzeug.VisibleIndex = 4
        Me.colFahrzeug.Width = 122
        '
        'FahrzeugLookUp
        '
        Me.FahrzeugLookUp.AutoHeight = False
        Me.FahrzeugLookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FahrzeugLookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kennzeichen", "Fahrzeug", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.FahrzeugLookUp.DisplayMember = "Kennzeichen"
        Me.FahrzeugLookUp.Name = "FahrzeugLookUp"
        Me.FahrzeugLookUp.NullText = ""
        Me.FahrzeugLookUp.PopupWidth = 100
        Me.FahrzeugLookUp.ShowFooter = False
        Me.FahrzeugLookUp.ValueMember = "ID"
        '
        'colAktiv
        '
        Me.colAktiv.Caption = "aktiv"
        Me.colAktiv.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colAktiv.FieldName = "aktiv"
        Me.colAktiv.Name = "colAktiv"
        Me.colAktiv.OptionsColumn.FixedWidth = True
        Me.colAktiv.OptionsColumn.ShowInCustomizationForm = False
        Me.colAktiv.Visible = True
        Me.colAktiv.VisibleIndex = 5
        Me.colAktiv.Width = 45
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit1.PictureChecked"), System.Drawing.Image)
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "ausgeschieden"
        Me.GridColumn1.FieldName = "x_ausgeschieden"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.ShowInCustomizationForm = False
        '
        'col_Kost1
        '
        Me.col_Kost1.Caption = "Kost1"
        Me.col_Kost1.ColumnEdit = Me.RepKost1LookUp
        Me.col_Kost1.FieldName = "Kost1"
        Me.col_Kost1.Name = "col_Kost1"
        Me.col_Kost1.OptionsColumn.FixedWidth = True
        Me.col_Kost1.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Kost1.Visible = True
        Me.col_Kost1.VisibleIndex = 6
        Me.col_Kost1.Width = 65
        '
        'RepKost1LookUp
        '
        Me.RepKost1LookUp.AutoHeight = False
        Me.RepKost1LookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepKost1LookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kuerzel", "Kürzel"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bez", 50, "Bezeichnung"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KstNr", "Kostst.", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.RepKost1LookUp.DisplayMember = "Kuerzel"
        Me.RepKost1LookUp.Name = "RepKost1LookUp"
        Me.RepKost1LookUp.NullText = ""
        Me.RepKost1LookUp.ValueMember = "Kuerzel"
        '
        'col_Kost2
        '
        Me.col_Kost2.Caption = "Kost2"
        Me.col_Kost2.ColumnEdit = Me.RepKost2LookUp
        Me.col_Kost2.FieldName = "Kost2"
        Me.col_Kost2.Name = "col_Kost2"
        Me.col_Kost2.OptionsColumn.FixedWidth = True
        Me.col_Kost2.OptionsColumn.ShowInCustomizationForm = False
        Me.col_Kost2.Visible = True
        Me.col_Kost2.VisibleIndex = 7
        Me.col_Kost2.Width = 65
        '
        'RepKost2LookUp
        '
        Me.RepKost2LookUp.AutoHeight = False
        Me.RepKost2LookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepKost2LookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Kuerzel", "Kürzel"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bez", 50, "Bezeichnung"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KstNr", "Kostst.", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.Default)})
        Me.RepKost2LookUp.DisplayMember = "Kuerzel"
        Me.RepKost2LookUp.Name = "RepKost2LookUp"
        Me.RepKost2LookUp.NullText = ""
        Me.RepKost2LookUp.ValueMember = "Kuerzel"
        '
        'colPersNr
        '
        Me.colPersNr.Caption = "Personal-Nr."
        Me.colPersNr.FieldName = "PersNr"
        Me.colPersNr.Name = "colPersNr"
        Me.colPersNr.Visible = True
        Me.colPersNr.VisibleIndex = 8
        Me.colPersNr.Width = 78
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarNeu, Me.BarDelete, Me.BarSchließen, Me.BarSpeichern})
        Me.BarManager1.MaxItemId = 8
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSchließen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarNeu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSpeichern), New DevExpress.XtraBars.LinkPersistInfo(Me.BarDelete)})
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
        Me.BarNeu.Hint = "Neuen Reisenden anlegen"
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
        Me.BarDelete.Hint = "Ausgewählten Reisenden löschen"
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
        Me.barDockControlTop.Size = New System.Drawing.Size(894, 26)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 408)
        Me.barDockControlBottom.Size = New System.Drawing.Size(894, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 26)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 382)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(894, 26)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 382)
        '
        'Mitarbeiter
        '
        Me.ClientSize = New System.Drawing.Size(894, 408)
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
        Me.Name = "Mitarbeiter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reisende"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKuerzel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepStartortLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FahrzeugLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKost1LookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKost2LookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents RepName As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKürzel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFahrzeug As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAktiv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSchließen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FahrzeugLookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents StatusLookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepKuerzel As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Kost1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Kost2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepKost1LookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepKost2LookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepStartortLookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents col_Startort As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPersNr As DevExpress.XtraGrid.Columns.GridColumn
End Class
