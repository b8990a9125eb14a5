<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pschFahrtkosten
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    Friend WithEvents colpschFI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMitfahrerFI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFahrzeugart As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colpschgesetz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMitfahrergesetz As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pschFahrtkosten))
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Me.colpschFI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMitfahrerFI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFahrzeugart = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colpschgesetz = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMitfahrergesetz = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.Hinweispro = New System.Windows.Forms.Label()
        Me.gültigAb = New DevExpress.XtraEditors.ComboBoxEdit()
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
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'colpschFI
        '
        Me.colpschFI.Caption = "EUR /  km"
        Me.colpschFI.DisplayFormat.FormatString = "c"
        Me.colpschFI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colpschFI.FieldName = "PschkmFI"
        Me.colpschFI.Name = "colpschFI"
        Me.colpschFI.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colpschFI.OptionsColumn.AllowMove = False
        Me.colpschFI.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colpschFI.OptionsColumn.FixedWidth = True
        Me.colpschFI.OptionsColumn.ShowInCustomizationForm = False
        Me.colpschFI.OptionsFilter.AllowAutoFilter = False
        Me.colpschFI.OptionsFilter.AllowFilter = False
        Me.colpschFI.Visible = True
        Me.colpschFI.VisibleIndex = 3
        Me.colpschFI.Width = 80
        '
        'colMitfahrerFI
        '
        Me.colMitfahrerFI.Caption = "Mitfahrer EUR / km"
        Me.colMitfahrerFI.DisplayFormat.FormatString = "c"
        Me.colMitfahrerFI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMitfahrerFI.FieldName = "PschMitfahrerFI"
        Me.colMitfahrerFI.Name = "colMitfahrerFI"
        Me.colMitfahrerFI.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMitfahrerFI.OptionsColumn.AllowMove = False
        Me.colMitfahrerFI.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMitfahrerFI.OptionsColumn.FixedWidth = True
        Me.colMitfahrerFI.OptionsColumn.ShowInCustomizationForm = False
        Me.colMitfahrerFI.OptionsFilter.AllowAutoFilter = False
        Me.colMitfahrerFI.OptionsFilter.AllowFilter = False
        Me.colMitfahrerFI.Visible = True
        Me.colMitfahrerFI.VisibleIndex = 4
        Me.colMitfahrerFI.Width = 110
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(690, 344)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.btn_cancel)
        Me.PanelControl3.Controls.Add(Me.btn_ok)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(552, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(136, 340)
        Me.PanelControl3.TabIndex = 10
        Me.PanelControl3.Text = "PanelControl3"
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
        Me.PanelControl2.Size = New System.Drawing.Size(550, 340)
        Me.PanelControl2.TabIndex = 8
        Me.PanelControl2.Text = "PanelControl2"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GridControl1)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(2, 60)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(546, 278)
        Me.PanelControl5.TabIndex = 3
        Me.PanelControl5.Text = "PanelControl5"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'GridControl1.EmbeddedNavigator
        '
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Enabled = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl1.EmbeddedNavigator.Name = ""
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(542, 274)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFahrzeugart, Me.colpschgesetz, Me.colMitfahrergesetz, Me.colpschFI, Me.colMitfahrerFI, Me.colID})
        StyleFormatCondition1.Appearance.ForeColor = System.Drawing.Color.Transparent
        StyleFormatCondition1.Appearance.Options.UseForeColor = True
        StyleFormatCondition1.Column = Me.colpschFI
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition1.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        StyleFormatCondition2.Appearance.ForeColor = System.Drawing.Color.Transparent
        StyleFormatCondition2.Appearance.Options.UseForeColor = True
        StyleFormatCondition2.Column = Me.colMitfahrerFI
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.LessOrEqual
        StyleFormatCondition2.Value1 = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GridView1.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colFahrzeugart
        '
        Me.colFahrzeugart.Caption = "Fahrzeugart"
        Me.colFahrzeugart.FieldName = "Fahrzeug"
        Me.colFahrzeugart.Name = "colFahrzeugart"
        Me.colFahrzeugart.OptionsColumn.AllowEdit = False
        Me.colFahrzeugart.OptionsColumn.AllowFocus = False
        Me.colFahrzeugart.OptionsColumn.AllowMove = False
        Me.colFahrzeugart.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFahrzeugart.OptionsColumn.ShowInCustomizationForm = False
        Me.colFahrzeugart.OptionsFilter.AllowAutoFilter = False
        Me.colFahrzeugart.OptionsFilter.AllowFilter = False
        Me.colFahrzeugart.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.colFahrzeugart.Visible = True
        Me.colFahrzeugart.VisibleIndex = 0
        Me.colFahrzeugart.Width = 149
        '
        'colpschgesetz
        '
        Me.colpschgesetz.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colpschgesetz.AppearanceCell.Options.UseBackColor = True
        Me.colpschgesetz.Caption = "EUR / km"
        Me.colpschgesetz.DisplayFormat.FormatString = "c"
        Me.colpschgesetz.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colpschgesetz.FieldName = "Pschkm"
        Me.colpschgesetz.Name = "colpschgesetz"
        Me.colpschgesetz.OptionsColumn.AllowEdit = False
        Me.colpschgesetz.OptionsColumn.AllowFocus = False
        Me.colpschgesetz.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colpschgesetz.OptionsColumn.AllowMove = False
        Me.colpschgesetz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colpschgesetz.OptionsColumn.FixedWidth = True
        Me.colpschgesetz.OptionsColumn.ShowInCustomizationForm = False
        Me.colpschgesetz.OptionsFilter.AllowAutoFilter = False
        Me.colpschgesetz.OptionsFilter.AllowFilter = False
        Me.colpschgesetz.Visible = True
        Me.colpschgesetz.VisibleIndex = 1
        Me.colpschgesetz.Width = 80
        '
        'colMitfahrergesetz
        '
        Me.colMitfahrergesetz.AppearanceCell.BackColor = System.Drawing.Color.Gainsboro
        Me.colMitfahrergesetz.AppearanceCell.Options.UseBackColor = True
        Me.colMitfahrergesetz.Caption = "Mitfahrer EUR / km"
        Me.colMitfahrergesetz.DisplayFormat.FormatString = "c"
        Me.colMitfahrergesetz.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMitfahrergesetz.FieldName = "PschMitfahrer"
        Me.colMitfahrergesetz.Name = "colMitfahrergesetz"
        Me.colMitfahrergesetz.OptionsColumn.AllowEdit = False
        Me.colMitfahrergesetz.OptionsColumn.AllowFocus = False
        Me.colMitfahrergesetz.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMitfahrergesetz.OptionsColumn.AllowMove = False
        Me.colMitfahrergesetz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colMitfahrergesetz.OptionsColumn.FixedWidth = True
        Me.colMitfahrergesetz.OptionsColumn.ShowInCustomizationForm = False
        Me.colMitfahrergesetz.OptionsFilter.AllowAutoFilter = False
        Me.colMitfahrergesetz.OptionsFilter.AllowFilter = False
        Me.colMitfahrergesetz.Visible = True
        Me.colMitfahrergesetz.VisibleIndex = 2
        Me.colMitfahrergesetz.Width = 110
        '
        'colID
        '
        Me.colID.Caption = "ID"
        Me.colID.FieldName = "ID"
        Me.colID.Name = "colID"
        Me.colID.OptionsColumn.AllowEdit = False
        Me.colID.OptionsColumn.AllowFocus = False
        Me.colID.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID.OptionsColumn.AllowMove = False
        Me.colID.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colID.OptionsColumn.ShowInCustomizationForm = False
        Me.colID.OptionsFilter.AllowAutoFilter = False
        Me.colID.OptionsFilter.AllowFilter = False
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GroupControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(546, 58)
        Me.PanelControl4.TabIndex = 2
        Me.PanelControl4.Text = "PanelControl4"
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
        Me.gültigAb.Properties.AllowFocused = False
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
        'pschFahrtkosten
        '
        Me.ClientSize = New System.Drawing.Size(690, 344)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pschFahrtkosten"
        Me.ShowInTaskbar = False
        Me.Text = "Fahrtkostenpauschalen"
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
        CType(Me.gültigAb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
