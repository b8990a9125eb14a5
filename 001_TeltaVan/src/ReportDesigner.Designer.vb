<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportDesigner))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.btn_einzel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_abrechnung = New DevExpress.XtraEditors.SimpleButton
        Me.btn_zusammen = New DevExpress.XtraEditors.SimpleButton
        Me.btn_tät = New DevExpress.XtraEditors.SimpleButton
        Me.btn_gesamt = New DevExpress.XtraEditors.SimpleButton
        Me.btn_monat = New DevExpress.XtraEditors.SimpleButton
        Me.btn_lohn = New DevExpress.XtraEditors.SimpleButton
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(290, 306)
        Me.PanelControl1.TabIndex = 0
        Me.PanelControl1.Text = "PanelControl1"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(176, 267)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 8
        Me.btn_cancel.Text = "Schließen"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btn_einzel)
        Me.GroupControl1.Controls.Add(Me.btn_abrechnung)
        Me.GroupControl1.Controls.Add(Me.btn_zusammen)
        Me.GroupControl1.Controls.Add(Me.btn_tät)
        Me.GroupControl1.Controls.Add(Me.btn_gesamt)
        Me.GroupControl1.Controls.Add(Me.btn_monat)
        Me.GroupControl1.Controls.Add(Me.btn_lohn)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 9)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(272, 249)
        Me.GroupControl1.TabIndex = 7
        Me.GroupControl1.Text = "Reports der Anwendung editieren"
        '
        'btn_einzel
        '
        Me.btn_einzel.Location = New System.Drawing.Point(8, 60)
        Me.btn_einzel.Name = "btn_einzel"
        Me.btn_einzel.Size = New System.Drawing.Size(256, 25)
        Me.btn_einzel.TabIndex = 1
        Me.btn_einzel.Text = "Einzeldarstellung"
        '
        'btn_abrechnung
        '
        Me.btn_abrechnung.Location = New System.Drawing.Point(8, 26)
        Me.btn_abrechnung.Name = "btn_abrechnung"
        Me.btn_abrechnung.Size = New System.Drawing.Size(256, 25)
        Me.btn_abrechnung.TabIndex = 0
        Me.btn_abrechnung.Text = "Reisekostenabrechnung"
        '
        'btn_zusammen
        '
        Me.btn_zusammen.Location = New System.Drawing.Point(8, 86)
        Me.btn_zusammen.Name = "btn_zusammen"
        Me.btn_zusammen.Size = New System.Drawing.Size(256, 25)
        Me.btn_zusammen.TabIndex = 4
        Me.btn_zusammen.Text = "Zusammenfassung"
        '
        'btn_tät
        '
        Me.btn_tät.Location = New System.Drawing.Point(8, 146)
        Me.btn_tät.Name = "btn_tät"
        Me.btn_tät.Size = New System.Drawing.Size(256, 25)
        Me.btn_tät.TabIndex = 3
        Me.btn_tät.Text = "Tätigkeitsbericht"
        '
        'btn_gesamt
        '
        Me.btn_gesamt.Location = New System.Drawing.Point(8, 172)
        Me.btn_gesamt.Name = "btn_gesamt"
        Me.btn_gesamt.Size = New System.Drawing.Size(256, 25)
        Me.btn_gesamt.TabIndex = 5
        Me.btn_gesamt.Text = "Gesamtübersicht / Alle Subreports"
        '
        'btn_monat
        '
        Me.btn_monat.Location = New System.Drawing.Point(8, 215)
        Me.btn_monat.Name = "btn_monat"
        Me.btn_monat.Size = New System.Drawing.Size(256, 25)
        Me.btn_monat.TabIndex = 6
        Me.btn_monat.Text = "Monatsübersicht"
        '
        'btn_lohn
        '
        Me.btn_lohn.Location = New System.Drawing.Point(8, 121)
        Me.btn_lohn.Name = "btn_lohn"
        Me.btn_lohn.Size = New System.Drawing.Size(256, 24)
        Me.btn_lohn.TabIndex = 2
        Me.btn_lohn.Text = "Lohnsteuerbericht"
        '
        'ReportDesigner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(290, 306)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReportDesigner"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_abrechnung As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_einzel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_lohn As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_tät As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_zusammen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_gesamt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_monat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
End Class
