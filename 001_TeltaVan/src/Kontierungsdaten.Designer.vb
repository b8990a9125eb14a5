<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kontierungsdaten
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kontierungsdaten))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.Titel = New System.Windows.Forms.Label
        Me.TitelMA = New System.Windows.Forms.Label
        Me.AuswahlKontierungsdaten = New DevExpress.XtraTab.XtraTabControl
        Me.TabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.RKAGrid = New DevExpress.XtraGrid.GridControl
        Me.RKAGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RKALookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RKACombo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GGktoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.SLEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.btn_AN_skr04 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_AN_skr03 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rka_alleneu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rka_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rka_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rka_neu = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.RKUGrid = New DevExpress.XtraGrid.GridControl
        Me.RKUGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RKULookUp = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RKUCombo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.btn_U_skr04 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_U_skr03 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rku_alleneu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rku_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rku_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_rku_neu = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.MitarbeiterGrid = New DevExpress.XtraGrid.GridControl
        Me.MitabreiterGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.AuswahlKontierungsdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AuswahlKontierungsdaten.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.RKAGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKAGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKALookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKACombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GGktoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.RKUGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKUGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKULookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RKUCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.MitarbeiterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MitabreiterGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(682, 502)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.btn_cancel)
        Me.PanelControl3.Controls.Add(Me.btn_ok)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(545, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(135, 498)
        Me.PanelControl3.TabIndex = 10
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(16, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.TabStop = False
        Me.btn_cancel.Text = "Abbrechen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(16, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.TabStop = False
        Me.btn_ok.Text = "OK"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.Titel)
        Me.PanelControl2.Controls.Add(Me.TitelMA)
        Me.PanelControl2.Controls.Add(Me.AuswahlKontierungsdaten)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(543, 498)
        Me.PanelControl2.TabIndex = 8
        '
        'Titel
        '
        Me.Titel.BackColor = System.Drawing.Color.Transparent
        Me.Titel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Titel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Titel.Location = New System.Drawing.Point(8, 9)
        Me.Titel.Name = "Titel"
        Me.Titel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Titel.Size = New System.Drawing.Size(528, 41)
        Me.Titel.TabIndex = 9
        Me.Titel.Text = "In dieser Liste können Sie den Reisekostenarten und VoSt-Sätzen die Kontierungsdaten (Gegenkonto und Steuerschlüssel) zuordnen. Diese werden bis zum angegebenen Maximalbetrag automatisch kontiert."
        '
        'TitelMA
        '
        Me.TitelMA.BackColor = System.Drawing.Color.Transparent
        Me.TitelMA.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitelMA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitelMA.Location = New System.Drawing.Point(8, 9)
        Me.TitelMA.Name = "TitelMA"
        Me.TitelMA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitelMA.Size = New System.Drawing.Size(528, 41)
        Me.TitelMA.TabIndex = 8
        Me.TitelMA.Text = "In dieser Liste können Sie für die Auszahlungsbeträge aus den RK-Abrechnungen zu jedem Mitarbeiter ein Verrechnungskonto oder Kreditorenkonto angeben."
        Me.TitelMA.Visible = False
        '
        'AuswahlKontierungsdaten
        '
        Me.AuswahlKontierungsdaten.Location = New System.Drawing.Point(8, 60)
        Me.AuswahlKontierungsdaten.Name = "AuswahlKontierungsdaten"
        Me.AuswahlKontierungsdaten.SelectedTabPage = Me.TabPage1
        Me.AuswahlKontierungsdaten.Size = New System.Drawing.Size(528, 431)
        Me.AuswahlKontierungsdaten.TabIndex = 1
        Me.AuswahlKontierungsdaten.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RKAGrid)
        Me.TabPage1.Controls.Add(Me.GroupControl2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(521, 403)
        Me.TabPage1.Text = "Reisekosten Arbeitnehmer"
        '
        'RKAGrid
        '
        Me.RKAGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RKAGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.RKAGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.RKAGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.RKAGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.RKAGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.RKAGrid.Location = New System.Drawing.Point(0, 34)
        Me.RKAGrid.MainView = Me.RKAGridView
        Me.RKAGrid.Name = "RKAGrid"
        Me.RKAGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RKALookUp, Me.RKACombo, Me.GGktoEdit1, Me.SLEdit2})
        Me.RKAGrid.Size = New System.Drawing.Size(521, 369)
        Me.RKAGrid.TabIndex = 7
        Me.RKAGrid.UseEmbeddedNavigator = True
        Me.RKAGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.RKAGridView})
        '
        'RKAGridView
        '
        Me.RKAGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17})
        Me.RKAGridView.GridControl = Me.RKAGrid
        Me.RKAGridView.Name = "RKAGridView"
        Me.RKAGridView.OptionsSelection.MultiSelect = True
        Me.RKAGridView.OptionsView.EnableAppearanceOddRow = True
        Me.RKAGridView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Reisekostenart"
        Me.GridColumn11.ColumnEdit = Me.RKALookUp
        Me.GridColumn11.FieldName = "_Reisekostenart"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowMove = False
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 0
        Me.GridColumn11.Width = 180
        '
        'RKALookUp
        '
        Me.RKALookUp.AutoHeight = False
        Me.RKALookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RKALookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RKart", 250, "Reisekostenart"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Art", "Art", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.RKALookUp.DisplayMember = "RKart"
        Me.RKALookUp.Name = "RKALookUp"
        Me.RKALookUp.NullText = ""
        Me.RKALookUp.PopupWidth = 250
        Me.RKALookUp.ShowFooter = False
        Me.RKALookUp.ValueMember = "RKart"
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "VoSt-Satz"
        Me.GridColumn12.ColumnEdit = Me.RKACombo
        Me.GridColumn12.DisplayFormat.FormatString = "n"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn12.FieldName = "VorsteuerProzent"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowMove = False
        Me.GridColumn12.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 1
        Me.GridColumn12.Width = 80
        '
        'RKACombo
        '
        Me.RKACombo.AutoHeight = False
        Me.RKACombo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RKACombo.Items.AddRange(New Object() {"0,00", "7,00", "9,00", "16,00", "19,00"})
        Me.RKACombo.Name = "RKACombo"
        Me.RKACombo.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Maximalbetrag"
        Me.GridColumn13.DisplayFormat.FormatString = "c"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "MaximumAutoBetrag"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowMove = False
        Me.GridColumn13.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        Me.GridColumn13.Width = 100
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn14.Caption = "Kto."
        Me.GridColumn14.ColumnEdit = Me.GGktoEdit1
        Me.GridColumn14.FieldName = "Gegenkonto"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowMove = False
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 3
        Me.GridColumn14.Width = 100
        '
        'GGktoEdit1
        '
        Me.GGktoEdit1.AutoHeight = False
        Me.GGktoEdit1.MaxLength = 10
        Me.GGktoEdit1.Name = "GGktoEdit1"
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "SL"
        Me.GridColumn15.ColumnEdit = Me.SLEdit2
        Me.GridColumn15.FieldName = "Steuerschlüssel"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowMove = False
        Me.GridColumn15.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 4
        Me.GridColumn15.Width = 41
        '
        'SLEdit2
        '
        Me.SLEdit2.AutoHeight = False
        Me.SLEdit2.MaxLength = 10
        Me.SLEdit2.Name = "SLEdit2"
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "LandID"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "LandID"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.OptionsColumn.AllowFocus = False
        Me.GridColumn16.OptionsColumn.AllowMove = False
        Me.GridColumn16.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn16.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn16.OptionsFilter.AllowFilter = False
        Me.GridColumn16.Width = 49
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "RKArt"
        Me.GridColumn17.FieldName = "Reisekostenart"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.OptionsColumn.AllowFocus = False
        Me.GridColumn17.OptionsColumn.AllowMove = False
        Me.GridColumn17.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn17.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn17.OptionsFilter.AllowFilter = False
        Me.GridColumn17.Width = 56
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.btn_AN_skr04)
        Me.GroupControl2.Controls.Add(Me.btn_AN_skr03)
        Me.GroupControl2.Controls.Add(Me.btn_rka_alleneu)
        Me.GroupControl2.Controls.Add(Me.btn_rka_deleteall)
        Me.GroupControl2.Controls.Add(Me.btn_rka_delete)
        Me.GroupControl2.Controls.Add(Me.btn_rka_neu)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.ShowCaption = False
        Me.GroupControl2.Size = New System.Drawing.Size(521, 34)
        Me.GroupControl2.TabIndex = 6
        Me.GroupControl2.Text = "GroupControl2"
        '
        'btn_AN_skr04
        '
        Me.btn_AN_skr04.Location = New System.Drawing.Point(439, 5)
        Me.btn_AN_skr04.Name = "btn_AN_skr04"
        Me.btn_AN_skr04.Size = New System.Drawing.Size(75, 23)
        Me.btn_AN_skr04.TabIndex = 134
        Me.btn_AN_skr04.Text = "SKR04"
        Me.btn_AN_skr04.ToolTip = "Kontenrahmen SKR04 für Arbeitnehmer anwenden"
        '
        'btn_AN_skr03
        '
        Me.btn_AN_skr03.Location = New System.Drawing.Point(358, 5)
        Me.btn_AN_skr03.Name = "btn_AN_skr03"
        Me.btn_AN_skr03.Size = New System.Drawing.Size(75, 23)
        Me.btn_AN_skr03.TabIndex = 133
        Me.btn_AN_skr03.Text = "SKR03"
        Me.btn_AN_skr03.ToolTip = "Kontenrahmen SKR03 für Arbeitnehmer anwenden"
        '
        'btn_rka_alleneu
        '
        Me.btn_rka_alleneu.Image = CType(resources.GetObject("btn_rka_alleneu.Image"), System.Drawing.Image)
        Me.btn_rka_alleneu.Location = New System.Drawing.Point(5, 3)
        Me.btn_rka_alleneu.Name = "btn_rka_alleneu"
        Me.btn_rka_alleneu.Size = New System.Drawing.Size(26, 28)
        Me.btn_rka_alleneu.TabIndex = 132
        Me.btn_rka_alleneu.TabStop = False
        Me.btn_rka_alleneu.Text = "an"
        Me.btn_rka_alleneu.ToolTip = "Reisekostenarten automatisch anlegen"
        '
        'btn_rka_deleteall
        '
        Me.btn_rka_deleteall.Image = CType(resources.GetObject("btn_rka_deleteall.Image"), System.Drawing.Image)
        Me.btn_rka_deleteall.Location = New System.Drawing.Point(69, 3)
        Me.btn_rka_deleteall.Name = "btn_rka_deleteall"
        Me.btn_rka_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_rka_deleteall.TabIndex = 131
        Me.btn_rka_deleteall.TabStop = False
        Me.btn_rka_deleteall.Text = "al"
        Me.btn_rka_deleteall.ToolTip = "Alle Reisekostenarten löschen"
        '
        'btn_rka_delete
        '
        Me.btn_rka_delete.Image = CType(resources.GetObject("btn_rka_delete.Image"), System.Drawing.Image)
        Me.btn_rka_delete.Location = New System.Drawing.Point(37, 3)
        Me.btn_rka_delete.Name = "btn_rka_delete"
        Me.btn_rka_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_rka_delete.TabIndex = 130
        Me.btn_rka_delete.TabStop = False
        Me.btn_rka_delete.Text = "l"
        Me.btn_rka_delete.ToolTip = "Aktive Reisekostenart löschen"
        '
        'btn_rka_neu
        '
        Me.btn_rka_neu.Image = CType(resources.GetObject("btn_rka_neu.Image"), System.Drawing.Image)
        Me.btn_rka_neu.Location = New System.Drawing.Point(101, 3)
        Me.btn_rka_neu.Name = "btn_rka_neu"
        Me.btn_rka_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_rka_neu.TabIndex = 129
        Me.btn_rka_neu.TabStop = False
        Me.btn_rka_neu.Text = "n"
        Me.btn_rka_neu.ToolTip = "Neue Reisekostenart anlegen"
        Me.btn_rka_neu.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RKUGrid)
        Me.TabPage2.Controls.Add(Me.GroupControl1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(521, 403)
        Me.TabPage2.Text = "Reisekosten Unternehmer"
        '
        'RKUGrid
        '
        Me.RKUGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RKUGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.RKUGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.RKUGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.RKUGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.RKUGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.RKUGrid.Location = New System.Drawing.Point(0, 34)
        Me.RKUGrid.MainView = Me.RKUGridView
        Me.RKUGrid.Name = "RKUGrid"
        Me.RKUGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RKULookUp, Me.RKUCombo})
        Me.RKUGrid.Size = New System.Drawing.Size(521, 369)
        Me.RKUGrid.TabIndex = 6
        Me.RKUGrid.UseEmbeddedNavigator = True
        Me.RKUGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.RKUGridView})
        '
        'RKUGridView
        '
        Me.RKUGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn18, Me.GridColumn19})
        Me.RKUGridView.GridControl = Me.RKUGrid
        Me.RKUGridView.Name = "RKUGridView"
        Me.RKUGridView.OptionsSelection.MultiSelect = True
        Me.RKUGridView.OptionsView.EnableAppearanceOddRow = True
        Me.RKUGridView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Reisekostenart"
        Me.GridColumn1.ColumnEdit = Me.RKULookUp
        Me.GridColumn1.FieldName = "_Reisekostenart"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowMove = False
        Me.GridColumn1.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 180
        '
        'RKULookUp
        '
        Me.RKULookUp.AutoHeight = False
        Me.RKULookUp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RKULookUp.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RKart", 250, "Reisekostenart"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Art", "Art", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.RKULookUp.DisplayMember = "RKart"
        Me.RKULookUp.Name = "RKULookUp"
        Me.RKULookUp.NullText = ""
        Me.RKULookUp.PopupWidth = 200
        Me.RKULookUp.ShowFooter = False
        Me.RKULookUp.ValueMember = "RKart"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "VoSt-Satz"
        Me.GridColumn2.ColumnEdit = Me.RKUCombo
        Me.GridColumn2.DisplayFormat.FormatString = "n"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "VorsteuerProzent"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 80
        '
        'RKUCombo
        '
        Me.RKUCombo.AutoHeight = False
        Me.RKUCombo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RKUCombo.Items.AddRange(New Object() {"0,00", "7,00", "9,00", "16,00", "19,00"})
        Me.RKUCombo.Name = "RKUCombo"
        Me.RKUCombo.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Maximalbetrag"
        Me.GridColumn3.DisplayFormat.FormatString = "c"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "MaximumAutoBetrag"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowMove = False
        Me.GridColumn3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 100
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Kto."
        Me.GridColumn4.FieldName = "Gegenkonto"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowMove = False
        Me.GridColumn4.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 100
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "SL"
        Me.GridColumn5.FieldName = "Steuerschlüssel"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowMove = False
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 41
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "LandID"
        Me.GridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn18.FieldName = "LandID"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.OptionsColumn.AllowFocus = False
        Me.GridColumn18.OptionsColumn.AllowMove = False
        Me.GridColumn18.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn18.Width = 49
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "RKArt"
        Me.GridColumn19.FieldName = "Reisekostenart"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.OptionsColumn.AllowFocus = False
        Me.GridColumn19.OptionsColumn.AllowMove = False
        Me.GridColumn19.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn19.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn19.OptionsFilter.AllowFilter = False
        Me.GridColumn19.Width = 56
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btn_U_skr04)
        Me.GroupControl1.Controls.Add(Me.btn_U_skr03)
        Me.GroupControl1.Controls.Add(Me.btn_rku_alleneu)
        Me.GroupControl1.Controls.Add(Me.btn_rku_deleteall)
        Me.GroupControl1.Controls.Add(Me.btn_rku_delete)
        Me.GroupControl1.Controls.Add(Me.btn_rku_neu)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(521, 34)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "GroupControl1"
        '
        'btn_U_skr04
        '
        Me.btn_U_skr04.Location = New System.Drawing.Point(439, 5)
        Me.btn_U_skr04.Name = "btn_U_skr04"
        Me.btn_U_skr04.Size = New System.Drawing.Size(75, 23)
        Me.btn_U_skr04.TabIndex = 136
        Me.btn_U_skr04.Text = "SKR04"
        Me.btn_U_skr04.ToolTip = "Kontenrahmen SKR04 für Unternehmer anwenden"
        '
        'btn_U_skr03
        '
        Me.btn_U_skr03.Location = New System.Drawing.Point(358, 5)
        Me.btn_U_skr03.Name = "btn_U_skr03"
        Me.btn_U_skr03.Size = New System.Drawing.Size(75, 23)
        Me.btn_U_skr03.TabIndex = 135
        Me.btn_U_skr03.Text = "SKR03"
        Me.btn_U_skr03.ToolTip = "Kontenrahmen SKR03 für Unternehmer anwenden"
        '
        'btn_rku_alleneu
        '
        Me.btn_rku_alleneu.Image = CType(resources.GetObject("btn_rku_alleneu.Image"), System.Drawing.Image)
        Me.btn_rku_alleneu.Location = New System.Drawing.Point(5, 3)
        Me.btn_rku_alleneu.Name = "btn_rku_alleneu"
        Me.btn_rku_alleneu.Size = New System.Drawing.Size(26, 28)
        Me.btn_rku_alleneu.TabIndex = 128
        Me.btn_rku_alleneu.TabStop = False
        Me.btn_rku_alleneu.Text = "an"
        Me.btn_rku_alleneu.ToolTip = "Reisekostenarten automatisch anlegen"
        '
        'btn_rku_deleteall
        '
        Me.btn_rku_deleteall.Image = CType(resources.GetObject("btn_rku_deleteall.Image"), System.Drawing.Image)
        Me.btn_rku_deleteall.Location = New System.Drawing.Point(69, 3)
        Me.btn_rku_deleteall.Name = "btn_rku_deleteall"
        Me.btn_rku_deleteall.Size = New System.Drawing.Size(26, 28)
        Me.btn_rku_deleteall.TabIndex = 127
        Me.btn_rku_deleteall.TabStop = False
        Me.btn_rku_deleteall.Text = "al"
        Me.btn_rku_deleteall.ToolTip = "Alle Reisekostenarten löschen"
        '
        'btn_rku_delete
        '
        Me.btn_rku_delete.Image = CType(resources.GetObject("btn_rku_delete.Image"), System.Drawing.Image)
        Me.btn_rku_delete.Location = New System.Drawing.Point(37, 3)
        Me.btn_rku_delete.Name = "btn_rku_delete"
        Me.btn_rku_delete.Size = New System.Drawing.Size(26, 28)
        Me.btn_rku_delete.TabIndex = 126
        Me.btn_rku_delete.TabStop = False
        Me.btn_rku_delete.Text = "l"
        Me.btn_rku_delete.ToolTip = "Aktive Reisekostenart löschen"
        '
        'btn_rku_neu
        '
        Me.btn_rku_neu.Image = CType(resources.GetObject("btn_rku_neu.Image"), System.Drawing.Image)
        Me.btn_rku_neu.Location = New System.Drawing.Point(101, 3)
        Me.btn_rku_neu.Name = "btn_rku_neu"
        Me.btn_rku_neu.Size = New System.Drawing.Size(26, 28)
        Me.btn_rku_neu.TabIndex = 125
        Me.btn_rku_neu.TabStop = False
        Me.btn_rku_neu.Text = "n"
        Me.btn_rku_neu.ToolTip = "Neue Reisekostenart anlegen"
        Me.btn_rku_neu.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.MitarbeiterGrid)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(521, 403)
        Me.TabPage3.Text = "Auszahlungskonten"
        '
        'MitarbeiterGrid
        '
        Me.MitarbeiterGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MitarbeiterGrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.MitarbeiterGrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.MitarbeiterGrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.MitarbeiterGrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.MitarbeiterGrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.MitarbeiterGrid.Location = New System.Drawing.Point(0, 0)
        Me.MitarbeiterGrid.MainView = Me.MitabreiterGridView
        Me.MitarbeiterGrid.Name = "MitarbeiterGrid"
        Me.MitarbeiterGrid.Size = New System.Drawing.Size(521, 403)
        Me.MitarbeiterGrid.TabIndex = 1
        Me.MitarbeiterGrid.UseEmbeddedNavigator = True
        Me.MitarbeiterGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MitabreiterGridView})
        '
        'MitabreiterGridView
        '
        Me.MitabreiterGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn8, Me.GridColumn10})
        Me.MitabreiterGridView.GridControl = Me.MitarbeiterGrid
        Me.MitabreiterGridView.Name = "MitabreiterGridView"
        Me.MitabreiterGridView.OptionsSelection.MultiSelect = True
        Me.MitabreiterGridView.OptionsView.EnableAppearanceOddRow = True
        Me.MitabreiterGridView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Name"
        Me.GridColumn6.FieldName = "Name"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.AllowMove = False
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 120
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Status"
        Me.GridColumn8.FieldName = "MitarbeiterArt"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowFocus = False
        Me.GridColumn8.OptionsColumn.AllowMove = False
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 80
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(230, 230, 230)
        Me.GridColumn10.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn10.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Auszahlungskonto"
        Me.GridColumn10.FieldName = "Auszahlungskonto"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowMove = False
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 80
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
        'Kontierungsdaten
        '
        Me.ClientSize = New System.Drawing.Size(682, 502)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kontierungsdaten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kontierungsdaten"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.AuswahlKontierungsdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AuswahlKontierungsdaten.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.RKAGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKAGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKALookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKACombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GGktoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.RKUGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKUGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKULookUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RKUCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.MitarbeiterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MitabreiterGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage2 As DevExpress.XtraTab.XtraTabPage
    Public WithEvents TitelMA As System.Windows.Forms.Label
    Public WithEvents Titel As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MitabreiterGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RKUGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents RKUGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RKULookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RKUCombo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RKAGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents RKAGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RKALookUp As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RKACombo As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btn_rku_deleteall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rku_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rku_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rku_alleneu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rka_alleneu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rka_deleteall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rka_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_rka_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AuswahlKontierungsdaten As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents MitarbeiterGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GGktoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents btn_AN_skr04 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_AN_skr03 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_U_skr04 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_U_skr03 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SLEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

End Class
