<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KurseAbfrage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KurseAbfrage))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.chkKursAkt = New DevExpress.XtraEditors.CheckEdit
        Me.lbWBetrag = New DevExpress.XtraEditors.LabelControl
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton
        Me.lbHBetrag = New DevExpress.XtraEditors.LabelControl
        Me.txKurs = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.lbWCode = New DevExpress.XtraEditors.LabelControl
        CType(Me.chkKursAkt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txKurs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(94, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(21, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kurs"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(34, 44)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Währungsbetrag"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(12, 70)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(103, 13)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Hauswährungsbetrag"
        '
        'chkKursAkt
        '
        Me.chkKursAkt.EditValue = True
        Me.chkKursAkt.Location = New System.Drawing.Point(126, 93)
        Me.chkKursAkt.Name = "chkKursAkt"
        Me.chkKursAkt.Properties.Caption = "Tageskurs aktualisieren"
        Me.chkKursAkt.Size = New System.Drawing.Size(183, 19)
        Me.chkKursAkt.TabIndex = 1
        '
        'lbWBetrag
        '
        Me.lbWBetrag.Appearance.Options.UseTextOptions = True
        Me.lbWBetrag.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbWBetrag.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbWBetrag.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.lbWBetrag.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbWBetrag.Location = New System.Drawing.Point(128, 41)
        Me.lbWBetrag.Name = "lbWBetrag"
        Me.lbWBetrag.Size = New System.Drawing.Size(93, 20)
        Me.lbWBetrag.TabIndex = 4
        Me.lbWBetrag.Text = "100,00"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(12, 131)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Abbrechen"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(182, 131)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'lbHBetrag
        '
        Me.lbHBetrag.Appearance.Options.UseTextOptions = True
        Me.lbHBetrag.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbHBetrag.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbHBetrag.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.lbHBetrag.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbHBetrag.Location = New System.Drawing.Point(127, 67)
        Me.lbHBetrag.Name = "lbHBetrag"
        Me.lbHBetrag.Size = New System.Drawing.Size(93, 20)
        Me.lbHBetrag.TabIndex = 8
        Me.lbHBetrag.Text = "100,00"
        '
        'txKurs
        '
        Me.txKurs.EditValue = "0"
        Me.txKurs.Location = New System.Drawing.Point(127, 15)
        Me.txKurs.Name = "txKurs"
        Me.txKurs.Properties.Appearance.Options.UseTextOptions = True
        Me.txKurs.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txKurs.Properties.DisplayFormat.FormatString = "n5"
        Me.txKurs.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txKurs.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txKurs.Size = New System.Drawing.Size(93, 20)
        Me.txKurs.TabIndex = 0
        '
        'LabelControl5
        '
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl5.Location = New System.Drawing.Point(226, 67)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(36, 20)
        Me.LabelControl5.TabIndex = 10
        Me.LabelControl5.Text = "EUR"
        '
        'lbWCode
        '
        Me.lbWCode.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lbWCode.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.lbWCode.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lbWCode.Location = New System.Drawing.Point(226, 41)
        Me.lbWCode.Name = "lbWCode"
        Me.lbWCode.Size = New System.Drawing.Size(36, 20)
        Me.lbWCode.TabIndex = 11
        Me.lbWCode.Text = "USD"
        '
        'KurseAbfrage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 170)
        Me.Controls.Add(Me.lbWCode)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.txKurs)
        Me.Controls.Add(Me.lbHBetrag)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lbWBetrag)
        Me.Controls.Add(Me.chkKursAkt)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "KurseAbfrage"
        Me.Text = "Währungskurs"
        CType(Me.chkKursAkt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txKurs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkKursAkt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lbWBetrag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lbHBetrag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txKurs As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbWCode As DevExpress.XtraEditors.LabelControl
End Class
