Partial Class Kontierung
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Reise As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents colKontAusz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Monat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Mitarbeiter As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents AuswahlBuchungen As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Kontierungsgrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents KontierungsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Kontieren As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btn_kontdatenbearbeiten As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_fibuexport As DevExpress.XtraEditors.SimpleButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kontierung))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.btn_fibuexport = New DevExpress.XtraEditors.SimpleButton()
        Me.Kontieren = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.Reise = New DevExpress.XtraEditors.LookUpEdit()
        Me.Mitarbeiter = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Monat = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btn_kontdatenbearbeiten = New DevExpress.XtraEditors.SimpleButton()
        Me.Kontierungsgrid = New DevExpress.XtraGrid.GridControl()
        Me.KontierungsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKontAusz = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.AuswahlBuchungen = New DevExpress.XtraEditors.RadioGroup()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kontierungsgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KontierungsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.AuswahlBuchungen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(868, 519)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.btn_fibuexport)
        Me.PanelControl3.Controls.Add(Me.Kontieren)
        Me.PanelControl3.Controls.Add(Me.btn_cancel)
        Me.PanelControl3.Controls.Add(Me.btn_ok)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(746, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(120, 515)
        Me.PanelControl3.TabIndex = 10
        '
        'btn_fibuexport
        '
        Me.btn_fibuexport.Location = New System.Drawing.Point(11, 448)
        Me.btn_fibuexport.Name = "btn_fibuexport"
        Me.btn_fibuexport.Size = New System.Drawing.Size(104, 25)
        Me.btn_fibuexport.TabIndex = 9
        Me.btn_fibuexport.TabStop = False
        Me.btn_fibuexport.Text = "Fibu Export"
        '
        'Kontieren
        '
        Me.Kontieren.Location = New System.Drawing.Point(11, 417)
        Me.Kontieren.Name = "Kontieren"
        Me.Kontieren.Size = New System.Drawing.Size(104, 25)
        Me.Kontieren.TabIndex = 8
        Me.Kontieren.TabStop = False
        Me.Kontieren.Text = "Kontieren"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(11, 35)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.TabStop = False
        Me.btn_cancel.Text = "Abbrechen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(11, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.TabStop = False
        Me.btn_ok.Text = "OK"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupControl2)
        Me.PanelControl2.Controls.Add(Me.btn_kontdatenbearbeiten)
        Me.PanelControl2.Controls.Add(Me.Kontierungsgrid)
        Me.PanelControl2.Controls.Add(Me.GroupControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(744, 515)
        Me.PanelControl2.TabIndex = 8
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.Reise)
        Me.GroupControl2.Controls.Add(Me.Mitarbeiter)
        Me.GroupControl2.Controls.Add(Me.Monat)
        Me.GroupControl2.Location = New System.Drawing.Point(232, 9)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(506, 53)
        Me.GroupControl2.TabIndex = 3
        Me.GroupControl2.Text = "Auswahl Buchungsmonat / Reisender"
        '
        'Reise
        '
        Me.Reise.Location = New System.Drawing.Point(294, 24)
        Me.Reise.Name = "Reise"
        Me.Reise.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("Reise.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.Reise.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Reisender", 200, "Reisender"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BeginnDatum", "Reisebeginn", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EndeDatum", "Reiseende", 100, DevExpress.Utils.FormatType.DateTime, "d", True, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReiseID", "RID", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Anz", "Anz", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.Reise.Properties.DisplayMember = "Anz"
        Me.Reise.Properties.NullText = "Spez. Reise"
        Me.Reise.Properties.PopupWidth = 300
        Me.Reise.Properties.ValueMember = "ReiseID"
        Me.Reise.Size = New System.Drawing.Size(165, 22)
        Me.Reise.TabIndex = 26
        '
        'Mitarbeiter
        '
        Me.Mitarbeiter.Location = New System.Drawing.Point(144, 26)
        Me.Mitarbeiter.Name = "Mitarbeiter"
        Me.Mitarbeiter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Mitarbeiter.Properties.NullText = "Nach Mitarbeiter"
        Me.Mitarbeiter.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Mitarbeiter.Size = New System.Drawing.Size(144, 20)
        Me.Mitarbeiter.TabIndex = 20
        Me.Mitarbeiter.TabStop = False
        '
        'Monat
        '
        Me.Monat.Location = New System.Drawing.Point(8, 26)
        Me.Monat.Name = "Monat"
        Me.Monat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "Den aktuellen Monat anzeigen", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "", Nothing, Nothing, False)})
        Me.Monat.Properties.NullText = "Nach Monat"
        Me.Monat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.Monat.Size = New System.Drawing.Size(128, 20)
        Me.Monat.TabIndex = 21
        Me.Monat.TabStop = False
        '
        'btn_kontdatenbearbeiten
        '
        Me.btn_kontdatenbearbeiten.Location = New System.Drawing.Point(8, 482)
        Me.btn_kontdatenbearbeiten.Name = "btn_kontdatenbearbeiten"
        Me.btn_kontdatenbearbeiten.Size = New System.Drawing.Size(168, 25)
        Me.btn_kontdatenbearbeiten.TabIndex = 2
        Me.btn_kontdatenbearbeiten.TabStop = False
        Me.btn_kontdatenbearbeiten.Text = "Kontierungsdaten bearbeiten"
        '
        'Kontierungsgrid
        '
        Me.Kontierungsgrid.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.Kontierungsgrid.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.Kontierungsgrid.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.Kontierungsgrid.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.Kontierungsgrid.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.Kontierungsgrid.Location = New System.Drawing.Point(8, 69)
        Me.Kontierungsgrid.MainView = Me.KontierungsGridView
        Me.Kontierungsgrid.Name = "Kontierungsgrid"
        Me.Kontierungsgrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1})
        Me.Kontierungsgrid.Size = New System.Drawing.Size(730, 405)
        Me.Kontierungsgrid.TabIndex = 1
        Me.Kontierungsgrid.UseEmbeddedNavigator = True
        Me.Kontierungsgrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.KontierungsGridView})
        '
        'KontierungsGridView
        '
        Me.KontierungsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.colKontAusz, Me.GridColumn8, Me.GridColumn9, Me.GridColumn7, Me.GridColumn10, Me.GridColumn11})
        Me.KontierungsGridView.GridControl = Me.Kontierungsgrid
        Me.KontierungsGridView.Name = "KontierungsGridView"
        Me.KontierungsGridView.OptionsCustomization.AllowGroup = False
        Me.KontierungsGridView.OptionsView.EnableAppearanceOddRow = True
        Me.KontierungsGridView.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Datum"
        Me.GridColumn1.FieldName = "Datum"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.AllowMove = False
        Me.GridColumn1.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 48
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Reisender"
        Me.GridColumn2.FieldName = "Reisender"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.AllowMove = False
        Me.GridColumn2.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 91
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Status"
        Me.GridColumn3.FieldName = "Status"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.AllowMove = False
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 40
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Reisekostenart"
        Me.GridColumn4.FieldName = "Reisekostenart"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.AllowMove = False
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 170
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Betrag"
        Me.GridColumn5.DisplayFormat.FormatString = "c"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "Betrag"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.OptionsColumn.AllowMove = False
        Me.GridColumn5.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 58
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "VoSt-Satz"
        Me.GridColumn6.DisplayFormat.FormatString = "n"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn6.FieldName = "VoSt"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.AllowMove = False
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 40
        '
        'colKontAusz
        '
        Me.colKontAusz.AppearanceCell.Options.UseTextOptions = True
        Me.colKontAusz.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colKontAusz.Caption = "Auszahlung"
        Me.colKontAusz.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.colKontAusz.DisplayFormat.FormatString = "c2"
        Me.colKontAusz.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKontAusz.FieldName = "KontAuszahlung"
        Me.colKontAusz.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.colKontAusz.Name = "colKontAusz"
        Me.colKontAusz.OptionsColumn.AllowMove = False
        Me.colKontAusz.OptionsColumn.FixedWidth = True
        Me.colKontAusz.OptionsColumn.ShowInCustomizationForm = False
        Me.colKontAusz.Visible = True
        Me.colKontAusz.VisibleIndex = 6
        Me.colKontAusz.Width = 70
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "c"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "c"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Mask.EditMask = "c"
        Me.RepositoryItemTextEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryItemTextEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.RepositoryItemTextEdit1.NullText = "0"
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GridColumn7.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = "GGKto."
        Me.GridColumn7.FieldName = "Auszahlungskonto"
        Me.GridColumn7.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowMove = False
        Me.GridColumn7.OptionsColumn.FixedWidth = True
        Me.GridColumn7.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 9
        Me.GridColumn7.Width = 60
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GridColumn8.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Kto."
        Me.GridColumn8.FieldName = "Gegenkonto"
        Me.GridColumn8.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowMove = False
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn8.Width = 60
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.GridColumn9.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "SL"
        Me.GridColumn9.FieldName = "Steuerschlüssel"
        Me.GridColumn9.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Right
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowMove = False
        Me.GridColumn9.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        Me.GridColumn9.Width = 34
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Tabelle"
        Me.GridColumn10.FieldName = "Tabelle"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.AllowMove = False
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn10.OptionsFilter.AllowFilter = False
        Me.GridColumn10.Width = 58
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "TabellID"
        Me.GridColumn11.FieldName = "TabelleID"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowFocus = False
        Me.GridColumn11.OptionsColumn.AllowMove = False
        Me.GridColumn11.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn11.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn11.OptionsFilter.AllowFilter = False
        Me.GridColumn11.Width = 65
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.AuswahlBuchungen)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(216, 53)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Auswahl Buchungen"
        '
        'AuswahlBuchungen
        '
        Me.AuswahlBuchungen.EditValue = 0
        Me.AuswahlBuchungen.Location = New System.Drawing.Point(8, 26)
        Me.AuswahlBuchungen.Name = "AuswahlBuchungen"
        Me.AuswahlBuchungen.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.AuswahlBuchungen.Properties.Appearance.Options.UseBackColor = True
        Me.AuswahlBuchungen.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.AuswahlBuchungen.Properties.Columns = 2
        Me.AuswahlBuchungen.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "alle"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "nur unkontierte")})
        Me.AuswahlBuchungen.Size = New System.Drawing.Size(200, 21)
        Me.AuswahlBuchungen.TabIndex = 22
        Me.AuswahlBuchungen.TabStop = False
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
        'Kontierung
        '
        Me.ClientSize = New System.Drawing.Size(868, 519)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kontierung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kontierung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.Reise.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mitarbeiter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Monat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kontierungsgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KontierungsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.AuswahlBuchungen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
