<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Firmendaten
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Firma As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Vorname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Nachname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Straße As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PLZ As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Ort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FirmenLogo As DevExpress.XtraEditors.PictureEdit
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Firmendaten))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.FirmenLogo = New DevExpress.XtraEditors.PictureEdit
        Me.Ort = New DevExpress.XtraEditors.TextEdit
        Me.PLZ = New DevExpress.XtraEditors.TextEdit
        Me.Straße = New DevExpress.XtraEditors.TextEdit
        Me.Nachname = New DevExpress.XtraEditors.TextEdit
        Me.Vorname = New DevExpress.XtraEditors.TextEdit
        Me.Firma = New DevExpress.XtraEditors.MemoEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.FirmenLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLZ.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Straße.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nachname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Firma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btn_cancel)
        Me.PanelControl1.Controls.Add(Me.btn_ok)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(496, 319)
        Me.PanelControl1.TabIndex = 0
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(376, 34)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(104, 25)
        Me.btn_cancel.TabIndex = 5
        Me.btn_cancel.Text = "Abbrechen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(376, 9)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(104, 24)
        Me.btn_ok.TabIndex = 4
        Me.btn_ok.Text = "OK"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.FirmenLogo)
        Me.GroupControl1.Controls.Add(Me.Ort)
        Me.GroupControl1.Controls.Add(Me.PLZ)
        Me.GroupControl1.Controls.Add(Me.Straße)
        Me.GroupControl1.Controls.Add(Me.Nachname)
        Me.GroupControl1.Controls.Add(Me.Vorname)
        Me.GroupControl1.Controls.Add(Me.Firma)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.Label11)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 8)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(352, 294)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Firmen-Stammdaten"
        '
        'FirmenLogo
        '
        Me.FirmenLogo.Location = New System.Drawing.Point(16, 215)
        Me.FirmenLogo.Name = "FirmenLogo"
        Me.FirmenLogo.Properties.NullText = "Keine Bilddaten"
        Me.FirmenLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.FirmenLogo.Size = New System.Drawing.Size(330, 70)
        Me.FirmenLogo.TabIndex = 31
        '
        'Ort
        '
        Me.Ort.Location = New System.Drawing.Point(216, 155)
        Me.Ort.Name = "Ort"
        Me.Ort.Size = New System.Drawing.Size(128, 20)
        Me.Ort.TabIndex = 28
        '
        'PLZ
        '
        Me.PLZ.Location = New System.Drawing.Point(120, 155)
        Me.PLZ.Name = "PLZ"
        Me.PLZ.Size = New System.Drawing.Size(88, 20)
        Me.PLZ.TabIndex = 27
        '
        'Straße
        '
        Me.Straße.Location = New System.Drawing.Point(120, 129)
        Me.Straße.Name = "Straße"
        Me.Straße.Size = New System.Drawing.Size(224, 20)
        Me.Straße.TabIndex = 26
        '
        'Nachname
        '
        Me.Nachname.Location = New System.Drawing.Point(120, 103)
        Me.Nachname.Name = "Nachname"
        Me.Nachname.Size = New System.Drawing.Size(168, 20)
        Me.Nachname.TabIndex = 24
        '
        'Vorname
        '
        Me.Vorname.Location = New System.Drawing.Point(120, 78)
        Me.Vorname.Name = "Vorname"
        Me.Vorname.Size = New System.Drawing.Size(168, 20)
        Me.Vorname.TabIndex = 23
        '
        'Firma
        '
        Me.Firma.Location = New System.Drawing.Point(120, 26)
        Me.Firma.Name = "Firma"
        Me.Firma.Properties.WordWrap = False
        Me.Firma.Size = New System.Drawing.Size(224, 43)
        Me.Firma.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 17)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Logo 330x65 Pixel"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 18)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "PLZ / Ort"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 18)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Straße"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Nachname"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Vorname"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 26)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Firma"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OFD
        '
        Me.OFD.DefaultExt = "*.*"
        Me.OFD.FileName = "Bitmap Dateien"
        Me.OFD.Filter = "GIF (*.gif)/JPG (*.jpg)/BMP (*.bmp)/WMF (*.wmf)|*.gif;*.jpg;*.bmp;*.wmf"
        Me.OFD.Title = "Word Anlagen suchen"
        '
        'Firmendaten
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(496, 319)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Firmendaten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Firma bearbeiten"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.FirmenLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLZ.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Straße.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nachname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vorname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Firma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
