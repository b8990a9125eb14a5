<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IllegaleLizenz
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txRegName As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Freischaltcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Public WithEvents lbKDDaten As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lbKDDatenTitle As System.Windows.Forms.Label
    Friend WithEvents btnEnd As DevExpress.XtraEditors.SimpleButton

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IllegaleLizenz))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.lbKDDatenTitle = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbKDDaten = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.rtbText = New System.Windows.Forms.RichTextBox
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton
        Me.txRegName = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnEnd = New DevExpress.XtraEditors.SimpleButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.Freischaltcode = New DevExpress.XtraEditors.TextEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txRegName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Freischaltcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lbKDDatenTitle)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Controls.Add(Me.lbKDDaten)
        Me.PanelControl1.Controls.Add(Me.Label6)
        Me.PanelControl1.Controls.Add(Me.rtbText)
        Me.PanelControl1.Controls.Add(Me.cmdOK)
        Me.PanelControl1.Controls.Add(Me.txRegName)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Controls.Add(Me.btnEnd)
        Me.PanelControl1.Controls.Add(Me.Label7)
        Me.PanelControl1.Controls.Add(Me.Freischaltcode)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(646, 392)
        Me.PanelControl1.TabIndex = 0
        '
        'lbKDDatenTitle
        '
        Me.lbKDDatenTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbKDDatenTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbKDDatenTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbKDDatenTitle.ForeColor = System.Drawing.Color.Black
        Me.lbKDDatenTitle.Location = New System.Drawing.Point(382, 193)
        Me.lbKDDatenTitle.Name = "lbKDDatenTitle"
        Me.lbKDDatenTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbKDDatenTitle.Size = New System.Drawing.Size(229, 21)
        Me.lbKDDatenTitle.TabIndex = 48
        Me.lbKDDatenTitle.Text = "Ihre illegale Lizenz ist registriert auf:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 292)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(345, 52)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Der vergebene Aktivierungscode wird in regelmäßigen Abständen online mit unserem " & _
            "Registrierungs-System abgeglichen, um die Echtheit Ihrer Lizenz zu verifizieren."
        '
        'lbKDDaten
        '
        Me.lbKDDaten.BackColor = System.Drawing.Color.Transparent
        Me.lbKDDaten.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbKDDaten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbKDDaten.ForeColor = System.Drawing.Color.Black
        Me.lbKDDaten.Location = New System.Drawing.Point(382, 215)
        Me.lbKDDaten.Name = "lbKDDaten"
        Me.lbKDDaten.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbKDDaten.Size = New System.Drawing.Size(239, 96)
        Me.lbKDDaten.TabIndex = 45
        Me.lbKDDaten.Text = "Kundendaten"
        Me.lbKDDaten.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(9, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(345, 16)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Registrierungsname"
        '
        'rtbText
        '
        Me.rtbText.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.rtbText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.rtbText.Location = New System.Drawing.Point(12, 31)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.ReadOnly = True
        Me.rtbText.Size = New System.Drawing.Size(622, 148)
        Me.rtbText.TabIndex = 46
        Me.rtbText.TabStop = False
        Me.rtbText.Text = resources.GetString("rtbText.Text")
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(12, 351)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(121, 24)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "Lizenz aktivieren"
        '
        'txRegName
        '
        Me.txRegName.Location = New System.Drawing.Point(12, 212)
        Me.txRegName.Name = "txRegName"
        Me.txRegName.Size = New System.Drawing.Size(341, 20)
        Me.txRegName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Achtung"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(503, 350)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(121, 25)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "Beenden"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(9, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(265, 17)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Aktivierungscode"
        '
        'Freischaltcode
        '
        Me.Freischaltcode.Location = New System.Drawing.Point(12, 266)
        Me.Freischaltcode.Name = "Freischaltcode"
        Me.Freischaltcode.Size = New System.Drawing.Size(341, 20)
        Me.Freischaltcode.TabIndex = 1
        '
        'IllegaleLizenz
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(646, 392)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IllegaleLizenz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "solvero Reisekosten"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txRegName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Freischaltcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
