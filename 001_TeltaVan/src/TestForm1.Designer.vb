<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestForm1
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
        Me.FontEdit1 = New DevExpress.XtraEditors.FontEdit
        CType(Me.FontEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FontEdit1
        '
        Me.FontEdit1.Location = New System.Drawing.Point(28, 25)
        Me.FontEdit1.Name = "FontEdit1"
        Me.FontEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontEdit1.Size = New System.Drawing.Size(210, 20)
        Me.FontEdit1.TabIndex = 0
        '
        'TestForm1
        '
        Me.ClientSize = New System.Drawing.Size(292, 68)
        Me.Controls.Add(Me.FontEdit1)
        Me.Name = "TestForm1"
        Me.Text = "Form1"
        CType(Me.FontEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FontEdit1 As DevExpress.XtraEditors.FontEdit
End Class
