<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReisenRoute
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReisenRoute))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.txStartOrt = New DevExpress.XtraEditors.TextEdit
        Me.txZielOrt = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.txStartStr = New DevExpress.XtraEditors.TextEdit
        Me.txZielStr = New DevExpress.XtraEditors.TextEdit
        Me.btn_google = New DevExpress.XtraEditors.SimpleButton
        Me.txt_route = New DevExpress.XtraEditors.TextEdit
        Me.PCRoute = New DevExpress.XtraEditors.PanelControl
        CType(Me.txStartOrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txZielOrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txStartStr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txZielStr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_route.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCRoute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PCRoute.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 32)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Start"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(64, 10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(16, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Ort"
        '
        'txStartOrt
        '
        Me.txStartOrt.Location = New System.Drawing.Point(64, 29)
        Me.txStartOrt.Name = "txStartOrt"
        Me.txStartOrt.Properties.AllowFocused = False
        Me.txStartOrt.Properties.ReadOnly = True
        Me.txStartOrt.Size = New System.Drawing.Size(190, 20)
        Me.txStartOrt.TabIndex = 2
        '
        'txZielOrt
        '
        Me.txZielOrt.Location = New System.Drawing.Point(64, 55)
        Me.txZielOrt.Name = "txZielOrt"
        Me.txZielOrt.Properties.AllowFocused = False
        Me.txZielOrt.Properties.ReadOnly = True
        Me.txZielOrt.Size = New System.Drawing.Size(190, 20)
        Me.txZielOrt.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(16, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Ziel"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(260, 12)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl4.TabIndex = 5
        Me.LabelControl4.Text = "Strasse"
        '
        'txStartStr
        '
        Me.txStartStr.Location = New System.Drawing.Point(260, 29)
        Me.txStartStr.Name = "txStartStr"
        Me.txStartStr.Size = New System.Drawing.Size(190, 20)
        Me.txStartStr.TabIndex = 0
        '
        'txZielStr
        '
        Me.txZielStr.Location = New System.Drawing.Point(260, 55)
        Me.txZielStr.Name = "txZielStr"
        Me.txZielStr.Size = New System.Drawing.Size(190, 20)
        Me.txZielStr.TabIndex = 1
        '
        'btn_google
        '
        Me.btn_google.Appearance.Options.UseTextOptions = True
        Me.btn_google.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.btn_google.Image = My.Resources.Resources.Server_Print
        Me.btn_google.Location = New System.Drawing.Point(311, 91)
        Me.btn_google.Name = "btn_google"
        Me.btn_google.Size = New System.Drawing.Size(139, 46)
        Me.btn_google.TabIndex = 2
        Me.btn_google.Text = "Route berechnen/drucken"
        Me.btn_google.ToolTip = "Route über Google Maps berechnen und drucken"
        '
        'txt_route
        '
        Me.txt_route.Location = New System.Drawing.Point(0, 2)
        Me.txt_route.Name = "txt_route"
        Me.txt_route.Size = New System.Drawing.Size(151, 20)
        Me.txt_route.TabIndex = 6
        '
        'PCRoute
        '
        Me.PCRoute.Controls.Add(Me.txt_route)
        Me.PCRoute.Location = New System.Drawing.Point(13, 125)
        Me.PCRoute.Name = "PCRoute"
        Me.PCRoute.Size = New System.Drawing.Size(282, 24)
        Me.PCRoute.TabIndex = 7
        Me.PCRoute.Visible = False
        '
        'ReisenRoute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 159)
        Me.Controls.Add(Me.PCRoute)
        Me.Controls.Add(Me.btn_google)
        Me.Controls.Add(Me.txZielStr)
        Me.Controls.Add(Me.txStartStr)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.txZielOrt)
        Me.Controls.Add(Me.txStartOrt)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReisenRoute"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Route berechnen"
        CType(Me.txStartOrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txZielOrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txStartStr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txZielStr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_route.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCRoute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PCRoute.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txStartOrt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txZielOrt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txStartStr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txZielStr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btn_google As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_route As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PCRoute As DevExpress.XtraEditors.PanelControl
End Class
