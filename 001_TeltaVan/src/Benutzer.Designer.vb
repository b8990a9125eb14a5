Partial Class Benutzer
    Inherits DevExpress.XtraEditors.XtraForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Benutzer))
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.GridPanel = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AktivCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AdminCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ZugriffCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.CheckRKAntrag = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckBerechtigungssystem = New DevExpress.XtraEditors.CheckEdit()
        Me.DatenPanel = New DevExpress.XtraEditors.PanelControl()
        Me.TabGroup = New DevExpress.XtraTab.XtraTabControl()
        Me.TabDaten = New DevExpress.XtraTab.XtraTabPage()
        Me.chkPermanent = New DevExpress.XtraEditors.CheckEdit()
        Me.btn_grid_all = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_grid_none = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_setreisende = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_check_all = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_check_none = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me._x_owner = New DevExpress.XtraEditors.MemoEdit()
        Me.Owner = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me._x_reisender = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.BenutzerJump = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me._Druckname = New DevExpress.XtraEditors.TextEdit()
        Me._Aktiv = New DevExpress.XtraEditors.CheckEdit()
        Me.btn_mail = New DevExpress.XtraEditors.SimpleButton()
        Me._Kuerzel = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me._Fax = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me._Telefon = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me._Email = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me._Abteilung = New DevExpress.XtraEditors.TextEdit()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me._IstVollzugriff_RK = New DevExpress.XtraEditors.CheckEdit()
        Me.btn_pwd = New DevExpress.XtraEditors.SimpleButton()
        Me._IstAdmin_RK = New DevExpress.XtraEditors.CheckEdit()
        Me.LabPWD = New DevExpress.XtraEditors.LabelControl()
        Me._Passwort = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me._Zugriff_RK = New DevExpress.XtraEditors.MemoEdit()
        Me._Name = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.DataNavigator1 = New DevExpress.XtraEditors.DataNavigator()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Toolbar = New DevExpress.XtraBars.Bar()
        Me.BarButton_Schließen = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Neu = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Speichern = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButton_Löschen = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.GridPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridPanel.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AktivCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdminCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZugriffCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.CheckRKAntrag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBerechtigungssystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatenPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatenPanel.SuspendLayout()
        CType(Me.TabGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGroup.SuspendLayout()
        Me.TabDaten.SuspendLayout()
        CType(Me.chkPermanent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._x_owner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Owner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._x_reisender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BenutzerJump.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Druckname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Aktiv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Kuerzel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Fax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Telefon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Email.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Abteilung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._IstVollzugriff_RK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._IstAdmin_RK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Passwort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Zugriff_RK.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Name.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'XtraScrollableControl1
        Me.XtraScrollableControl1.Controls.Add(Me.GridPanel)
        Me.XtraScrollableControl1.Controls.Add(Me.DatenPanel)
        Me.XtraScrollableControl1.Controls.Add(Me.PanelControl1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 26)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(894, 642)
        Me.XtraScrollableControl1.TabIndex = 0
        'GridPanel
        Me.GridPanel.Controls.Add(Me.PanelControl4)
        Me.GridPanel.Controls.Add(Me.PanelControl3)
        Me.GridPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPanel.Location = New System.Drawing.Point(0, 0)
        Me.GridPanel.Name = "GridPanel"
        Me.GridPanel.Size = New System.Drawing.Size(894, 253)
        Me.GridPanel.TabIndex = 20
        'PanelControl4
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.PanelControl6)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl4.Location = New System.Drawing.Point(2, 30)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(890, 221)
        Me.PanelControl4.TabIndex = 1
        'PanelControl6
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.GridControl1)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl6.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(890, 221)
        Me.PanelControl6.TabIndex = 2
        'GridControl1
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.AktivCheckEdit1, Me.AdminCheckEdit1, Me.ZugriffCheckEdit2})
        Me.GridControl1.Size = New System.Drawing.Size(890, 221)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.TabStop = False
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        'GridView1
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn23, Me.GridColumn9, Me.GridColumn2, Me.GridColumn24, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn11, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn22, Me.GridColumn12, Me.GridColumn13})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        'GridColumn23
        Me.GridColumn23.Caption = "Aktiv"
        Me.GridColumn23.ColumnEdit = Me.AktivCheckEdit1
        Me.GridColumn23.FieldName = "Aktiv"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn23.OptionsColumn.AllowMove = False
        Me.GridColumn23.OptionsColumn.FixedWidth = True
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 0
        Me.GridColumn23.Width = 25
        'AktivCheckEdit1
        Me.AktivCheckEdit1.AutoHeight = False
        Me.AktivCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.AktivCheckEdit1.Name = "AktivCheckEdit1"
        Me.AktivCheckEdit1.PictureChecked = My.Resources.Resources.tick_green
        'GridColumn9
        Me.GridColumn9.Caption = "Name"
        Me.GridColumn9.FieldName = "Name"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 164
        'GridColumn2
        Me.GridColumn2.Caption = "Admin"
        Me.GridColumn2.ColumnEdit = Me.AdminCheckEdit1
        Me.GridColumn2.FieldName = "IstAdmin_RK"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 59
        'AdminCheckEdit1
        Me.AdminCheckEdit1.AutoHeight = False
        Me.AdminCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.AdminCheckEdit1.Name = "AdminCheckEdit1"
        Me.AdminCheckEdit1.PictureChecked = My.Resources.Resources.tick_green
        'GridColumn24
        Me.GridColumn24.Caption = "Vollzugriff"
        Me.GridColumn24.ColumnEdit = Me.ZugriffCheckEdit2
        Me.GridColumn24.FieldName = "IstVollzugriff_RK"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 3
        Me.GridColumn24.Width = 58
        'ZugriffCheckEdit2
        Me.ZugriffCheckEdit2.AutoHeight = False
        Me.ZugriffCheckEdit2.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.ZugriffCheckEdit2.Name = "ZugriffCheckEdit2"
        Me.ZugriffCheckEdit2.PictureChecked = My.Resources.Resources.tick_green
        'GridColumn18
        Me.GridColumn18.Caption = "Abteilung"
        Me.GridColumn18.FieldName = "Abteilung"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 4
        Me.GridColumn18.Width = 97
        'GridColumn19
        Me.GridColumn19.Caption = "Email"
        Me.GridColumn19.FieldName = "Email"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 5
        Me.GridColumn19.Width = 97
        'GridColumn20
        Me.GridColumn20.Caption = "Telefon"
        Me.GridColumn20.FieldName = "Telefon"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 6
        Me.GridColumn20.Width = 97
        'GridColumn21
        Me.GridColumn21.Caption = "Fax"
        Me.GridColumn21.FieldName = "Fax"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 7
        Me.GridColumn21.Width = 132
        'GridColumn11
        Me.GridColumn11.Caption = "Rechte"
        Me.GridColumn11.FieldName = "Zugriff_RK"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.Width = 60
        'GridColumn5
        Me.GridColumn5.Caption = "GUID"
        Me.GridColumn5.FieldName = "x_guid"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        'GridColumn6
        Me.GridColumn6.Caption = "Erstellt"
        Me.GridColumn6.DisplayFormat.FormatString = "g"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "x_angelegt"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        'GridColumn7
        Me.GridColumn7.Caption = "Geändert"
        Me.GridColumn7.DisplayFormat.FormatString = "g"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "x_geaendert"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        'GridColumn8
        Me.GridColumn8.Caption = "Ersteller"
        Me.GridColumn8.FieldName = "x_ersteller"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        'GridColumn22
        Me.GridColumn22.Caption = "Passwort"
        Me.GridColumn22.FieldName = "Passwort"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn22.OptionsColumn.ShowInCustomizationForm = False
        'GridColumn12
        Me.GridColumn12.Caption = "Reisender"
        Me.GridColumn12.FieldName = "x_reisender"
        Me.GridColumn12.Name = "GridColumn12"
        'PanelControl3
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.CheckRKAntrag)
        Me.PanelControl3.Controls.Add(Me.CheckBerechtigungssystem)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Padding = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Size = New System.Drawing.Size(890, 28)
        Me.PanelControl3.TabIndex = 0
        'CheckRKAntrag
        Me.CheckRKAntrag.Location = New System.Drawing.Point(198, 5)
        Me.CheckRKAntrag.Name = "CheckRKAntrag"
        Me.CheckRKAntrag.Properties.Caption = "Antragsverfahren aktivieren"
        Me.CheckRKAntrag.Size = New System.Drawing.Size(192, 18)
        Me.CheckRKAntrag.TabIndex = 10
        Me.CheckRKAntrag.TabStop = False
        'CheckBerechtigungssystem
        Me.CheckBerechtigungssystem.Location = New System.Drawing.Point(5, 5)
        Me.CheckBerechtigungssystem.Name = "CheckBerechtigungssystem"
        Me.CheckBerechtigungssystem.Properties.Caption = "Benutzersystem aktivieren"
        Me.CheckBerechtigungssystem.Size = New System.Drawing.Size(160, 18)
        Me.CheckBerechtigungssystem.TabIndex = 9
        Me.CheckBerechtigungssystem.TabStop = False
        'DatenPanel
        Me.DatenPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.DatenPanel.Controls.Add(Me.TabGroup)
        Me.DatenPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DatenPanel.Location = New System.Drawing.Point(0, 253)
        Me.DatenPanel.Name = "DatenPanel"
        Me.DatenPanel.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.DatenPanel.Size = New System.Drawing.Size(894, 359)
        Me.DatenPanel.TabIndex = 18
        'TabGroup
        Me.TabGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGroup.Location = New System.Drawing.Point(0, 3)
        Me.TabGroup.Name = "TabGroup"
        Me.TabGroup.SelectedTabPage = Me.TabDaten
        Me.TabGroup.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabGroup.Size = New System.Drawing.Size(894, 356)
        Me.TabGroup.TabIndex = 0
        Me.TabGroup.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabDaten})
        Me.TabGroup.TabStop = False
        'TabDaten
        Me.TabDaten.Controls.Add(Me.chkPermanent)
        Me.TabDaten.Controls.Add(Me.btn_grid_all)
        Me.TabDaten.Controls.Add(Me.btn_grid_none)
        Me.TabDaten.Controls.Add(Me.btn_setreisende)
        Me.TabDaten.Controls.Add(Me.btn_check_all)
        Me.TabDaten.Controls.Add(Me.btn_check_none)
        Me.TabDaten.Controls.Add(Me.PanelControl7)
        Me.TabDaten.Controls.Add(Me._x_owner)
        Me.TabDaten.Controls.Add(Me.Owner)
        Me.TabDaten.Controls.Add(Me.LabelControl11)
        Me.TabDaten.Controls.Add(Me._x_reisender)
        Me.TabDaten.Controls.Add(Me.LabelControl10)
        Me.TabDaten.Controls.Add(Me.BenutzerJump)
        Me.TabDaten.Controls.Add(Me.LabelControl9)
        Me.TabDaten.Controls.Add(Me.LabelControl8)
        Me.TabDaten.Controls.Add(Me._Druckname)
        Me.TabDaten.Controls.Add(Me._Aktiv)
        Me.TabDaten.Controls.Add(Me.btn_mail)
        Me.TabDaten.Controls.Add(Me._Kuerzel)
        Me.TabDaten.Controls.Add(Me.LabelControl7)
        Me.TabDaten.Controls.Add(Me._Fax)
        Me.TabDaten.Controls.Add(Me.LabelControl6)
        Me.TabDaten.Controls.Add(Me._Telefon)
        Me.TabDaten.Controls.Add(Me.LabelControl5)
        Me.TabDaten.Controls.Add(Me._Email)
        Me.TabDaten.Controls.Add(Me.LabelControl4)
        Me.TabDaten.Controls.Add(Me._Abteilung)
        Me.TabDaten.Controls.Add(Me.GridControl2)
        Me.TabDaten.Controls.Add(Me._IstVollzugriff_RK)
        Me.TabDaten.Controls.Add(Me.btn_pwd)
        Me.TabDaten.Controls.Add(Me._IstAdmin_RK)
        Me.TabDaten.Controls.Add(Me.LabPWD)
        Me.TabDaten.Controls.Add(Me._Passwort)
        Me.TabDaten.Controls.Add(Me.LabelControl3)
        Me.TabDaten.Controls.Add(Me.LabelControl1)
        Me.TabDaten.Controls.Add(Me._Zugriff_RK)
        Me.TabDaten.Controls.Add(Me._Name)
        Me.TabDaten.Name = "TabDaten"
        Me.TabDaten.Size = New System.Drawing.Size(885, 347)
        Me.TabDaten.Text = "Benutzerdaten"
        'chkPermanent
        Me.chkPermanent.Location = New System.Drawing.Point(241, 324)
        Me.chkPermanent.Name = "chkPermanent"
        Me.chkPermanent.Properties.Caption = "permanent abgleichen"
        Me.chkPermanent.Size = New System.Drawing.Size(219, 18)
        Me.chkPermanent.TabIndex = 159
        'btn_grid_all
        Me.btn_grid_all.Image = My.Resources.Resources.grid_select_all
        Me.btn_grid_all.Location = New System.Drawing.Point(653, 322)
        Me.btn_grid_all.Name = "btn_grid_all"
        Me.btn_grid_all.Size = New System.Drawing.Size(24, 22)
        Me.btn_grid_all.TabIndex = 158
        Me.btn_grid_all.TabStop = False
        Me.btn_grid_all.ToolTip = "Alle Berechtigungen checken"
        'btn_grid_none
        Me.btn_grid_none.Image = My.Resources.Resources.grid
        Me.btn_grid_none.Location = New System.Drawing.Point(683, 322)
        Me.btn_grid_none.Name = "btn_grid_none"
        Me.btn_grid_none.Size = New System.Drawing.Size(24, 22)
        Me.btn_grid_none.TabIndex = 157
        Me.btn_grid_none.TabStop = False
        Me.btn_grid_none.ToolTip = "Keine Berechtigungen checken"
        'btn_setreisende
        Me.btn_setreisende.Location = New System.Drawing.Point(267, 113)
        Me.btn_setreisende.Name = "btn_setreisende"
        Me.btn_setreisende.Size = New System.Drawing.Size(72, 20)
        Me.btn_setreisende.TabIndex = 156
        Me.btn_setreisende.TabStop = False
        Me.btn_setreisende.Text = "Reisende"
        Me.btn_setreisende.ToolTip = "Email an Benutzer senden"
        'btn_check_all
        Me.btn_check_all.Image = My.Resources.Resources.grid_select_all
        Me.btn_check_all.Location = New System.Drawing.Point(825, 322)
        Me.btn_check_all.Name = "btn_check_all"
        Me.btn_check_all.Size = New System.Drawing.Size(24, 22)
        Me.btn_check_all.TabIndex = 155
        Me.btn_check_all.TabStop = False
        Me.btn_check_all.ToolTip = "Alle Mitarbeiter checken"
        'btn_check_none
        Me.btn_check_none.Image = My.Resources.Resources.grid
        Me.btn_check_none.Location = New System.Drawing.Point(855, 322)
        Me.btn_check_none.Name = "btn_check_none"
        Me.btn_check_none.Size = New System.Drawing.Size(24, 22)
        Me.btn_check_none.TabIndex = 154
        Me.btn_check_none.TabStop = False
        Me.btn_check_none.ToolTip = "Keinen Mitarbeiter checken"
        'PanelControl7
        Me.PanelControl7.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl7.Appearance.Options.UseBackColor = True
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Location = New System.Drawing.Point(578, 62)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(57, 20)
        Me.PanelControl7.TabIndex = 153
        '_x_owner
        Me._x_owner.Location = New System.Drawing.Point(599, 62)
        Me._x_owner.Name = "_x_owner"
        Me._x_owner.Size = New System.Drawing.Size(26, 19)
        Me._x_owner.TabIndex = 152
        'Owner
        Me.Owner.Location = New System.Drawing.Point(713, 139)
        Me.Owner.Name = "Owner"
        Me.Owner.Size = New System.Drawing.Size(166, 179)
        Me.Owner.TabIndex = 14
        'LabelControl11
        Me.LabelControl11.Location = New System.Drawing.Point(713, 116)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(149, 13)
        Me.LabelControl11.TabIndex = 149
        Me.LabelControl11.Text = "Benutzer ist Stellvertreter von:"
        '_x_reisender
        Me._x_reisender.EditValue = "Reisende"
        Me._x_reisender.Location = New System.Drawing.Point(95, 113)
        Me._x_reisender.Name = "_x_reisender"
        Me._x_reisender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me._x_reisender.Properties.NullText = "Reisende"
        Me._x_reisender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me._x_reisender.Size = New System.Drawing.Size(166, 20)
        Me._x_reisender.TabIndex = 13
        'LabelControl10
        Me.LabelControl10.Location = New System.Drawing.Point(9, 116)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl10.TabIndex = 147
        Me.LabelControl10.Text = "Ist Reisender"
        'BenutzerJump
        Me.BenutzerJump.Location = New System.Drawing.Point(95, 324)
        Me.BenutzerJump.Name = "BenutzerJump"
        Me.BenutzerJump.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BenutzerJump.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.BenutzerJump.Size = New System.Drawing.Size(140, 20)
        Me.BenutzerJump.TabIndex = 15
        'LabelControl9
        Me.LabelControl9.Location = New System.Drawing.Point(9, 327)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl9.TabIndex = 146
        Me.LabelControl9.Text = "Rechte von:"
        'LabelControl8
        Me.LabelControl8.Location = New System.Drawing.Point(653, 13)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(105, 13)
        Me.LabelControl8.TabIndex = 145
        Me.LabelControl8.Text = "z.B. Herr Mustermann"
        '_Druckname
        Me._Druckname.Location = New System.Drawing.Point(463, 10)
        Me._Druckname.Name = "_Druckname"
        Me._Druckname.Properties.MaxLength = 50
        Me._Druckname.Size = New System.Drawing.Size(184, 20)
        Me._Druckname.TabIndex = 8
        '_Aktiv
        Me._Aktiv.Location = New System.Drawing.Point(233, 88)
        Me._Aktiv.Name = "_Aktiv"
        Me._Aktiv.Properties.Caption = "Benutzer ist aktiv"
        Me._Aktiv.Size = New System.Drawing.Size(124, 18)
        Me._Aktiv.TabIndex = 6
        'btn_mail
        Me.btn_mail.Image = My.Resources.Resources.mail
        Me.btn_mail.Location = New System.Drawing.Point(713, 35)
        Me.btn_mail.Name = "btn_mail"
        Me.btn_mail.Size = New System.Drawing.Size(24, 22)
        Me.btn_mail.TabIndex = 143
        Me.btn_mail.TabStop = False
        Me.btn_mail.ToolTip = "Email an Benutzer senden"
        '_Kuerzel
        Me._Kuerzel.Location = New System.Drawing.Point(267, 10)
        Me._Kuerzel.Name = "_Kuerzel"
        Me._Kuerzel.Properties.MaxLength = 20
        Me._Kuerzel.Size = New System.Drawing.Size(72, 20)
        Me._Kuerzel.TabIndex = 1
        'LabelControl7
        Me.LabelControl7.Location = New System.Drawing.Point(382, 90)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl7.TabIndex = 142
        Me.LabelControl7.Text = "Fax / Abteilung"
        '_Fax
        Me._Fax.Location = New System.Drawing.Point(463, 87)
        Me._Fax.Name = "_Fax"
        Me._Fax.Properties.MaxLength = 50
        Me._Fax.Size = New System.Drawing.Size(111, 20)
        Me._Fax.TabIndex = 11
        'LabelControl6
        Me.LabelControl6.Location = New System.Drawing.Point(382, 65)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl6.TabIndex = 140
        Me.LabelControl6.Text = "Telefon"
        '_Telefon
        Me._Telefon.Location = New System.Drawing.Point(463, 62)
        Me._Telefon.Name = "_Telefon"
        Me._Telefon.Properties.MaxLength = 50
        Me._Telefon.Size = New System.Drawing.Size(111, 20)
        Me._Telefon.TabIndex = 10
        'LabelControl5
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(382, 39)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl5.TabIndex = 138
        Me.LabelControl5.Text = "Email"
        '_Email
        Me._Email.Location = New System.Drawing.Point(463, 36)
        Me._Email.Name = "_Email"
        Me._Email.Properties.MaxLength = 50
        Me._Email.Size = New System.Drawing.Size(244, 20)
        Me._Email.TabIndex = 9
        'LabelControl4
        Me.LabelControl4.Location = New System.Drawing.Point(382, 13)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl4.TabIndex = 136
        Me.LabelControl4.Text = "Name im Druck"
        '_Abteilung
        Me._Abteilung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Abteilung.Location = New System.Drawing.Point(580, 87)
        Me._Abteilung.Name = "_Abteilung"
        Me._Abteilung.Properties.MaxLength = 50
        Me._Abteilung.Size = New System.Drawing.Size(127, 20)
        Me._Abteilung.TabIndex = 12
        'GridControl2
        Me.GridControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControl2.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.GridControl2.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.GridControl2.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.GridControl2.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Edit.Enabled = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.EndEdit.Enabled = False
        Me.GridControl2.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Remove.Enabled = False
        Me.GridControl2.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl2.EmbeddedNavigator.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.GridControl2.Location = New System.Drawing.Point(95, 139)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CheckEdit1})
        Me.GridControl2.Size = New System.Drawing.Size(612, 179)
        Me.GridControl2.TabIndex = 133
        Me.GridControl2.TabStop = False
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        'GridView2
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.MC, Me.GridColumn3, Me.GridColumn10, Me.GridColumn1})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.GroupPanelText = "Ziehen Sie eine Spalte hier zur Gruppierung hoch"
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView2.OptionsCustomization.AllowColumnMoving = False
        Me.GridView2.OptionsCustomization.AllowColumnResizing = False
        Me.GridView2.OptionsCustomization.AllowGroup = False
        Me.GridView2.OptionsCustomization.AllowRowSizing = True
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.RowAutoHeight = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        'GridColumn4
        Me.GridColumn4.Caption = "Bereich"
        Me.GridColumn4.FieldName = "Bereich"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn4.OptionsColumn.AllowMove = False
        Me.GridColumn4.OptionsColumn.AllowSize = False
        Me.GridColumn4.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 120
        'MC
        Me.MC.Caption = "Zugriff auf:"
        Me.MC.FieldName = "Bez"
        Me.MC.Name = "MC"
        Me.MC.OptionsColumn.AllowEdit = False
        Me.MC.OptionsColumn.AllowFocus = False
        Me.MC.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.MC.OptionsColumn.AllowMove = False
        Me.MC.OptionsColumn.AllowSize = False
        Me.MC.OptionsColumn.ShowInCustomizationForm = False
        Me.MC.Visible = True
        Me.MC.VisibleIndex = 1
        Me.MC.Width = 244
        'GridColumn3
        Me.GridColumn3.Caption = "Check"
        Me.GridColumn3.ColumnEdit = Me.CheckEdit1
        Me.GridColumn3.FieldName = "CheckPT"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn3.OptionsColumn.AllowMove = False
        Me.GridColumn3.OptionsColumn.AllowSize = False
        Me.GridColumn3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 20
        'CheckEdit1
        Me.CheckEdit1.AutoHeight = False
        Me.CheckEdit1.Name = "CheckEdit1"
        'GridColumn10
        Me.GridColumn10.Caption = "Programm"
        Me.GridColumn10.FieldName = "Programm"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.OptionsColumn.AllowMove = False
        Me.GridColumn10.OptionsColumn.AllowSize = False
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        Me.GridColumn10.Width = 61
        'GridColumn1
        Me.GridColumn1.Caption = "MC"
        Me.GridColumn1.FieldName = "MC"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn1.OptionsColumn.AllowMove = False
        Me.GridColumn1.OptionsColumn.AllowSize = False
        Me.GridColumn1.OptionsColumn.ShowInCustomizationForm = False
        '_IstVollzugriff_RK
        Me._IstVollzugriff_RK.Location = New System.Drawing.Point(92, 88)
        Me._IstVollzugriff_RK.Name = "_IstVollzugriff_RK"
        Me._IstVollzugriff_RK.Properties.Caption = "Benutzer hat Vollzugriff"
        Me._IstVollzugriff_RK.Size = New System.Drawing.Size(143, 18)
        Me._IstVollzugriff_RK.TabIndex = 5
        'btn_pwd
        Me.btn_pwd.Image = My.Resources.Resources.lock
        Me.btn_pwd.Location = New System.Drawing.Point(187, 35)
        Me.btn_pwd.Name = "btn_pwd"
        Me.btn_pwd.Size = New System.Drawing.Size(24, 22)
        Me.btn_pwd.TabIndex = 3
        Me.btn_pwd.ToolTip = "Das Passwort bearbeiten"
        '_IstAdmin_RK
        Me._IstAdmin_RK.Location = New System.Drawing.Point(92, 63)
        Me._IstAdmin_RK.Name = "_IstAdmin_RK"
        Me._IstAdmin_RK.Properties.Caption = "Benutzer hat Administrator-Rechte"
        Me._IstAdmin_RK.Size = New System.Drawing.Size(219, 18)
        Me._IstAdmin_RK.TabIndex = 4
        'LabPWD
        Me.LabPWD.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabPWD.Appearance.Options.UseFont = True
        Me.LabPWD.Location = New System.Drawing.Point(9, 38)
        Me.LabPWD.Name = "LabPWD"
        Me.LabPWD.Size = New System.Drawing.Size(52, 13)
        Me.LabPWD.TabIndex = 6
        Me.LabPWD.Text = "Passwort"
        '_Passwort
        Me._Passwort.Location = New System.Drawing.Point(92, 36)
        Me._Passwort.Name = "_Passwort"
        Me._Passwort.Properties.MaxLength = 30
        Me._Passwort.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._Passwort.Properties.ReadOnly = True
        Me._Passwort.Size = New System.Drawing.Size(89, 20)
        Me._Passwort.TabIndex = 2
        Me._Passwort.TabStop = False
        'LabelControl3
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Name / Kürzel"
        'LabelControl1
        Me.LabelControl1.Location = New System.Drawing.Point(9, 139)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Berechtigungen"
        '_Zugriff_RK
        Me._Zugriff_RK.Location = New System.Drawing.Point(580, 65)
        Me._Zugriff_RK.Name = "_Zugriff_RK"
        Me._Zugriff_RK.Properties.MaxLength = 255
        Me._Zugriff_RK.Properties.ReadOnly = True
        Me._Zugriff_RK.Size = New System.Drawing.Size(13, 15)
        Me._Zugriff_RK.TabIndex = 50
        Me._Zugriff_RK.TabStop = False
        '_Name
        Me._Name.Location = New System.Drawing.Point(92, 10)
        Me._Name.Name = "_Name"
        Me._Name.Properties.MaxLength = 50
        Me._Name.Size = New System.Drawing.Size(169, 20)
        Me._Name.TabIndex = 0
        'PanelControl1
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.DataNavigator1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 612)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Padding = New System.Windows.Forms.Padding(3)
        Me.PanelControl1.Size = New System.Drawing.Size(894, 30)
        Me.PanelControl1.TabIndex = 17
        'DataNavigator1
        Me.DataNavigator1.Buttons.Append.ImageIndex = 6
        Me.DataNavigator1.Buttons.CancelEdit.Enabled = False
        Me.DataNavigator1.Buttons.CancelEdit.Visible = False
        Me.DataNavigator1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataNavigator1.Location = New System.Drawing.Point(3, 3)
        Me.DataNavigator1.Name = "DataNavigator1"
        Me.DataNavigator1.Size = New System.Drawing.Size(300, 24)
        Me.DataNavigator1.TabIndex = 6
        Me.DataNavigator1.Text = "DataNavigator1"
        Me.DataNavigator1.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DataNavigator1.TextStringFormat = "Benutzer {0} von {1}"
        'ImageCollection1
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        'PanelControl2
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Location = New System.Drawing.Point(102, 330)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(200, 100)
        Me.PanelControl2.TabIndex = 18
        'PanelControl5
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl5.Location = New System.Drawing.Point(0, 185)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(748, 24)
        Me.PanelControl5.TabIndex = 1
        'LabelControl2
        Me.LabelControl2.Location = New System.Drawing.Point(6, 43)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "MatchCode"
        'BarManager1
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Toolbar})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButton_Neu, Me.BarButton_Löschen, Me.BarButton_Speichern, Me.BarButton_Schließen})
        Me.BarManager1.MaxItemId = 4
        'Toolbar
        Me.Toolbar.BarName = "Custom 2"
        Me.Toolbar.DockCol = 0
        Me.Toolbar.DockRow = 0
        Me.Toolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Toolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Schließen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Neu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Speichern), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Löschen)})
        Me.Toolbar.OptionsBar.AllowQuickCustomization = False
        Me.Toolbar.OptionsBar.UseWholeRow = True
        Me.Toolbar.Text = "Toolbar"
        'BarButton_Schließen
        Me.BarButton_Schließen.Caption = "Schließen"
        Me.BarButton_Schließen.Glyph = My.Resources.Resources.close1
        Me.BarButton_Schließen.Id = 3
        Me.BarButton_Schließen.Name = "BarButton_Schließen"
        Me.BarButton_Schließen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        'BarButton_Neu
        Me.BarButton_Neu.Caption = "Neu"
        Me.BarButton_Neu.Glyph = My.Resources.Resources.new1
        Me.BarButton_Neu.Id = 0
        Me.BarButton_Neu.Name = "BarButton_Neu"
        Me.BarButton_Neu.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        'BarButton_Speichern
        Me.BarButton_Speichern.Caption = "Speichern"
        Me.BarButton_Speichern.Glyph = My.Resources.Resources.save16
        Me.BarButton_Speichern.Id = 2
        Me.BarButton_Speichern.Name = "BarButton_Speichern"
        Me.BarButton_Speichern.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        'BarButton_Löschen
        Me.BarButton_Löschen.Caption = "Löschen"
        Me.BarButton_Löschen.Glyph = My.Resources.Resources.delete
        Me.BarButton_Löschen.Id = 1
        Me.BarButton_Löschen.Name = "BarButton_Löschen"
        Me.BarButton_Löschen.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        'GridColumn13
        Me.GridColumn13.Caption = "GridColumn13"
        Me.GridColumn13.FieldName = "RechtVon"
        Me.GridColumn13.Name = "GridColumn13"
        'Benutzer
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(894, 668)
        Me.Controls.Add(Me.XtraScrollableControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Benutzer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzerverwaltung"
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.GridPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridPanel.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AktivCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdminCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZugriffCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.CheckRKAntrag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBerechtigungssystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatenPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatenPanel.ResumeLayout(False)
        CType(Me.TabGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGroup.ResumeLayout(False)
        Me.TabDaten.ResumeLayout(False)
        Me.TabDaten.PerformLayout()
        CType(Me.chkPermanent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._x_owner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Owner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._x_reisender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BenutzerJump.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Druckname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Aktiv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Kuerzel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Fax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Telefon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Email.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Abteilung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._IstVollzugriff_RK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._IstAdmin_RK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Passwort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Zugriff_RK.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Name.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
