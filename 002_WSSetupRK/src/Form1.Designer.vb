<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.gc = New System.Windows.Forms.GroupBox
        Me.btnInst = New System.Windows.Forms.Button
        Me.btnEnd = New System.Windows.Forms.Button
        Me.lbAktion = New System.Windows.Forms.Label
        Me.gc.SuspendLayout()
        Me.SuspendLayout()
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(12, 25)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(505, 14)
        Me.pb.TabIndex = 0
        '
        'gc
        '
        Me.gc.Controls.Add(Me.btnInst)
        Me.gc.Controls.Add(Me.btnEnd)
        Me.gc.Controls.Add(Me.lbAktion)
        Me.gc.Controls.Add(Me.pb)
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gc.Location = New System.Drawing.Point(0, 0)
        Me.gc.Name = "gc"
        Me.gc.Size = New System.Drawing.Size(534, 118)
        Me.gc.TabIndex = 1
        Me.gc.TabStop = False
        Me.gc.Text = "WS-Setup Reisekosten"
        '
        'btnInst
        '
        Me.btnInst.Location = New System.Drawing.Point(347, 79)
        Me.btnInst.Name = "btnInst"
        Me.btnInst.Size = New System.Drawing.Size(82, 26)
        Me.btnInst.TabIndex = 3
        Me.btnInst.Text = "Installieren..."
        Me.btnInst.Visible = False
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(435, 79)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(82, 26)
        Me.btnEnd.TabIndex = 2
        Me.btnEnd.Text = "Beenden"
        '
        'lbAktion
        '
        Me.lbAktion.Location = New System.Drawing.Point(12, 48)
        Me.lbAktion.Name = "lbAktion"
        Me.lbAktion.Size = New System.Drawing.Size(505, 13)
        Me.lbAktion.TabIndex = 1
        Me.lbAktion.Text = "Laden..."
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 118)
        Me.Controls.Add(Me.gc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WSSetup Reisekosten"
        Me.gc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents gc As System.Windows.Forms.GroupBox
    Friend WithEvents lbAktion As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnInst As System.Windows.Forms.Button

End Class
