Partial Class pschUebernachtung
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents gültigAb As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Hinweispro As System.Windows.Forms.Label
    Friend WithEvents colsteuerpfl As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLand As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colgesetz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirma As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLandID As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AbzugFrühstückInland As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AbzugFrühstückAusland As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FirmaEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pschUebernachtung))
        Me.colgesetz = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colsteuerpfl = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFirma = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.AbzugFrühstückAusland = New DevExpress.XtraEditors.TextEdit
        Me.AbzugFrühstückInland = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colLand = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLandID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FirmaEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.Hinweispro = New System.Windows.Forms.Label
        Me.gültigAb = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.AbzugFrühstückAusland.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugFrühstückInland.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirmaEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colgesetz
        '
        Me.colgesetz.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colgesetz.AppearanceCell.Options.UseBackColor = True
        Me.colgesetz.Caption = "gesetzlich"
        Me.colgesetz.DisplayFormat.FormatString = "c"
        Me.colgesetz.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colgesetz.FieldName = "Gesetzlich"
        Me.colgesetz.Name = "colgesetz"
        Me.colgesetz.OptionsColumn.AllowEdit = False
        Me.colgesetz.OptionsColumn.AllowFocus = False
        Me.colgesetz.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colgesetz.OptionsColumn.AllowMove = False
        Me.colgesetz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colgesetz.OptionsColumn.FixedWidth = True
        Me.colgesetz.OptionsColumn.ShowInCustomizationForm = False
        Me.colgesetz.OptionsFilter.AllowAutoFilter = False
        Me.colgesetz.OptionsFilter.AllowFilter = False
        Me.colgesetz.Visible = True
        Me.colgesetz.VisibleIndex = 1
        Me.colgesetz.Width = 100
        '
        'colsteuerpfl
        '
        Me.colsteuerpfl.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colsteuerpfl.AppearanceCell.Options.UseBackColor = True
        Me.colsteuerpfl.Caption = "steuerpflichtig"
        Me.colsteuerpfl.DisplayFormat.FormatString = "c"
        Me.colsteuerpfl.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colsteuerpfl.FieldName = "Steuerpfl"
        Me.colsteuerpfl.Name = "colsteuerpfl"
        Me.colsteuerpfl.OptionsColumn.AllowEdit = False
        Me.colsteuerpfl.OptionsColumn.AllowFocus = False
        Me.colsteuerpfl.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colsteuerpfl.OptionsColumn.AllowMove = False
        Me.colsteuerpfl.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colsteuerpfl.OptionsColumn.FixedWidth = True
        Me.colsteuerpfl.OptionsColumn.ShowInCustomizationForm = False
        Me.colsteuerpfl.OptionsFilter.AllowAutoFilter = False
        Me.colsteuerpfl.OptionsFilter.AllowFilter = False
        Me.colsteuerpfl.Visible = True
        Me.colsteuerpfl.VisibleIndex = 3
        Me.colsteuerpfl.Width = 100
        '
        'colFirma
        '
        Me.colFirma.AppearanceCell.Options.UseTextOptions = True
        Me.colFirma.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFirma.Caption = "Firma €"
        Me.colFirma.DisplayFormat.FormatString = "c"
        Me.colFirma.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colFirma.FieldName = "Firma"
        Me.colFirma.Name = "colFirma"
        Me.colFirma.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFirma.OptionsColumn.AllowMove = False
        Me.colFirma.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFirma.OptionsColumn.FixedWidth = True
        Me.colFirma.OptionsColumn.ShowInCustomizationForm = False
        Me.colFirma.OptionsFilter.AllowAutoFilter = False
        Me.colFirma.OptionsFilter.AllowFilter = False
        Me.colFirma.Visible = True
        Me.colFirma.VisibleIndex = 2
        Me.colFirma.Width = 100
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(690, 502)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.Label3)
        Me.PanelControl3.Controls.Add(Me.Label5)
        Me.PanelControl3.Controls.Add(Me.AbzugFrühstückAusland)
        Me.PanelControl3.Controls.Add(Me.AbzugFrühstückInland)
        Me.PanelControl3.Controls.Add(Me.Label2)
        Me.PanelControl3.Controls.Add(Me.Label1)
        Me.PanelControl3.Controls.Add(Me.Label4)
        Me.PanelControl3.Controls.Add(Me.btn_cancel)
        Me.PanelControl3.Controls.Add(Me.btn_ok)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(552, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(136, 498)
        Me.PanelControl3.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(121, 136)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Hinweis: Ab 2008 gilt für alle Länder (auch Deutschland) 20% psch. Kürzung des Fr" & _
            "ühstücksanteils, 40% psch. Kürzung des Anteils jew. für Mittagessen und Abendess" & _
            "en."
        Me.Label3.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(112, 465)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 25)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "%"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'AbzugFrühstückAusland
        '
        Me.AbzugFrühstückAusland.Location = New System.Drawing.Point(64, 465)
        Me.AbzugFrühstückAusland.Name = "AbzugFrühstückAusland"
        Me.AbzugFrühstückAusland.Properties.ReadOnly = True
        Me.AbzugFrühstückAusland.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugFrühstückAusland.Size = New System.Drawing.Size(48, 20)
        Me.AbzugFrühstückAusland.TabIndex = 15
        Me.AbzugFrühstückAusland.Visible = False
        '
        'AbzugFrühstückInland
        '
        Me.AbzugFrühstückInland.Location = New System.Drawing.Point(64, 439)
        Me.AbzugFrühstückInland.Name = "AbzugFrühstückInland"
        Me.AbzugFrühstückInland.Properties.ReadOnly = True
        Me.AbzugFrühstückInland.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AbzugFrühstückInland.Size = New System.Drawing.Size(48, 20)
        Me.AbzugFrühstückInland.TabIndex = 14
        Me.AbzugFrühstückInland.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 465)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 25)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ausland:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 439)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 25)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Inland:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 392)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(121, 42)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Pauschale Kürzung des Frühstückanteils bis einschl. 2007"
        Me.Label4.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(16, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 7
        Me.btn_cancel.Text = "Abbrechen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(16, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 6
        Me.btn_ok.Text = "OK"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelControl5)
        Me.PanelControl2.Controls.Add(Me.PanelControl4)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(550, 498)
        Me.PanelControl2.TabIndex = 8
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GridControl1)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(2, 60)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(546, 436)
        Me.PanelControl5.TabIndex = 3
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.FirmaEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(542, 432)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLand, Me.colgesetz, Me.colFirma, Me.colsteuerpfl, Me.colLandID})
        StyleFormatCondition1.Appearance.ForeColor = System.Drawing.Color.Gainsboro
        StyleFormatCondition1.Appearance.Options.UseForeColor = True
        StyleFormatCondition1.Column = Me.colgesetz
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition1.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        StyleFormatCondition2.Appearance.ForeColor = System.Drawing.Color.Gainsboro
        StyleFormatCondition2.Appearance.Options.UseForeColor = True
        StyleFormatCondition2.Column = Me.colsteuerpfl
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition2.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        StyleFormatCondition3.Appearance.ForeColor = System.Drawing.Color.Transparent
        StyleFormatCondition3.Appearance.Options.UseForeColor = True
        StyleFormatCondition3.Column = Me.colFirma
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition3.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GridView1.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2, StyleFormatCondition3})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colLand
        '
        Me.colLand.Caption = "Land"
        Me.colLand.FieldName = "Land"
        Me.colLand.Name = "colLand"
        Me.colLand.OptionsColumn.AllowEdit = False
        Me.colLand.OptionsColumn.AllowFocus = False
        Me.colLand.OptionsColumn.AllowMove = False
        Me.colLand.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLand.OptionsColumn.ShowInCustomizationForm = False
        Me.colLand.OptionsFilter.AllowAutoFilter = False
        Me.colLand.OptionsFilter.AllowFilter = False
        Me.colLand.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.colLand.Visible = True
        Me.colLand.VisibleIndex = 0
        Me.colLand.Width = 239
        '
        'colLandID
        '
        Me.colLandID.Caption = "LandID"
        Me.colLandID.FieldName = "LandID"
        Me.colLandID.Name = "colLandID"
        Me.colLandID.OptionsColumn.AllowEdit = False
        Me.colLandID.OptionsColumn.AllowFocus = False
        Me.colLandID.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLandID.OptionsColumn.AllowMove = False
        Me.colLandID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colLandID.OptionsColumn.ShowInCustomizationForm = False
        Me.colLandID.OptionsFilter.AllowAutoFilter = False
        Me.colLandID.OptionsFilter.AllowFilter = False
        '
        'FirmaEdit1
        '
        Me.FirmaEdit1.AutoHeight = False
        Me.FirmaEdit1.Name = "FirmaEdit1"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GroupControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(546, 58)
        Me.PanelControl4.TabIndex = 2
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.Hinweispro)
        Me.GroupControl1.Controls.Add(Me.gültigAb)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(542, 54)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Gültigkeitsdatum auswählen"
        '
        'Hinweispro
        '
        Me.Hinweispro.ForeColor = System.Drawing.Color.Red
        Me.Hinweispro.Location = New System.Drawing.Point(176, 26)
        Me.Hinweispro.Name = "Hinweispro"
        Me.Hinweispro.Size = New System.Drawing.Size(360, 25)
        Me.Hinweispro.TabIndex = 1
        Me.Hinweispro.Text = "Eigene Pauschen können nur in der Pro-Version erfasst werden."
        Me.Hinweispro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Hinweispro.Visible = False
        '
        'gültigAb
        '
        Me.gültigAb.Location = New System.Drawing.Point(8, 26)
        Me.gültigAb.Name = "gültigAb"
        Me.gültigAb.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.gültigAb.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.gültigAb.Size = New System.Drawing.Size(128, 20)
        Me.gültigAb.TabIndex = 0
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
        'pschUebernachtung
        '
        Me.ClientSize = New System.Drawing.Size(690, 502)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pschUebernachtung"
        Me.ShowInTaskbar = False
        Me.Text = "Übernachtungspauschalen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.AbzugFrühstückAusland.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugFrühstückInland.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirmaEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
