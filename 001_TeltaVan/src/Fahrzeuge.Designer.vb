<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fahrzeuge
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Friend WithEvents colAktiv As DevExpress.XtraGrid.Columns.GridColumn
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
    Friend WithEvents colKennzeichen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNutzung As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NutzungLookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepKennzeichen As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarSchließen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fahrzeuge))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colKennzeichen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepKennzeichen = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.colNutzung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NutzungLookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colAktiv = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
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
        CType(Me.RepKennzeichen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NutzungLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 26)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(346, 260)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GridControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(342, 256)
        Me.PanelControl2.TabIndex = 8
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GridControl1.EmbeddedNavigator
        '
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.NutzungLookUp, Me.RepositoryItemCheckEdit1, Me.RepKennzeichen})
        Me.GridControl1.Size = New System.Drawing.Size(338, 252)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKennzeichen, Me.colNutzung, Me.colAktiv})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colKennzeichen
        '
        Me.colKennzeichen.Caption = "Kennzeichen"
        Me.colKennzeichen.ColumnEdit = Me.RepKennzeichen
        Me.colKennzeichen.FieldName = "Kennzeichen"
        Me.colKennzeichen.Name = "colKennzeichen"
        Me.colKennzeichen.OptionsColumn.FixedWidth = True
        Me.colKennzeichen.OptionsColumn.ShowInCustomizationForm = False
        Me.colKennzeichen.Visible = True
        Me.colKennzeichen.VisibleIndex = 0
        Me.colKennzeichen.Width = 120
        '
        'RepKennzeichen
        '
        Me.RepKennzeichen.AutoHeight = False
        Me.RepKennzeichen.Name = "RepKennzeichen"
        '
        'colNutzung
        '
        Me.colNutzung.Caption = "Nutzungsart"
        Me.colNutzung.ColumnEdit = Me.NutzungLookUp
        Me.colNutzung.FieldName = "Nutzungsart"
        Me.colNutzung.Name = "colNutzung"
        Me.colNutzung.OptionsColumn.FixedWidth = True
        Me.colNutzung.OptionsColumn.ShowInCustomizationForm = False
        Me.colNutzung.Visible = True
        Me.colNutzung.VisibleIndex = 1
        Me.colNutzung.Width = 122
        '
        'NutzungLookUp
        '
        Me.NutzungLookUp.AutoHeight = False
        Me.NutzungLookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.NutzungLookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MitArt", "Status", 100)})
        Me.NutzungLookUp.DisplayMember = "MitArt"
        Me.NutzungLookUp.DropDownRows = 2
        Me.NutzungLookUp.Name = "NutzungLookUp"
        Me.NutzungLookUp.NullText = ""
        Me.NutzungLookUp.PopupWidth = 100
        Me.NutzungLookUp.ShowFooter = False
        Me.NutzungLookUp.ValueMember = "MitArt"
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
        Me.colAktiv.VisibleIndex = 2
        Me.colAktiv.Width = 45
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.PictureChecked = CType(resources.GetObject("RepositoryItemCheckEdit1.PictureChecked"), System.Drawing.Image)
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
        Me.BarManager1.MaxItemId = 7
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
        Me.BarSchließen.Id = 5
        Me.BarSchließen.Name = "BarSchließen"
        Me.BarSchließen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarNeu
        '
        Me.BarNeu.Caption = "Neu"
        Me.BarNeu.Glyph = My.Resources.Resources._new
        Me.BarNeu.Hint = "Neues Fahrzeug anlegen"
        Me.BarNeu.Id = 0
        Me.BarNeu.Name = "BarNeu"
        Me.BarNeu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarSpeichern
        '
        Me.BarSpeichern.Caption = "Speichern"
        Me.BarSpeichern.Glyph = My.Resources.Resources.save16
        Me.BarSpeichern.Hint = "Speichern"
        Me.BarSpeichern.Id = 6
        Me.BarSpeichern.Name = "BarSpeichern"
        Me.BarSpeichern.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarDelete
        '
        Me.BarDelete.Caption = "Löschen"
        Me.BarDelete.Glyph = My.Resources.Resources.delete
        Me.BarDelete.Hint = "Ausgewähltes Fahrzeug löschen"
        Me.BarDelete.Id = 1
        Me.BarDelete.Name = "BarDelete"
        Me.BarDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'Fahrzeuge
        '
        Me.ClientSize = New System.Drawing.Size(346, 286)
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
        Me.Name = "Fahrzeuge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fahrzeuge"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepKennzeichen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NutzungLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
