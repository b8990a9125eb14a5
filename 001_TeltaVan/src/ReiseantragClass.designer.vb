Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.BZip2
Imports ICSharpCode.SharpZipLib.Tar
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReiseAntrag))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipItem2 = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.Label9 = New System.Windows.Forms.Label
        Me.DatumAngelegt = New DevExpress.XtraEditors.TextEdit
        Me.NameAngelegt = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit7 = New DevExpress.XtraEditors.TextEdit
        Me.DatumGenehmigt = New DevExpress.XtraEditors.TextEdit
        Me.NameGenehmigt = New DevExpress.XtraEditors.TextEdit
        Me.Lab_genehmigt = New DevExpress.XtraEditors.TextEdit
        Me.DatumBeantragt = New DevExpress.XtraEditors.TextEdit
        Me.NameBeantragt = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit
        Me.GC6 = New DevExpress.XtraEditors.GroupControl
        Me.Kommentar = New DevExpress.XtraEditors.MemoEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Status = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.GC5 = New DevExpress.XtraEditors.GroupControl
        Me.Bezeichnung = New DevExpress.XtraEditors.MemoEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.Kosten = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.Fahrtkosten = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.Belege = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.Verpflegung = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.Übernachtung = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.GC1 = New DevExpress.XtraEditors.GroupControl
        Me.Reisender = New DevExpress.XtraEditors.LookUpEdit
        Me.CheckUnternehmer = New DevExpress.XtraEditors.CheckEdit
        Me.CheckArbeitnehmer = New DevExpress.XtraEditors.CheckEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.GC2 = New DevExpress.XtraEditors.GroupControl
        Me.ReiseArt = New DevExpress.XtraEditors.RadioGroup
        Me.Label48 = New System.Windows.Forms.Label
        Me.GC4 = New DevExpress.XtraEditors.GroupControl
        Me.Zielort = New DevExpress.XtraEditors.TextEdit
        Me.Startort = New DevExpress.XtraEditors.TextEdit
        Me.Zweck = New DevExpress.XtraEditors.MemoEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GC3 = New DevExpress.XtraEditors.GroupControl
        Me.EndeUhrzeit = New DevExpress.XtraEditors.TimeEdit
        Me.EndeDatum = New DevExpress.XtraEditors.DateEdit
        Me.BeginnUhrzeit = New DevExpress.XtraEditors.TimeEdit
        Me.BeginnDatum = New DevExpress.XtraEditors.DateEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        Me.BarLarge_save = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_Vorschau = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_AntragDruck = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_AntragMail = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_abschließen = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_zurück = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_genehmigen = New DevExpress.XtraBars.BarLargeButtonItem
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarLarge_ablehnen = New DevExpress.XtraBars.BarLargeButtonItem
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.Bar_exit = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarLarge_reiseerstellen = New DevExpress.XtraBars.BarLargeButtonItem
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Antrag = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Ausgabe = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Status = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.DatumAngelegt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameAngelegt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumGenehmigt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameGenehmigt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lab_genehmigt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatumBeantragt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameBeantragt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC6.SuspendLayout()
        CType(Me.Kommentar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC5.SuspendLayout()
        CType(Me.Bezeichnung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kosten.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fahrtkosten.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belege.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Verpflegung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Übernachtung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC1.SuspendLayout()
        CType(Me.Reisender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckUnternehmer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckArbeitnehmer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC2.SuspendLayout()
        CType(Me.ReiseArt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC4.SuspendLayout()
        CType(Me.Zielort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Startort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zweck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GC3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GC3.SuspendLayout()
        CType(Me.EndeUhrzeit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnUhrzeit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 123)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(948, 425)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.Label9)
        Me.PanelControl2.Controls.Add(Me.DatumAngelegt)
        Me.PanelControl2.Controls.Add(Me.NameAngelegt)
        Me.PanelControl2.Controls.Add(Me.TextEdit7)
        Me.PanelControl2.Controls.Add(Me.DatumGenehmigt)
        Me.PanelControl2.Controls.Add(Me.NameGenehmigt)
        Me.PanelControl2.Controls.Add(Me.Lab_genehmigt)
        Me.PanelControl2.Controls.Add(Me.DatumBeantragt)
        Me.PanelControl2.Controls.Add(Me.NameBeantragt)
        Me.PanelControl2.Controls.Add(Me.TextEdit3)
        Me.PanelControl2.Controls.Add(Me.GC6)
        Me.PanelControl2.Controls.Add(Me.Label6)
        Me.PanelControl2.Controls.Add(Me.Label2)
        Me.PanelControl2.Controls.Add(Me.Status)
        Me.PanelControl2.Controls.Add(Me.Label1)
        Me.PanelControl2.Controls.Add(Me.GC5)
        Me.PanelControl2.Controls.Add(Me.GC1)
        Me.PanelControl2.Controls.Add(Me.GC2)
        Me.PanelControl2.Controls.Add(Me.GC4)
        Me.PanelControl2.Controls.Add(Me.GC3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(944, 421)
        Me.PanelControl2.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(820, 442)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 18)
        Me.Label9.TabIndex = 537
        Me.Label9.Text = "aktueller Status"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatumAngelegt
        '
        Me.DatumAngelegt.Location = New System.Drawing.Point(106, 480)
        Me.DatumAngelegt.Name = "DatumAngelegt"
        Me.DatumAngelegt.Properties.ReadOnly = True
        Me.DatumAngelegt.Size = New System.Drawing.Size(138, 20)
        Me.DatumAngelegt.TabIndex = 536
        Me.DatumAngelegt.TabStop = False
        '
        'NameAngelegt
        '
        Me.NameAngelegt.Location = New System.Drawing.Point(106, 454)
        Me.NameAngelegt.Name = "NameAngelegt"
        Me.NameAngelegt.Properties.ReadOnly = True
        Me.NameAngelegt.Size = New System.Drawing.Size(138, 20)
        Me.NameAngelegt.TabIndex = 535
        Me.NameAngelegt.TabStop = False
        '
        'TextEdit7
        '
        Me.TextEdit7.EditValue = "angelegt"
        Me.TextEdit7.Location = New System.Drawing.Point(106, 428)
        Me.TextEdit7.Name = "TextEdit7"
        Me.TextEdit7.Properties.ReadOnly = True
        Me.TextEdit7.Size = New System.Drawing.Size(114, 20)
        Me.TextEdit7.TabIndex = 534
        Me.TextEdit7.TabStop = False
        '
        'DatumGenehmigt
        '
        Me.DatumGenehmigt.Location = New System.Drawing.Point(448, 480)
        Me.DatumGenehmigt.Name = "DatumGenehmigt"
        Me.DatumGenehmigt.Properties.ReadOnly = True
        Me.DatumGenehmigt.Size = New System.Drawing.Size(138, 20)
        Me.DatumGenehmigt.TabIndex = 533
        Me.DatumGenehmigt.TabStop = False
        '
        'NameGenehmigt
        '
        Me.NameGenehmigt.Location = New System.Drawing.Point(448, 454)
        Me.NameGenehmigt.Name = "NameGenehmigt"
        Me.NameGenehmigt.Properties.ReadOnly = True
        Me.NameGenehmigt.Size = New System.Drawing.Size(138, 20)
        Me.NameGenehmigt.TabIndex = 532
        Me.NameGenehmigt.TabStop = False
        '
        'Lab_genehmigt
        '
        Me.Lab_genehmigt.EditValue = "genehmigt/abgelehnt"
        Me.Lab_genehmigt.Location = New System.Drawing.Point(448, 428)
        Me.Lab_genehmigt.Name = "Lab_genehmigt"
        Me.Lab_genehmigt.Properties.ReadOnly = True
        Me.Lab_genehmigt.Size = New System.Drawing.Size(114, 20)
        Me.Lab_genehmigt.TabIndex = 531
        Me.Lab_genehmigt.TabStop = False
        '
        'DatumBeantragt
        '
        Me.DatumBeantragt.Location = New System.Drawing.Point(279, 480)
        Me.DatumBeantragt.Name = "DatumBeantragt"
        Me.DatumBeantragt.Properties.ReadOnly = True
        Me.DatumBeantragt.Size = New System.Drawing.Size(138, 20)
        Me.DatumBeantragt.TabIndex = 530
        Me.DatumBeantragt.TabStop = False
        '
        'NameBeantragt
        '
        Me.NameBeantragt.Location = New System.Drawing.Point(279, 454)
        Me.NameBeantragt.Name = "NameBeantragt"
        Me.NameBeantragt.Properties.ReadOnly = True
        Me.NameBeantragt.Size = New System.Drawing.Size(138, 20)
        Me.NameBeantragt.TabIndex = 529
        Me.NameBeantragt.TabStop = False
        '
        'TextEdit3
        '
        Me.TextEdit3.EditValue = "beantragt"
        Me.TextEdit3.Location = New System.Drawing.Point(279, 428)
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Properties.ReadOnly = True
        Me.TextEdit3.Size = New System.Drawing.Size(114, 20)
        Me.TextEdit3.TabIndex = 528
        Me.TextEdit3.TabStop = False
        '
        'GC6
        '
        Me.GC6.Controls.Add(Me.Kommentar)
        Me.GC6.Location = New System.Drawing.Point(608, 307)
        Me.GC6.Name = "GC6"
        Me.GC6.Size = New System.Drawing.Size(327, 109)
        Me.GC6.TabIndex = 527
        Me.GC6.Text = "Hinweis zur Genehmigung/Ablehnung "
        '
        'Kommentar
        '
        Me.Kommentar.Location = New System.Drawing.Point(15, 29)
        Me.Kommentar.Name = "Kommentar"
        Me.Kommentar.Size = New System.Drawing.Size(300, 69)
        Me.Kommentar.TabIndex = 524
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(25, 480)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 18)
        Me.Label6.TabIndex = 522
        Me.Label6.Text = "Erstellt am:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(21, 454)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(71, 18)
        Me.Label2.TabIndex = 520
        Me.Label2.Text = "Erstellt von:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(623, 463)
        Me.Status.Name = "Status"
        Me.Status.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Properties.Appearance.Options.UseFont = True
        Me.Status.Properties.Appearance.Options.UseTextOptions = True
        Me.Status.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Status.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.Status.Properties.ReadOnly = True
        Me.Status.Size = New System.Drawing.Size(300, 37)
        Me.Status.TabIndex = 519
        Me.Status.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 428)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(83, 18)
        Me.Label1.TabIndex = 518
        Me.Label1.Text = "Status/Nr:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GC5
        '
        Me.GC5.Controls.Add(Me.Bezeichnung)
        Me.GC5.Controls.Add(Me.LabelControl1)
        Me.GC5.Controls.Add(Me.Kosten)
        Me.GC5.Controls.Add(Me.LabelControl10)
        Me.GC5.Controls.Add(Me.LabelControl9)
        Me.GC5.Controls.Add(Me.Fahrtkosten)
        Me.GC5.Controls.Add(Me.LabelControl7)
        Me.GC5.Controls.Add(Me.Belege)
        Me.GC5.Controls.Add(Me.LabelControl5)
        Me.GC5.Controls.Add(Me.Verpflegung)
        Me.GC5.Controls.Add(Me.LabelControl3)
        Me.GC5.Controls.Add(Me.Übernachtung)
        Me.GC5.Controls.Add(Me.LabelControl2)
        Me.GC5.Location = New System.Drawing.Point(608, 5)
        Me.GC5.Name = "GC5"
        Me.GC5.Size = New System.Drawing.Size(327, 296)
        Me.GC5.TabIndex = 517
        Me.GC5.Text = "Kostenerwartung"
        '
        'Bezeichnung
        '
        Me.Bezeichnung.Location = New System.Drawing.Point(15, 196)
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Size = New System.Drawing.Size(300, 86)
        Me.Bezeichnung.TabIndex = 523
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 130)
        Me.LabelControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(137, 13)
        Me.LabelControl1.TabIndex = 522
        Me.LabelControl1.Text = "(z.B. Hotel, Flug, Bewirtung)"
        '
        'Kosten
        '
        Me.Kosten.EditValue = 0
        Me.Kosten.Location = New System.Drawing.Point(215, 170)
        Me.Kosten.Name = "Kosten"
        Me.Kosten.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kosten.Properties.Appearance.Options.UseFont = True
        Me.Kosten.Properties.Appearance.Options.UseTextOptions = True
        Me.Kosten.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Kosten.Properties.DisplayFormat.FormatString = "c2"
        Me.Kosten.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Kosten.Properties.EditFormat.FormatString = "n2"
        Me.Kosten.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Kosten.Properties.ReadOnly = True
        Me.Kosten.Size = New System.Drawing.Size(100, 20)
        Me.Kosten.TabIndex = 521
        Me.Kosten.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(15, 173)
        Me.LabelControl10.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl10.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl10.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(147, 13)
        Me.LabelControl10.TabIndex = 136
        Me.LabelControl10.Text = "kalkulierte Reisekosten gesamt"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl9.Appearance.Options.UseBackColor = True
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.LineColor = System.Drawing.Color.Silver
        Me.LabelControl9.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl9.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.LabelControl9.LineVisible = True
        Me.LabelControl9.Location = New System.Drawing.Point(15, 153)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(300, 13)
        Me.LabelControl9.TabIndex = 135
        '
        'Fahrtkosten
        '
        Me.Fahrtkosten.EditValue = 0
        Me.Fahrtkosten.Location = New System.Drawing.Point(215, 112)
        Me.Fahrtkosten.Name = "Fahrtkosten"
        Me.Fahrtkosten.Properties.Appearance.Options.UseTextOptions = True
        Me.Fahrtkosten.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Fahrtkosten.Properties.DisplayFormat.FormatString = "c2"
        Me.Fahrtkosten.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Fahrtkosten.Properties.EditFormat.FormatString = "n2"
        Me.Fahrtkosten.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Fahrtkosten.Properties.ValidateOnEnterKey = True
        Me.Fahrtkosten.Size = New System.Drawing.Size(100, 20)
        Me.Fahrtkosten.TabIndex = 520
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 115)
        Me.LabelControl7.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl7.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl7.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(100, 13)
        Me.LabelControl7.TabIndex = 14
        Me.LabelControl7.Text = "Kosten nach Belegen"
        '
        'Belege
        '
        Me.Belege.EditValue = 0
        Me.Belege.Location = New System.Drawing.Point(215, 86)
        Me.Belege.Name = "Belege"
        Me.Belege.Properties.Appearance.Options.UseTextOptions = True
        Me.Belege.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Belege.Properties.DisplayFormat.FormatString = "c2"
        Me.Belege.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Belege.Properties.EditFormat.FormatString = "n2"
        Me.Belege.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Belege.Properties.ValidateOnEnterKey = True
        Me.Belege.Size = New System.Drawing.Size(100, 20)
        Me.Belege.TabIndex = 518
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 89)
        Me.LabelControl5.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl5.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(153, 13)
        Me.LabelControl5.TabIndex = 10
        Me.LabelControl5.Text = "Übernachtungskostenpauschale"
        '
        'Verpflegung
        '
        Me.Verpflegung.EditValue = 0
        Me.Verpflegung.Location = New System.Drawing.Point(215, 60)
        Me.Verpflegung.Name = "Verpflegung"
        Me.Verpflegung.Properties.Appearance.Options.UseTextOptions = True
        Me.Verpflegung.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Verpflegung.Properties.DisplayFormat.FormatString = "c2"
        Me.Verpflegung.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Verpflegung.Properties.EditFormat.FormatString = "n2"
        Me.Verpflegung.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Verpflegung.Properties.ValidateOnEnterKey = True
        Me.Verpflegung.Size = New System.Drawing.Size(100, 20)
        Me.Verpflegung.TabIndex = 516
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 63)
        Me.LabelControl3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(153, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Verpflegungsmehraufwenungen"
        '
        'Übernachtung
        '
        Me.Übernachtung.EditValue = 0
        Me.Übernachtung.Location = New System.Drawing.Point(215, 34)
        Me.Übernachtung.Name = "Übernachtung"
        Me.Übernachtung.Properties.Appearance.Options.UseTextOptions = True
        Me.Übernachtung.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Übernachtung.Properties.DisplayFormat.FormatString = "c2"
        Me.Übernachtung.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Übernachtung.Properties.EditFormat.FormatString = "n2"
        Me.Übernachtung.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Übernachtung.Properties.ValidateOnEnterKey = True
        Me.Übernachtung.Size = New System.Drawing.Size(100, 20)
        Me.Übernachtung.TabIndex = 514
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 37)
        Me.LabelControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.LabelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl2.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(135, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Fahrtkosten (KM-Pauschale)"
        '
        'GC1
        '
        Me.GC1.Controls.Add(Me.Reisender)
        Me.GC1.Controls.Add(Me.CheckUnternehmer)
        Me.GC1.Controls.Add(Me.CheckArbeitnehmer)
        Me.GC1.Controls.Add(Me.Label3)
        Me.GC1.Controls.Add(Me.Label47)
        Me.GC1.Location = New System.Drawing.Point(10, 5)
        Me.GC1.Name = "GC1"
        Me.GC1.Size = New System.Drawing.Size(328, 155)
        Me.GC1.TabIndex = 0
        Me.GC1.Text = "Reisender"
        '
        'Reisender
        '
        Me.Reisender.Location = New System.Drawing.Point(96, 43)
        Me.Reisender.Name = "Reisender"
        Me.Reisender.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reisender.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 180, "Name"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MitarbeiterArt", 100, "Status"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Fahrzeug", "Fahrzeug", 80, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nutzung", "Nutzung", 80, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.Default)})
        Me.Reisender.Properties.DisplayMember = "Name"
        Me.Reisender.Properties.NullText = "Reisenden wählen"
        Me.Reisender.Properties.PopupWidth = 280
        Me.Reisender.Properties.ShowFooter = False
        Me.Reisender.Properties.ValueMember = "Name"
        Me.Reisender.Size = New System.Drawing.Size(176, 20)
        Me.Reisender.TabIndex = 500
        '
        'CheckUnternehmer
        '
        Me.CheckUnternehmer.Location = New System.Drawing.Point(96, 103)
        Me.CheckUnternehmer.Name = "CheckUnternehmer"
        Me.CheckUnternehmer.Properties.Caption = "Unternehmer"
        Me.CheckUnternehmer.Properties.ReadOnly = True
        Me.CheckUnternehmer.Size = New System.Drawing.Size(168, 18)
        Me.CheckUnternehmer.TabIndex = 503
        Me.CheckUnternehmer.TabStop = False
        '
        'CheckArbeitnehmer
        '
        Me.CheckArbeitnehmer.Location = New System.Drawing.Point(96, 78)
        Me.CheckArbeitnehmer.Name = "CheckArbeitnehmer"
        Me.CheckArbeitnehmer.Properties.Caption = "Arbeitnehmer"
        Me.CheckArbeitnehmer.Properties.ReadOnly = True
        Me.CheckArbeitnehmer.Size = New System.Drawing.Size(168, 18)
        Me.CheckArbeitnehmer.TabIndex = 502
        Me.CheckArbeitnehmer.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(64, 19)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "Reisender"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(27, 77)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(53, 18)
        Me.Label47.TabIndex = 83
        Me.Label47.Text = "Status"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GC2
        '
        Me.GC2.Controls.Add(Me.ReiseArt)
        Me.GC2.Controls.Add(Me.Label48)
        Me.GC2.Location = New System.Drawing.Point(344, 5)
        Me.GC2.Name = "GC2"
        Me.GC2.Size = New System.Drawing.Size(256, 155)
        Me.GC2.TabIndex = 1
        Me.GC2.Text = "Reiseart"
        '
        'ReiseArt
        '
        Me.ReiseArt.EditValue = 1
        Me.ReiseArt.Location = New System.Drawing.Point(54, 43)
        Me.ReiseArt.Name = "ReiseArt"
        Me.ReiseArt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ReiseArt.Properties.Appearance.Options.UseBackColor = True
        Me.ReiseArt.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ReiseArt.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Inland"), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Inland und Ausland"), New DevExpress.XtraEditors.Controls.RadioGroupItem(3, "Nur Belege"), New DevExpress.XtraEditors.Controls.RadioGroupItem(4, "2tägige Reise ohne Übernachtung")})
        Me.ReiseArt.Size = New System.Drawing.Size(197, 79)
        Me.ReiseArt.TabIndex = 504
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(20, 47)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(25, 19)
        Me.Label48.TabIndex = 91
        Me.Label48.Text = "Art"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GC4
        '
        Me.GC4.Controls.Add(Me.Zielort)
        Me.GC4.Controls.Add(Me.Startort)
        Me.GC4.Controls.Add(Me.Zweck)
        Me.GC4.Controls.Add(Me.Label7)
        Me.GC4.Controls.Add(Me.Label4)
        Me.GC4.Controls.Add(Me.Label11)
        Me.GC4.Location = New System.Drawing.Point(10, 233)
        Me.GC4.Name = "GC4"
        Me.GC4.Size = New System.Drawing.Size(590, 183)
        Me.GC4.TabIndex = 3
        Me.GC4.Text = "Reiseorte und Anlass"
        '
        'Zielort
        '
        Me.Zielort.Location = New System.Drawing.Point(400, 34)
        Me.Zielort.Name = "Zielort"
        Me.Zielort.Size = New System.Drawing.Size(176, 20)
        Me.Zielort.TabIndex = 511
        '
        'Startort
        '
        Me.Startort.Location = New System.Drawing.Point(96, 34)
        Me.Startort.Name = "Startort"
        Me.Startort.Size = New System.Drawing.Size(176, 20)
        Me.Startort.TabIndex = 510
        '
        'Zweck
        '
        Me.Zweck.Location = New System.Drawing.Point(96, 60)
        Me.Zweck.Name = "Zweck"
        Me.Zweck.Size = New System.Drawing.Size(480, 112)
        Me.Zweck.TabIndex = 512
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(331, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(58, 17)
        Me.Label7.TabIndex = 88
        Me.Label7.Text = "Zielort"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(22, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(58, 17)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "Startort"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(7, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(75, 18)
        Me.Label11.TabIndex = 86
        Me.Label11.Text = "Reiseanlass"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GC3
        '
        Me.GC3.Controls.Add(Me.EndeUhrzeit)
        Me.GC3.Controls.Add(Me.EndeDatum)
        Me.GC3.Controls.Add(Me.BeginnUhrzeit)
        Me.GC3.Controls.Add(Me.BeginnDatum)
        Me.GC3.Controls.Add(Me.Label5)
        Me.GC3.Controls.Add(Me.Label8)
        Me.GC3.Location = New System.Drawing.Point(10, 166)
        Me.GC3.Name = "GC3"
        Me.GC3.Size = New System.Drawing.Size(590, 61)
        Me.GC3.TabIndex = 2
        Me.GC3.Text = "Datum und Uhrzeit"
        '
        'EndeUhrzeit
        '
        Me.EndeUhrzeit.EditValue = New Date(2006, 5, 27, 0, 0, 0, 0)
        Me.EndeUhrzeit.Location = New System.Drawing.Point(504, 26)
        Me.EndeUhrzeit.Name = "EndeUhrzeit"
        Me.EndeUhrzeit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.EndeUhrzeit.Properties.EditFormat.FormatString = "t"
        Me.EndeUhrzeit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        CType(Me.EndeUhrzeit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "HH:mm"
        CType(Me.EndeUhrzeit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.EndeUhrzeit.Size = New System.Drawing.Size(72, 20)
        Me.EndeUhrzeit.TabIndex = 509
        '
        'EndeDatum
        '
        Me.EndeDatum.EditValue = Nothing
        Me.EndeDatum.Location = New System.Drawing.Point(368, 26)
        Me.EndeDatum.Name = "EndeDatum"
        Me.EndeDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        CType(Me.EndeDatum.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.EndeDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EndeDatum.Size = New System.Drawing.Size(128, 20)
        Me.EndeDatum.TabIndex = 508
        '
        'BeginnUhrzeit
        '
        Me.BeginnUhrzeit.EditValue = New Date(2006, 5, 27, 0, 0, 0, 0)
        Me.BeginnUhrzeit.Location = New System.Drawing.Point(232, 26)
        Me.BeginnUhrzeit.Name = "BeginnUhrzeit"
        Me.BeginnUhrzeit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BeginnUhrzeit.Properties.EditFormat.FormatString = "t"
        Me.BeginnUhrzeit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        CType(Me.BeginnUhrzeit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = "HH:mm"
        CType(Me.BeginnUhrzeit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BeginnUhrzeit.Size = New System.Drawing.Size(72, 20)
        Me.BeginnUhrzeit.TabIndex = 507
        '
        'BeginnDatum
        '
        Me.BeginnDatum.EditValue = Nothing
        Me.BeginnDatum.Location = New System.Drawing.Point(96, 26)
        Me.BeginnDatum.Name = "BeginnDatum"
        Me.BeginnDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        CType(Me.BeginnDatum.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BeginnDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.BeginnDatum.Size = New System.Drawing.Size(128, 20)
        Me.BeginnDatum.TabIndex = 506
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(39, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(41, 17)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "Start"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(325, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(37, 17)
        Me.Label8.TabIndex = 88
        Me.Label8.Text = "Ende"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'Images24
        '
        Me.Images24.ImageStream = CType(resources.GetObject("Images24.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Images24.TransparentColor = System.Drawing.Color.Magenta
        Me.Images24.Images.SetKeyName(0, "")
        Me.Images24.Images.SetKeyName(1, "")
        Me.Images24.Images.SetKeyName(2, "")
        Me.Images24.Images.SetKeyName(3, "")
        Me.Images24.Images.SetKeyName(4, "")
        Me.Images24.Images.SetKeyName(5, "")
        Me.Images24.Images.SetKeyName(6, "")
        Me.Images24.Images.SetKeyName(7, "")
        Me.Images24.Images.SetKeyName(8, "")
        Me.Images24.Images.SetKeyName(9, "")
        Me.Images24.Images.SetKeyName(10, "")
        Me.Images24.Images.SetKeyName(11, "")
        '
        'BarLarge_save
        '
        Me.BarLarge_save.Caption = "&Schließen"
        Me.BarLarge_save.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_save.Hint = "Reise speichern und schließen"
        Me.BarLarge_save.Id = 7
        Me.BarLarge_save.LargeGlyph = My.Resources.Resources.Close32
        Me.BarLarge_save.Name = "BarLarge_save"
        Me.BarLarge_save.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarLarge_Vorschau
        '
        Me.BarLarge_Vorschau.Caption = "V&orschau"
        Me.BarLarge_Vorschau.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_Vorschau.Hint = "Vorschau öffnen"
        Me.BarLarge_Vorschau.Id = 11
        Me.BarLarge_Vorschau.LargeGlyph = My.Resources.Resources.Preview32
        Me.BarLarge_Vorschau.Name = "BarLarge_Vorschau"
        '
        'BarLarge_AntragDruck
        '
        Me.BarLarge_AntragDruck.Caption = "Antrag &drucken"
        Me.BarLarge_AntragDruck.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_AntragDruck.Hint = "Antrag ausdrucken"
        Me.BarLarge_AntragDruck.Id = 1
        Me.BarLarge_AntragDruck.LargeGlyph = My.Resources.Resources.Print32
        Me.BarLarge_AntragDruck.Name = "BarLarge_AntragDruck"
        Me.BarLarge_AntragDruck.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarLarge_AntragMail
        '
        Me.BarLarge_AntragMail.Caption = "Antrag &versenden"
        Me.BarLarge_AntragMail.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_AntragMail.Hint = "Antrag per Email vernenden"
        Me.BarLarge_AntragMail.Id = 10
        Me.BarLarge_AntragMail.LargeGlyph = My.Resources.Resources.Mail32
        Me.BarLarge_AntragMail.Name = "BarLarge_AntragMail"
        Me.BarLarge_AntragMail.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.BarLarge_AntragMail.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarLarge_abschließen
        '
        Me.BarLarge_abschließen.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarLarge_abschließen.Caption = "Antrag abschließen"
        Me.BarLarge_abschließen.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_abschließen.Id = 12
        Me.BarLarge_abschließen.LargeGlyph = My.Resources.Resources.dbTable_Lock32
        Me.BarLarge_abschließen.Name = "BarLarge_abschließen"
        Me.BarLarge_abschließen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarLarge_zurück
        '
        Me.BarLarge_zurück.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarLarge_zurück.Caption = "Antrag zurücksetzen"
        Me.BarLarge_zurück.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_zurück.Id = 13
        Me.BarLarge_zurück.LargeGlyph = My.Resources.Resources.Undo32
        Me.BarLarge_zurück.Name = "BarLarge_zurück"
        Me.BarLarge_zurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarLarge_genehmigen
        '
        Me.BarLarge_genehmigen.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarLarge_genehmigen.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarLarge_genehmigen.Caption = "Antrag genehmigen"
        Me.BarLarge_genehmigen.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_genehmigen.DropDownControl = Me.PopupMenu1
        Me.BarLarge_genehmigen.Id = 14
        Me.BarLarge_genehmigen.LargeGlyph = My.Resources.Resources.Flag_Green32
        Me.BarLarge_genehmigen.Name = "BarLarge_genehmigen"
        Me.BarLarge_genehmigen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PopupMenu1
        '
        Me.PopupMenu1.ItemLinks.Add(Me.BarLarge_ablehnen)
        Me.PopupMenu1.Name = "PopupMenu1"
        Me.PopupMenu1.Ribbon = Me.RibbonControl1
        '
        'BarLarge_ablehnen
        '
        Me.BarLarge_ablehnen.Caption = "Antrag ablehnen"
        Me.BarLarge_ablehnen.Glyph = My.Resources.Resources.Flag_Red16
        Me.BarLarge_ablehnen.Id = 15
        Me.BarLarge_ablehnen.LargeGlyph = My.Resources.Resources.Flag_Red
        Me.BarLarge_ablehnen.Name = "BarLarge_ablehnen"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationIcon = CType(Nothing, System.Drawing.Bitmap)
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarLarge_AntragDruck, Me.Bar_exit, Me.BarLarge_save, Me.BarLarge_AntragMail, Me.BarLarge_Vorschau, Me.BarLarge_abschließen, Me.BarLarge_zurück, Me.BarLarge_genehmigen, Me.BarLarge_ablehnen, Me.BarLarge_reiseerstellen, Me.bbiSave, Me.bbiDelete})
        Me.RibbonControl1.LargeImages = Me.Images24
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 29
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.SelectedPage = Me.RibbonPage1
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(948, 123)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'Bar_exit
        '
        Me.Bar_exit.Caption = "Schließen"
        Me.Bar_exit.Hint = "Reise schließen"
        Me.Bar_exit.Id = 4
        Me.Bar_exit.LargeGlyph = CType(resources.GetObject("Bar_exit.LargeGlyph"), System.Drawing.Image)
        Me.Bar_exit.Name = "Bar_exit"
        Me.Bar_exit.ShowCaptionOnBar = False
        '
        'BarLarge_reiseerstellen
        '
        Me.BarLarge_reiseerstellen.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarLarge_reiseerstellen.Caption = "Abrechnung erstellen"
        Me.BarLarge_reiseerstellen.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Bottom
        Me.BarLarge_reiseerstellen.Id = 16
        Me.BarLarge_reiseerstellen.LargeGlyph = My.Resources.Resources.Copy_To32
        Me.BarLarge_reiseerstellen.Name = "BarLarge_reiseerstellen"
        Me.BarLarge_reiseerstellen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiSave
        '
        Me.bbiSave.Caption = "Speichern"
        Me.bbiSave.Glyph = My.Resources.Resources.save16
        Me.bbiSave.Id = 14
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Löschen"
        Me.bbiDelete.Glyph = My.Resources.Resources.delete
        Me.bbiDelete.Id = 15
        Me.bbiDelete.Name = "bbiDelete"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Antrag, Me.RibbonPageGroup_Ausgabe, Me.RibbonPageGroup_Status})
        Me.RibbonPage1.Name = "RibbonPage1"
        '
        'RibbonPageGroup_Antrag
        '
        Me.RibbonPageGroup_Antrag.ItemLinks.Add(Me.BarLarge_save)
        Me.RibbonPageGroup_Antrag.ItemLinks.Add(Me.bbiSave)
        Me.RibbonPageGroup_Antrag.ItemLinks.Add(Me.bbiDelete)
        Me.RibbonPageGroup_Antrag.Name = "RibbonPageGroup_Antrag"
        Me.RibbonPageGroup_Antrag.ShowCaptionButton = False
        ToolTipTitleItem2.Text = "Antrag"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Antrag schließen"
        ToolTipTitleItem3.Appearance.Image = My.Resources.Resources.Close32
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = My.Resources.Resources.Close32
        ToolTipTitleItem3.LeftIndent = 6
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        Me.RibbonPageGroup_Antrag.SuperTip = SuperToolTip2
        Me.RibbonPageGroup_Antrag.Text = "Antrag"
        '
        'RibbonPageGroup_Ausgabe
        '
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.BarLarge_Vorschau)
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.BarLarge_AntragDruck)
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.BarLarge_AntragMail)
        Me.RibbonPageGroup_Ausgabe.Name = "RibbonPageGroup_Ausgabe"
        Me.RibbonPageGroup_Ausgabe.ShowCaptionButton = False
        Me.RibbonPageGroup_Ausgabe.Text = "Ausgabe"
        '
        'RibbonPageGroup_Status
        '
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.BarLarge_abschließen)
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.BarLarge_zurück)
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.BarLarge_genehmigen)
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.BarLarge_reiseerstellen)
        Me.RibbonPageGroup_Status.Name = "RibbonPageGroup_Status"
        Me.RibbonPageGroup_Status.ShowCaptionButton = False
        Me.RibbonPageGroup_Status.Text = "Status"
        '
        'ReiseAntrag
        '
        Me.ClientSize = New System.Drawing.Size(948, 548)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReiseAntrag"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reise beantragen"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.DatumAngelegt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameAngelegt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumGenehmigt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameGenehmigt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lab_genehmigt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatumBeantragt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameBeantragt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC6.ResumeLayout(False)
        CType(Me.Kommentar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC5.ResumeLayout(False)
        Me.GC5.PerformLayout()
        CType(Me.Bezeichnung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kosten.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fahrtkosten.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Belege.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Verpflegung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Übernachtung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC1.ResumeLayout(False)
        CType(Me.Reisender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckUnternehmer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckArbeitnehmer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC2.ResumeLayout(False)
        CType(Me.ReiseArt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC4.ResumeLayout(False)
        CType(Me.Zielort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Startort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zweck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GC3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GC3.ResumeLayout(False)
        CType(Me.EndeUhrzeit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnUhrzeit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
