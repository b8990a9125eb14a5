<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pschVerpflegung
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

    'Wird vom Windows-Formular-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pschVerpflegung))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Dim StyleFormatCondition3 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Me.colFirma = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colstpfl = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col40b = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colLand = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPauschale = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colgesetzlich = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLandID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.AuswahlLand = New DevExpress.XtraEditors.LookUpEdit
        Me.Hinweispro = New System.Windows.Forms.Label
        Me.gültigAb = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.colFirma.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.colFirma.OptionsColumn.AllowMove = False
        Me.colFirma.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colFirma.OptionsColumn.FixedWidth = True
        Me.colFirma.OptionsColumn.ShowInCustomizationForm = False
        Me.colFirma.OptionsFilter.AllowAutoFilter = False
        Me.colFirma.OptionsFilter.AllowFilter = False
        Me.colFirma.Visible = True
        Me.colFirma.VisibleIndex = 2
        Me.colFirma.Width = 80
        '
        'colstpfl
        '
        Me.colstpfl.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colstpfl.AppearanceCell.Options.UseBackColor = True
        Me.colstpfl.Caption = "steuerpflichtig"
        Me.colstpfl.DisplayFormat.FormatString = "c"
        Me.colstpfl.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colstpfl.FieldName = "Steuerpfl"
        Me.colstpfl.Name = "colstpfl"
        Me.colstpfl.OptionsColumn.AllowFocus = False
        Me.colstpfl.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.colstpfl.OptionsColumn.AllowMove = False
        Me.colstpfl.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colstpfl.OptionsColumn.FixedWidth = True
        Me.colstpfl.OptionsColumn.ShowInCustomizationForm = False
        Me.colstpfl.OptionsFilter.AllowAutoFilter = False
        Me.colstpfl.OptionsFilter.AllowFilter = False
        Me.colstpfl.Visible = True
        Me.colstpfl.VisibleIndex = 3
        Me.colstpfl.Width = 80
        '
        'col40b
        '
        Me.col40b.Caption = "dav. § 40b"
        Me.col40b.DisplayFormat.FormatString = "c"
        Me.col40b.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col40b.FieldName = "40b"
        Me.col40b.Name = "col40b"
        Me.col40b.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.col40b.OptionsColumn.AllowMove = False
        Me.col40b.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.col40b.OptionsColumn.FixedWidth = True
        Me.col40b.OptionsColumn.ShowInCustomizationForm = False
        Me.col40b.OptionsFilter.AllowAutoFilter = False
        Me.col40b.OptionsFilter.AllowFilter = False
        Me.col40b.Visible = True
        Me.col40b.VisibleIndex = 4
        Me.col40b.Width = 80
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(690, 478)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.btn_cancel)
        Me.PanelControl3.Controls.Add(Me.btn_ok)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(552, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(136, 474)
        Me.PanelControl3.TabIndex = 10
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
        Me.PanelControl2.Size = New System.Drawing.Size(550, 474)
        Me.PanelControl2.TabIndex = 8
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GridControl1)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(2, 60)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(546, 412)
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
        Me.GridControl1.Size = New System.Drawing.Size(542, 408)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLand, Me.colPauschale, Me.colgesetzlich, Me.colFirma, Me.colstpfl, Me.col40b, Me.colLandID})
        StyleFormatCondition1.Appearance.ForeColor = System.Drawing.Color.Transparent
        StyleFormatCondition1.Appearance.Options.UseForeColor = True
        StyleFormatCondition1.Column = Me.colFirma
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition1.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        StyleFormatCondition2.Appearance.ForeColor = System.Drawing.Color.Gainsboro
        StyleFormatCondition2.Appearance.Options.UseForeColor = True
        StyleFormatCondition2.Column = Me.colstpfl
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition2.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        StyleFormatCondition3.Appearance.ForeColor = System.Drawing.Color.Transparent
        StyleFormatCondition3.Appearance.Options.UseForeColor = True
        StyleFormatCondition3.Column = Me.col40b
        StyleFormatCondition3.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition3.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GridView1.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2, StyleFormatCondition3})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupCount = 1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colLand, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colLand
        '
        Me.colLand.Caption = "Land"
        Me.colLand.FieldName = "Land"
        Me.colLand.Name = "colLand"
        Me.colLand.OptionsColumn.AllowEdit = False
        Me.colLand.OptionsColumn.AllowFocus = False
        Me.colLand.OptionsColumn.AllowMove = False
        Me.colLand.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colLand.OptionsColumn.ShowInCustomizationForm = False
        Me.colLand.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.colLand.Visible = True
        Me.colLand.VisibleIndex = 0
        Me.colLand.Width = 118
        '
        'colPauschale
        '
        Me.colPauschale.Caption = "Pauschale"
        Me.colPauschale.FieldName = "Pauschale"
        Me.colPauschale.Name = "colPauschale"
        Me.colPauschale.OptionsColumn.AllowEdit = False
        Me.colPauschale.OptionsColumn.AllowFocus = False
        Me.colPauschale.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.colPauschale.OptionsColumn.AllowMove = False
        Me.colPauschale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colPauschale.OptionsColumn.ShowInCustomizationForm = False
        Me.colPauschale.OptionsFilter.AllowAutoFilter = False
        Me.colPauschale.OptionsFilter.AllowFilter = False
        Me.colPauschale.Visible = True
        Me.colPauschale.VisibleIndex = 0
        Me.colPauschale.Width = 118
        '
        'colgesetzlich
        '
        Me.colgesetzlich.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colgesetzlich.AppearanceCell.Options.UseBackColor = True
        Me.colgesetzlich.Caption = "gesetzlich"
        Me.colgesetzlich.DisplayFormat.FormatString = "c"
        Me.colgesetzlich.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colgesetzlich.FieldName = "Gesetzlich"
        Me.colgesetzlich.Name = "colgesetzlich"
        Me.colgesetzlich.OptionsColumn.AllowEdit = False
        Me.colgesetzlich.OptionsColumn.AllowFocus = False
        Me.colgesetzlich.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.colgesetzlich.OptionsColumn.AllowMove = False
        Me.colgesetzlich.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colgesetzlich.OptionsColumn.FixedWidth = True
        Me.colgesetzlich.OptionsColumn.ShowInCustomizationForm = False
        Me.colgesetzlich.OptionsFilter.AllowAutoFilter = False
        Me.colgesetzlich.OptionsFilter.AllowFilter = False
        Me.colgesetzlich.Visible = True
        Me.colgesetzlich.VisibleIndex = 1
        Me.colgesetzlich.Width = 80
        '
        'colLandID
        '
        Me.colLandID.Caption = "LandID"
        Me.colLandID.FieldName = "LandID"
        Me.colLandID.Name = "colLandID"
        Me.colLandID.OptionsColumn.AllowEdit = False
        Me.colLandID.OptionsColumn.AllowFocus = False
        Me.colLandID.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
        Me.colLandID.OptionsColumn.AllowMove = False
        Me.colLandID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.colLandID.OptionsColumn.ShowInCustomizationForm = False
        Me.colLandID.OptionsFilter.AllowAutoFilter = False
        Me.colLandID.OptionsFilter.AllowFilter = False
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
        Me.GroupControl1.Controls.Add(Me.AuswahlLand)
        Me.GroupControl1.Controls.Add(Me.Hinweispro)
        Me.GroupControl1.Controls.Add(Me.gültigAb)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(542, 54)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Gültigkeitsdatum auswählen"
        '
        'AuswahlLand
        '
        Me.AuswahlLand.Location = New System.Drawing.Point(144, 26)
        Me.AuswahlLand.Name = "AuswahlLand"
        Me.AuswahlLand.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AuswahlLand.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 192, "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LandID", "LandID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.AuswahlLand.Properties.DisplayMember = "Name"
        Me.AuswahlLand.Properties.NullText = "Land Schnellsuche"
        Me.AuswahlLand.Properties.PopupWidth = 192
        Me.AuswahlLand.Properties.ValueMember = "Name"
        Me.AuswahlLand.Size = New System.Drawing.Size(192, 20)
        Me.AuswahlLand.TabIndex = 122
        '
        'Hinweispro
        '
        Me.Hinweispro.ForeColor = System.Drawing.Color.Red
        Me.Hinweispro.Location = New System.Drawing.Point(352, 26)
        Me.Hinweispro.Name = "Hinweispro"
        Me.Hinweispro.Size = New System.Drawing.Size(184, 25)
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
        Me.gültigAb.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        'pschVerpflegung
        '
        Me.ClientSize = New System.Drawing.Size(690, 478)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pschVerpflegung"
        Me.ShowInTaskbar = False
        Me.Text = "Verpflegungspauschalen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents colLand As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colgesetzlich As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirma As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colstpfl As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col40b As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents gültigAb As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents colLandID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Hinweispro As System.Windows.Forms.Label
    Friend WithEvents colPauschale As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AuswahlLand As DevExpress.XtraEditors.LookUpEdit
End Class
