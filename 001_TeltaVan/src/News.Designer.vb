Partial Class News
	Inherits DevExpress.XtraEditors.XtraForm

	'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
	Public WithEvents Homepage As System.Windows.Forms.Label
	Private components As System.ComponentModel.IContainer
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents chkMldAusblenden As DevExpress.XtraEditors.CheckEdit
	Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
	Public WithEvents lbosoft As Label
	Friend WithEvents wbNews As WebBrowser
	<DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(News))
		Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
		Me.wbNews = New System.Windows.Forms.WebBrowser()
		Me.lbosoft = New System.Windows.Forms.Label()
		Me.chkMldAusblenden = New DevExpress.XtraEditors.CheckEdit()
		Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
		Me.Homepage = New System.Windows.Forms.Label()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelControl1.SuspendLayout()
		CType(Me.chkMldAusblenden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'PanelControl1
		'
		Me.PanelControl1.Controls.Add(Me.wbNews)
		Me.PanelControl1.Controls.Add(Me.lbosoft)
		Me.PanelControl1.Controls.Add(Me.chkMldAusblenden)
		Me.PanelControl1.Controls.Add(Me.SimpleButton1)
		Me.PanelControl1.Controls.Add(Me.Homepage)
		Me.PanelControl1.Controls.Add(Me.PictureBox1)
		Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
		Me.PanelControl1.Name = "PanelControl1"
		Me.PanelControl1.Size = New System.Drawing.Size(807, 486)
		Me.PanelControl1.TabIndex = 0
		'
		'wbNews
		'
		Me.wbNews.AllowNavigation = False
		Me.wbNews.AllowWebBrowserDrop = False
		Me.wbNews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.wbNews.IsWebBrowserContextMenuEnabled = False
		Me.wbNews.Location = New System.Drawing.Point(15, 76)
		Me.wbNews.MinimumSize = New System.Drawing.Size(20, 20)
		Me.wbNews.Name = "wbNews"
		Me.wbNews.ScrollBarsEnabled = False
		Me.wbNews.Size = New System.Drawing.Size(780, 365)
		Me.wbNews.TabIndex = 21
		Me.wbNews.WebBrowserShortcutsEnabled = False
		'
		'lbosoft
		'
		Me.lbosoft.BackColor = System.Drawing.Color.Transparent
		Me.lbosoft.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbosoft.ForeColor = System.Drawing.Color.Blue
		Me.lbosoft.Location = New System.Drawing.Point(594, 56)
		Me.lbosoft.Name = "lbosoft"
		Me.lbosoft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbosoft.Size = New System.Drawing.Size(201, 18)
		Me.lbosoft.TabIndex = 20
		Me.lbosoft.Text = "https://www.vendor.example"
		Me.lbosoft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chkMldAusblenden
		'
		Me.chkMldAusblenden.Location = New System.Drawing.Point(510, 449)
		Me.chkMldAusblenden.Name = "chkMldAusblenden"
		Me.chkMldAusblenden.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkMldAusblenden.Properties.Appearance.Options.UseFont = True
		Me.chkMldAusblenden.Properties.Caption = "Meldung nicht mehr anzeigen"
		Me.chkMldAusblenden.Size = New System.Drawing.Size(204, 21)
		Me.chkMldAusblenden.TabIndex = 2
		'
		'SimpleButton1
		'
		Me.SimpleButton1.Location = New System.Drawing.Point(720, 447)
		Me.SimpleButton1.Name = "SimpleButton1"
		Me.SimpleButton1.Size = New System.Drawing.Size(75, 25)
		Me.SimpleButton1.TabIndex = 1
		Me.SimpleButton1.Text = "OK"
		'
		'Homepage
		'
		Me.Homepage.BackColor = System.Drawing.Color.Transparent
		Me.Homepage.Cursor = System.Windows.Forms.Cursors.Default
		Me.Homepage.ForeColor = System.Drawing.Color.Blue
		Me.Homepage.Location = New System.Drawing.Point(12, 454)
		Me.Homepage.Name = "Homepage"
		Me.Homepage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Homepage.Size = New System.Drawing.Size(180, 18)
		Me.Homepage.TabIndex = 14
		Me.Homepage.Text = "https://www.product.example"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = My.Resources.Resources.o_soft_smartphone
		Me.PictureBox1.InitialImage = My.Resources.Resources.o_soft_smartphone
		Me.PictureBox1.Location = New System.Drawing.Point(597, 12)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(198, 58)
		Me.PictureBox1.TabIndex = 19
		Me.PictureBox1.TabStop = False
		'
		'News
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(807, 486)
		Me.Controls.Add(Me.PanelControl1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "News"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "solvero Reisekosten Neuigkeiten"
		CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelControl1.ResumeLayout(False)
		CType(Me.chkMldAusblenden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
