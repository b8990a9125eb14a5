<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersInfo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Me.gc = New DevExpress.XtraEditors.GroupControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.web1 = New System.Windows.Forms.WebBrowser()
        CType(Me.gc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gc.SuspendLayout()
        Me.SuspendLayout()
        '
        'gc
        '
        Me.gc.Controls.Add(Me.btnExit)
        Me.gc.Controls.Add(Me.web1)
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gc.Location = New System.Drawing.Point(0, 0)
        Me.gc.Name = "gc"
        Me.gc.Size = New System.Drawing.Size(672, 489)
        Me.gc.TabIndex = 0
        Me.gc.Text = "Versionsinformationen"
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(549, 458)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(117, 26)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Schließen"
        '
        'web1
        '
        Me.web1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.web1.Location = New System.Drawing.Point(5, 23)
        Me.web1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web1.Name = "web1"
        Me.web1.Size = New System.Drawing.Size(662, 429)
        Me.web1.TabIndex = 1
        '
        'VersInfo
        '
        Me.AcceptButton = Me.btnExit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 489)
        Me.Controls.Add(Me.gc)
        Me.MinimumSize = New System.Drawing.Size(680, 450)
        Me.Name = "VersInfo"
        Me.Text = "Versionsinformationen"
        CType(Me.gc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gc As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents web1 As System.Windows.Forms.WebBrowser
End Class
