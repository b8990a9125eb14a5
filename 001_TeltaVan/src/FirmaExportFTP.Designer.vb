<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirmaExportFTP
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

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabWait As System.Windows.Forms.Label
    Friend WithEvents MemoFirma As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Panel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PG1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepPG1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents btn_ftptest As DevExpress.XtraEditors.SimpleButton

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FirmaExportFTP))
        Me.Panel1 = New DevExpress.XtraEditors.PanelControl
        Me.LabWait = New System.Windows.Forms.Label
        Me.btn_cancel = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.MemoFirma = New DevExpress.XtraEditors.MemoEdit
        Me.btn_ftptest = New DevExpress.XtraEditors.SimpleButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.PG1 = New DevExpress.XtraBars.BarEditItem
        Me.RepPG1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.MemoFirma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabWait)
        Me.Panel1.Controls.Add(Me.btn_cancel)
        Me.Panel1.Controls.Add(Me.btn_ok)
        Me.Panel1.Controls.Add(Me.GroupControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(668, 192)
        Me.Panel1.TabIndex = 0
        '
        'LabWait
        '
        Me.LabWait.AutoSize = True
        Me.LabWait.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWait.Location = New System.Drawing.Point(511, 158)
        Me.LabWait.Name = "LabWait"
        Me.LabWait.Size = New System.Drawing.Size(116, 18)
        Me.LabWait.TabIndex = 13
        Me.LabWait.Text = "Bitte warten..."
        Me.LabWait.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(514, 45)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(128, 25)
        Me.btn_cancel.TabIndex = 12
        Me.btn_cancel.Text = "Schließen"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(514, 15)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(128, 24)
        Me.btn_ok.TabIndex = 11
        Me.btn_ok.Text = "Übertragung starten"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.MemoFirma)
        Me.GroupControl1.Controls.Add(Me.btn_ftptest)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Location = New System.Drawing.Point(14, 15)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(470, 161)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Übertragungsdaten"
        '
        'MemoFirma
        '
        Me.MemoFirma.Location = New System.Drawing.Point(58, 68)
        Me.MemoFirma.Name = "MemoFirma"
        Me.MemoFirma.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoFirma.Properties.ReadOnly = True
        Me.MemoFirma.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoFirma.Size = New System.Drawing.Size(392, 48)
        Me.MemoFirma.TabIndex = 15
        '
        'btn_ftptest
        '
        Me.btn_ftptest.Location = New System.Drawing.Point(58, 122)
        Me.btn_ftptest.Name = "btn_ftptest"
        Me.btn_ftptest.Size = New System.Drawing.Size(134, 22)
        Me.btn_ftptest.TabIndex = 4
        Me.btn_ftptest.Text = "Verbindung testen"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(204, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "übertragen wird folgende Datenbank:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PG1})
        Me.BarManager1.MaxItemId = 1
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepPG1})
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PG1)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'PG1
        '
        Me.PG1.AutoFillWidth = True
        Me.PG1.Caption = "Progress"
        Me.PG1.Edit = Me.RepPG1
        Me.PG1.Id = 0
        Me.PG1.Name = "PG1"
        Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RepPG1
        '
        Me.RepPG1.Name = "RepPG1"
        Me.RepPG1.Step = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'FirmaExportFTP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(668, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FirmaExportFTP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenbank zum solvero Rechenzentrum übertragen (nur mit aktiver Internetverbindun" & _
            "g)"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.MemoFirma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepPG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
