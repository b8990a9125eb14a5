<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlertForm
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlertForm))
        Me.Mess = New DevExpress.XtraEditors.MemoEdit()
        Me.Source = New DevExpress.XtraEditors.LabelControl()
        Me.ok = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_support = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.Mess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Mess
        '
        Me.Mess.Location = New System.Drawing.Point(61, 38)
        Me.Mess.Name = "Mess"
        Me.Mess.Size = New System.Drawing.Size(360, 109)
        Me.Mess.TabIndex = 2
        '
        'Source
        '
        Me.Source.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.Source.Location = New System.Drawing.Point(62, 8)
        Me.Source.Name = "Source"
        Me.Source.Size = New System.Drawing.Size(359, 24)
        Me.Source.TabIndex = 1
        Me.Source.Text = "Meldungsresource"
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(346, 172)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(75, 23)
        Me.ok.TabIndex = 2
        Me.ok.Text = "OK"
        '
        'btn_support
        '
        Me.btn_support.Location = New System.Drawing.Point(61, 172)
        Me.btn_support.Name = "btn_support"
        Me.btn_support.Size = New System.Drawing.Size(183, 23)
        Me.btn_support.TabIndex = 3
        Me.btn_support.Text = "Meldung an den Support senden"
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(11, 153)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(410, 13)
        Me.LabelControl2.TabIndex = 135
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_support)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.PictureBox1)
        Me.PanelControl1.Controls.Add(Me.Mess)
        Me.PanelControl1.Controls.Add(Me.ok)
        Me.PanelControl1.Controls.Add(Me.Source)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(435, 207)
        Me.PanelControl1.TabIndex = 136
        Me.PanelControl1.Text = "PanelControl1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Warning
        Me.PictureBox1.Location = New System.Drawing.Point(11, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 29)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'AlertForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(435, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AlertForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Achtung! Es ist eine Meldung ausgelöst worden"
        Me.TopMost = True
        CType(Me.Mess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_support As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Source As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Mess As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl

End Class
