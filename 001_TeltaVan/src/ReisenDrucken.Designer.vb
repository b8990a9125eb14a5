Partial Public Class ReisenDrucken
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
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_print As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_preview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Abrechnung As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Einzeldarstellung As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Lohnsteuerbericht As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Tätigkeitsbericht As DevExpress.XtraEditors.CheckEdit
    Public WithEvents _Line1_0 As System.Windows.Forms.Label
    Friend WithEvents btn_designer As DevExpress.XtraEditors.SimpleButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReisenDrucken))
    Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
    Me.btn_designer = New DevExpress.XtraEditors.SimpleButton
    Me.btn_preview = New DevExpress.XtraEditors.SimpleButton
    Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
    Me.btn_print = New DevExpress.XtraEditors.SimpleButton
    Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
    Me._Line1_0 = New System.Windows.Forms.Label
    Me.Tätigkeitsbericht = New DevExpress.XtraEditors.CheckEdit
    Me.Lohnsteuerbericht = New DevExpress.XtraEditors.CheckEdit
    Me.Einzeldarstellung = New DevExpress.XtraEditors.CheckEdit
    Me.Abrechnung = New DevExpress.XtraEditors.CheckEdit
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl1.SuspendLayout()
    CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl2.SuspendLayout()
    CType(Me.Tätigkeitsbericht.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Lohnsteuerbericht.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Einzeldarstellung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Abrechnung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PanelControl1
    '
    Me.PanelControl1.Controls.Add(Me.btn_designer)
    Me.PanelControl1.Controls.Add(Me.btn_preview)
    Me.PanelControl1.Controls.Add(Me.btn_cancel)
    Me.PanelControl1.Controls.Add(Me.btn_print)
    Me.PanelControl1.Controls.Add(Me.GroupControl2)
    Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
    Me.PanelControl1.Name = "PanelControl1"
    Me.PanelControl1.Size = New System.Drawing.Size(402, 192)
    Me.PanelControl1.TabIndex = 0
    Me.PanelControl1.Text = "PanelControl1"
    '
    'btn_designer
    '
    Me.btn_designer.Location = New System.Drawing.Point(280, 60)
    Me.btn_designer.Name = "btn_designer"
    Me.btn_designer.Size = New System.Drawing.Size(104, 25)
    Me.btn_designer.TabIndex = 9
    Me.btn_designer.Text = "Designer"
    Me.btn_designer.Visible = False
    '
    'btn_preview
    '
    Me.btn_preview.Location = New System.Drawing.Point(280, 34)
    Me.btn_preview.Name = "btn_preview"
    Me.btn_preview.Size = New System.Drawing.Size(104, 25)
    Me.btn_preview.TabIndex = 8
    Me.btn_preview.Text = "Vorschau"
    '
    'btn_cancel
    '
    Me.btn_cancel.Location = New System.Drawing.Point(280, 155)
    Me.btn_cancel.Name = "btn_cancel"
    Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
    Me.btn_cancel.TabIndex = 7
    Me.btn_cancel.Text = "Schließen"
    '
    'btn_print
    '
    Me.btn_print.Location = New System.Drawing.Point(280, 9)
    Me.btn_print.Name = "btn_print"
    Me.btn_print.Size = New System.Drawing.Size(104, 24)
    Me.btn_print.TabIndex = 6
    Me.btn_print.Text = "Drucken"
    '
    'GroupControl2
    '
    Me.GroupControl2.Controls.Add(Me._Line1_0)
    Me.GroupControl2.Controls.Add(Me.Tätigkeitsbericht)
    Me.GroupControl2.Controls.Add(Me.Lohnsteuerbericht)
    Me.GroupControl2.Controls.Add(Me.Einzeldarstellung)
    Me.GroupControl2.Controls.Add(Me.Abrechnung)
    Me.GroupControl2.Location = New System.Drawing.Point(8, 9)
    Me.GroupControl2.Name = "GroupControl2"
    Me.GroupControl2.Size = New System.Drawing.Size(256, 172)
    Me.GroupControl2.TabIndex = 1
    Me.GroupControl2.Text = "Bitte wählen Sie die zu druckenden Elemente"
    '
    '_Line1_0
    '
    Me._Line1_0.BackColor = System.Drawing.Color.White
    Me._Line1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._Line1_0.Location = New System.Drawing.Point(24, 121)
    Me._Line1_0.Name = "_Line1_0"
    Me._Line1_0.Size = New System.Drawing.Size(210, 2)
    Me._Line1_0.TabIndex = 12
    '
    'Tätigkeitsbericht
    '
    Me.Tätigkeitsbericht.Location = New System.Drawing.Point(24, 138)
    Me.Tätigkeitsbericht.Name = "Tätigkeitsbericht"
    Me.Tätigkeitsbericht.Properties.Caption = "Tätigkeitsbericht"
    Me.Tätigkeitsbericht.Size = New System.Drawing.Size(216, 19)
    Me.Tätigkeitsbericht.TabIndex = 3
    '
    'Lohnsteuerbericht
    '
    Me.Lohnsteuerbericht.Location = New System.Drawing.Point(24, 86)
    Me.Lohnsteuerbericht.Name = "Lohnsteuerbericht"
    Me.Lohnsteuerbericht.Properties.Caption = "Lohnsteuerbericht"
    Me.Lohnsteuerbericht.Size = New System.Drawing.Size(216, 19)
    Me.Lohnsteuerbericht.TabIndex = 2
    '
    'Einzeldarstellung
    '
    Me.Einzeldarstellung.Location = New System.Drawing.Point(24, 60)
    Me.Einzeldarstellung.Name = "Einzeldarstellung"
    Me.Einzeldarstellung.Properties.Caption = "Einzeldarstellung der Reisekosten"
    Me.Einzeldarstellung.Size = New System.Drawing.Size(216, 19)
    Me.Einzeldarstellung.TabIndex = 1
    '
    'Abrechnung
    '
    Me.Abrechnung.Location = New System.Drawing.Point(24, 34)
    Me.Abrechnung.Name = "Abrechnung"
    Me.Abrechnung.Properties.Caption = "Reisekostenabrechnung"
    Me.Abrechnung.Size = New System.Drawing.Size(216, 19)
    Me.Abrechnung.TabIndex = 0
    '
    'ReisenDrucken
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
    Me.ClientSize = New System.Drawing.Size(402, 192)
    Me.Controls.Add(Me.PanelControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "ReisenDrucken"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Reisen drucken"
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl1.ResumeLayout(False)
    CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl2.ResumeLayout(False)
    CType(Me.Tätigkeitsbericht.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Lohnsteuerbericht.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Einzeldarstellung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Abrechnung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
