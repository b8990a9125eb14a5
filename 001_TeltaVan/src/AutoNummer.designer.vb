<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoNummer
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_format As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_lfd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txStellen As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbStellen As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txFibuBeleg As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btn_reset As DevExpress.XtraEditors.SimpleButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoNummer))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.Label8 = New System.Windows.Forms.Label
        Me.txFibuBeleg = New DevExpress.XtraEditors.TextEdit
        Me.btn_reset = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.txStellen = New DevExpress.XtraEditors.TextEdit
        Me.lbStellen = New DevExpress.XtraEditors.LabelControl
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_lfd = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_format = New DevExpress.XtraEditors.TextEdit
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txFibuBeleg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txStellen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_lfd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_format.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label8)
        Me.PanelControl1.Controls.Add(Me.txFibuBeleg)
        Me.PanelControl1.Controls.Add(Me.btn_reset)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.CheckEdit1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(373, 461)
        Me.PanelControl1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 26)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Fibu-Beleg-Präfix"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txFibuBeleg
        '
        Me.txFibuBeleg.Location = New System.Drawing.Point(123, 15)
        Me.txFibuBeleg.Name = "txFibuBeleg"
        Me.txFibuBeleg.Properties.MaxLength = 6
        Me.txFibuBeleg.Size = New System.Drawing.Size(144, 20)
        Me.txFibuBeleg.TabIndex = 31
        '
        'btn_reset
        '
        Me.btn_reset.Location = New System.Drawing.Point(18, 422)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(208, 23)
        Me.btn_reset.TabIndex = 4
        Me.btn_reset.Text = "Reset"
        Me.btn_reset.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(261, 422)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(88, 23)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "OK"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txStellen)
        Me.GroupControl1.Controls.Add(Me.lbStellen)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.txt_lfd)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.txt_format)
        Me.GroupControl1.Location = New System.Drawing.Point(18, 86)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(331, 330)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Format der automatischen Nummerierung festlegen"
        '
        'txStellen
        '
        Me.txStellen.Location = New System.Drawing.Point(179, 270)
        Me.txStellen.Name = "txStellen"
        Me.txStellen.Properties.DisplayFormat.FormatString = "n0"
        Me.txStellen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txStellen.Properties.EditFormat.FormatString = "n0"
        Me.txStellen.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txStellen.Size = New System.Drawing.Size(70, 20)
        Me.txStellen.TabIndex = 11
        '
        'lbStellen
        '
        Me.lbStellen.Appearance.Options.UseTextOptions = True
        Me.lbStellen.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbStellen.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lbStellen.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbStellen.Location = New System.Drawing.Point(16, 268)
        Me.lbStellen.Name = "lbStellen"
        Me.lbStellen.Size = New System.Drawing.Size(157, 36)
        Me.lbStellen.TabIndex = 10
        Me.lbStellen.Text = "Anzahl der Stellen für die lfd. Nummer"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 44)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Lfd. Nummer (%n) für Format (%n/%j) und (%n/%J)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_lfd
        '
        Me.txt_lfd.Location = New System.Drawing.Point(179, 234)
        Me.txt_lfd.Name = "txt_lfd"
        Me.txt_lfd.Properties.DisplayFormat.FormatString = "n0"
        Me.txt_lfd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txt_lfd.Properties.EditFormat.FormatString = "n0"
        Me.txt_lfd.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txt_lfd.Size = New System.Drawing.Size(70, 20)
        Me.txt_lfd.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(304, 40)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Bei Angabe von %j wird jedes Jahr neu nummeriert."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(85, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 23)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "%n/%j wird zu 153/10"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Beispiel:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 56)
        Me.Label3.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Als Format ist jede Eingabe gültig:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Format"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_format
        '
        Me.txt_format.Location = New System.Drawing.Point(105, 36)
        Me.txt_format.Name = "txt_format"
        Me.txt_format.Size = New System.Drawing.Size(144, 20)
        Me.txt_format.TabIndex = 1
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(16, 51)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Automatische Nummerierung aktivieren"
        Me.CheckEdit1.Size = New System.Drawing.Size(296, 18)
        Me.CheckEdit1.TabIndex = 0
        '
        'AutoNummer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(373, 461)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutoNummer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automatische Nummerierung"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.txFibuBeleg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txStellen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_lfd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_format.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
