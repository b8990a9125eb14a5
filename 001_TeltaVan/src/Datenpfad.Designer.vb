Partial Class DatenPfad
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ServerPfad As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GoFolder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatenPfad))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.ServerPfad = New DevExpress.XtraEditors.TextEdit
        Me.GoFolder = New DevExpress.XtraEditors.SimpleButton
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit
        Me.paHKLM = New DevExpress.XtraEditors.PanelControl
        Me.chkHKLMPfad = New DevExpress.XtraEditors.CheckEdit
        Me.lbhklm = New DevExpress.XtraEditors.LabelControl
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.ServerPfad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.paHKLM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paHKLM.SuspendLayout()
        CType(Me.chkHKLMPfad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(442, 215)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(296, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(136, 25)
        Me.btn_cancel.TabIndex = 10
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(296, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(136, 24)
        Me.btn_ok.TabIndex = 9
        Me.btn_ok.Text = "OK, Verbindung ändern"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.paHKLM)
        Me.GroupControl2.Controls.Add(Me.Label2)
        Me.GroupControl2.Controls.Add(Me.ServerPfad)
        Me.GroupControl2.Controls.Add(Me.GoFolder)
        Me.GroupControl2.Controls.Add(Me.CheckEdit1)
        Me.GroupControl2.Location = New System.Drawing.Point(6, 9)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(280, 194)
        Me.GroupControl2.TabIndex = 8
        Me.GroupControl2.Text = "Verbindungsdaten"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 35)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Datenverbindung zu einen Laufwerk oder Netzwerk."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ServerPfad
        '
        Me.ServerPfad.Location = New System.Drawing.Point(8, 95)
        Me.ServerPfad.Name = "ServerPfad"
        Me.ServerPfad.Size = New System.Drawing.Size(224, 20)
        Me.ServerPfad.TabIndex = 9
        '
        'GoFolder
        '
        Me.GoFolder.Location = New System.Drawing.Point(240, 95)
        Me.GoFolder.Name = "GoFolder"
        Me.GoFolder.Size = New System.Drawing.Size(32, 21)
        Me.GoFolder.TabIndex = 10
        Me.GoFolder.Text = "..."
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(8, 34)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Standardverbindung auf diesem PC."
        Me.CheckEdit1.Size = New System.Drawing.Size(256, 18)
        Me.CheckEdit1.TabIndex = 4
        '
        'paHKLM
        '
        Me.paHKLM.Controls.Add(Me.lbhklm)
        Me.paHKLM.Controls.Add(Me.chkHKLMPfad)
        Me.paHKLM.Location = New System.Drawing.Point(7, 121)
        Me.paHKLM.Name = "paHKLM"
        Me.paHKLM.Size = New System.Drawing.Size(264, 57)
        Me.paHKLM.TabIndex = 12
        '
        'chkHKLMPfad
        '
        Me.chkHKLMPfad.Location = New System.Drawing.Point(1, 5)
        Me.chkHKLMPfad.Name = "chkHKLMPfad"
        Me.chkHKLMPfad.Properties.Caption = "Pfad für alle lokalen bzw. Remote-Benutzer "
        Me.chkHKLMPfad.Size = New System.Drawing.Size(256, 18)
        Me.chkHKLMPfad.TabIndex = 0
        '
        'lbhklm
        '
        Me.lbhklm.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lbhklm.Location = New System.Drawing.Point(17, 20)
        Me.lbhklm.Name = "lbhklm"
        Me.lbhklm.Size = New System.Drawing.Size(240, 26)
        Me.lbhklm.TabIndex = 1
        Me.lbhklm.Text = "übernehmen (gilt nicht automatisch für alle Benutzer im Netzwerk)"
        '
        'DatenPfad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(442, 215)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatenPfad"
        Me.Text = "Datenpfad festlegen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.ServerPfad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.paHKLM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paHKLM.ResumeLayout(False)
        CType(Me.chkHKLMPfad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents paHKLM As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkHKLMPfad As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lbhklm As DevExpress.XtraEditors.LabelControl
End Class
