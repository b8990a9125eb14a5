Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.RibbonPageGroup_Ende = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.BarLargeButton_exit2 = New DevExpress.XtraBars.BarButtonItem
        Me.RepTextFirma = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepTextBarMitarbeiter = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cont_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_Print = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_Preview = New System.Windows.Forms.ToolStripMenuItem
        Me.ContLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.Cont_Bezahlt = New System.Windows.Forms.ToolStripMenuItem
        Me.ContLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.Cont_Export = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_FTP = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_FibuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.ContLine3 = New System.Windows.Forms.ToolStripSeparator
        Me.Cont_AllExp = New System.Windows.Forms.ToolStripMenuItem
        Me.ContLinie4 = New System.Windows.Forms.ToolStripSeparator
        Me.Cont_Code = New System.Windows.Forms.ToolStripMenuItem
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.col_gesperrt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GesperrtCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.col_Reisender = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_PersNr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_VonKomp = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_von = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_bisKomp = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_bis = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_start = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_ziel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_kosten = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_ZahlOffen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_exportiert = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ExportCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.col_fibuexport = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ExportFibuCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.col_tät = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_Sachbezuege = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_BelegeDienstlich = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_Vorschuss = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_GeldwerterVorteil = New DevExpress.XtraGrid.Columns.GridColumn
        Me.col_xBuchungsmonat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.Bar_Datei = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_Dat_neu = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Dat_open = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_firma = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Dat_saveas = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Hilfe_Login = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_desktop = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_xbutton = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_last1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_last2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_last3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_last4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Dat_close = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_reload = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Reise = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_Rei_neu = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_Open2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_Copy = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_delete = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_printone = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_print = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_print2 = New DevExpress.XtraBars.BarButtonItem
        Me.bbiMonatsuebersichtMenu = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Monatsabschluss = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_Mo_ausführen = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Mo_zurücksetzen = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Extras_ueber = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_Import = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Rei_export = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Stammdaten = New DevExpress.XtraBars.BarSubItem
        Me.bbiMitarbeiterMenu = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_kfz = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_beleg = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_zahlung = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_startorte = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_zielorte = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_entfernung = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_Fremdwa = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_Kurse = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_stamm_mitarb = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Extras = New DevExpress.XtraBars.BarSubItem
        Me.BarSub_Online = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_rei_exportftp = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_ftp_einstellungen = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_ftp_browser = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_updates = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_updates_auto = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Kontierung = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_Kont_kont = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Kont_bearbeiten = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_psch_fahrtkosten = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_psch_verpflegung = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_psch_übernacht = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_psch_sachbezuege = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_import = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_export = New DevExpress.XtraBars.BarButtonItem
        Me.bbiBenutzerverwaltungMenu = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_einstell_repair = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_einstell_path = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_einstell_backup = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_admin = New DevExpress.XtraBars.BarButtonItem
        Me.Bar_Einstellungen = New DevExpress.XtraBars.BarSubItem
        Me.BarButton_Einstell_mini = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_design = New DevExpress.XtraBars.BarButtonItem
        Me.BarSub_Einstell_pauschalen = New DevExpress.XtraBars.BarSubItem
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.Bar_Hilfe = New DevExpress.XtraBars.BarSubItem
        Me.bbiHilfeMenu = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_support = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_fernbetreuung = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenuFW = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiFernwUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.AppMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.AppMenu_btnBeenden = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_neuereise2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_Copy2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_delete2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_PrintAll2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem_neuereise2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem_Open2 = New DevExpress.XtraBars.BarButtonItem
        Me.btnMain = New DevExpress.XtraBars.BarButtonItem
        Me.AuswahlMonatMinus1 = New DevExpress.XtraBars.BarButtonItem
        Me.AuswahlHeute1 = New DevExpress.XtraBars.BarButtonItem
        Me.Auswahl_Vor = New DevExpress.XtraBars.BarButtonItem
        Me.Auswahl_Heute = New DevExpress.XtraBars.BarButtonItem
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.Auswahl_Undo = New DevExpress.XtraBars.BarButtonItem
        Me.BarListItem1 = New DevExpress.XtraBars.BarListItem
        Me.AuswahlDatum1 = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.AuswahlAlleMonate1 = New DevExpress.XtraBars.BarButtonItem
        Me.AuswahlMonatPlus = New DevExpress.XtraBars.BarButtonItem
        Me.BarLinkContainer_Dat_lastprojects = New DevExpress.XtraBars.BarLinkContainerItem
        Me.BarButton_Rei_save = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Einstell_psch = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_freischalten = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_homepage = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_ueber = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_delete = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_print = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_PrintAll = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_exit = New DevExpress.XtraBars.BarButtonItem
        Me.StatusText = New DevExpress.XtraBars.BarStaticItem
        Me.StatusDatum = New DevExpress.XtraBars.BarStaticItem
        Me.StatusZeit = New DevExpress.XtraBars.BarStaticItem
        Me.BarLargeButton_Open = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_hilfe = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenuHilfe = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiHilfeUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_fachinfo = New DevExpress.XtraBars.BarButtonItem
        Me.StatusButton = New DevExpress.XtraBars.BarButtonItem
        Me.StatusLogin = New DevExpress.XtraBars.BarStaticItem
        Me.BarStatic_firmenname = New DevExpress.XtraBars.BarEditItem
        Me.BarButton_OpenFirma2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_Login2 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_monatminus = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_heute = New DevExpress.XtraBars.BarButtonItem
        Me.BarEdit_datum = New DevExpress.XtraBars.BarEditItem
        Me.BarButton_monatplus = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_allemonate = New DevExpress.XtraBars.BarButtonItem
        Me.BarButton_hilfe_firmasenden = New DevExpress.XtraBars.BarButtonItem
        Me.BarLargeButton_Copy = New DevExpress.XtraBars.BarLargeButtonItem
        Me.BarButtonDirektDruck = New DevExpress.XtraBars.BarButtonItem
        Me.AbschlussText = New DevExpress.XtraBars.BarStaticItem
        Me.bbiReisendeAusw = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenuReisende = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiCopyrightMenu = New DevExpress.XtraBars.BarButtonItem
        Me.bbiProgrammfreiMenu = New DevExpress.XtraBars.BarButtonItem
        Me.bbiHomepage = New DevExpress.XtraBars.BarButtonItem
        Me.bbiZahlStatus = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenuZahlstatus = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiAlle = New DevExpress.XtraBars.BarButtonItem
        Me.bbiBezahlt = New DevExpress.XtraBars.BarButtonItem
        Me.bbiOffen = New DevExpress.XtraBars.BarButtonItem
        Me.bbiKostenstelle1 = New DevExpress.XtraBars.BarButtonItem
        Me.bbiKostenstelle2 = New DevExpress.XtraBars.BarButtonItem
        Me.bbiVersInfo = New DevExpress.XtraBars.BarButtonItem
        Me.bbiUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDatenbankExport = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDatenbankImport = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAutoNummer = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportVMA = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExportCloud = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCloudInfos = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage_Start = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgUpdateLiz = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Reise = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Drucken = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Monatsuebersicht = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Abschluss = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Auswahl = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_ReisendeAusw = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Zahlstatus = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage_Stammdaten = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Reisende = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Sonstiges = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Orte = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Waehrungen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Kostenstellen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage_Datenaustausch = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Reisekosten = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Einstellungen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Rechenzentrum = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Datenbank = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Cloud = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage_Verwaltung = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Kontierung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Pauschalen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Benutzerverw = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Administration = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage_Hilfe = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Support = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Info = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Update = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.MitarbeiterBarEditEdit = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemCheckedComboBoxEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.BarLargeButton_neuereise = New DevExpress.XtraBars.BarButtonItem
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl13 = New DevExpress.XtraEditors.PanelControl
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit
        Me.Label_ProgVersion = New System.Windows.Forms.Label
        Me.lblProgrammversion = New System.Windows.Forms.Label
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.AntragsPanel = New DevExpress.XtraEditors.PanelControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cont_antrag_neu = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_antrag_öffnen = New System.Windows.Forms.ToolStripMenuItem
        Me.Cont_antrag_löschen = New System.Windows.Forms.ToolStripMenuItem
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.timer = New System.Windows.Forms.Timer(Me.components)
        Me.ntfSysteminfo = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.DefaultToolTipController1 = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        CType(Me.RepTextFirma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTextBarMitarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GesperrtCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportFibuCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuFW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuHilfe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuReisende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenuZahlstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MitarbeiterBarEditEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl13.SuspendLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.AntragsPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AntragsPanel.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonPageGroup_Ende
        '
        Me.RibbonPageGroup_Ende.AllowTextClipping = False
        Me.RibbonPageGroup_Ende.ItemLinks.Add(Me.BarLargeButton_exit2)
        Me.RibbonPageGroup_Ende.Name = "RibbonPageGroup_Ende"
        Me.RibbonPageGroup_Ende.ShowCaptionButton = False
        Me.RibbonPageGroup_Ende.Text = "Schließen"
        '
        'BarLargeButton_exit2
        '
        Me.BarLargeButton_exit2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarLargeButton_exit2.Caption = "Programm beenden"
        Me.BarLargeButton_exit2.Description = "Beenden"
        Me.BarLargeButton_exit2.Glyph = My.Resources.Resources.Close_Button32
        Me.BarLargeButton_exit2.Id = 8
        Me.BarLargeButton_exit2.LargeGlyph = My.Resources.Resources.DB_Cancel_2
        Me.BarLargeButton_exit2.Name = "BarLargeButton_exit2"
        Me.BarLargeButton_exit2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.BarLargeButton_exit2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ToolTipTitleItem5.Text = "Beenden"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Programm beenden"
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.Close_Button32
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.Close_Button32
        ToolTipTitleItem6.LeftIndent = 6
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        Me.BarLargeButton_exit2.SuperTip = SuperToolTip1
        '
        'RepTextFirma
        '
        Me.RepTextFirma.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.RepTextFirma.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepTextFirma.Appearance.Options.UseBackColor = True
        Me.RepTextFirma.Appearance.Options.UseFont = True
        Me.RepTextFirma.AutoHeight = False
        Me.RepTextFirma.Name = "RepTextFirma"
        Me.RepTextFirma.ReadOnly = True
        '
        'RepTextBarMitarbeiter
        '
        Me.RepTextBarMitarbeiter.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.RepTextBarMitarbeiter.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepTextBarMitarbeiter.Appearance.Options.UseBackColor = True
        Me.RepTextBarMitarbeiter.Appearance.Options.UseFont = True
        Me.RepTextBarMitarbeiter.AutoHeight = False
        Me.RepTextBarMitarbeiter.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("RepTextBarMitarbeiter.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Alle Mitarbeiter", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.undo_16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Alle Mitarbeiter", Nothing, Nothing, False)})
        Me.RepTextBarMitarbeiter.Name = "RepTextBarMitarbeiter"
        Me.RepTextBarMitarbeiter.NullText = "bitte wählen"
        Me.RepTextBarMitarbeiter.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepDateEdit1
        '
        Me.RepDateEdit1.AutoHeight = False
        Me.RepDateEdit1.DisplayFormat.FormatString = "MM.yyyy"
        Me.RepDateEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepDateEdit1.EditFormat.FormatString = "MM.yyyy"
        Me.RepDateEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepDateEdit1.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Optimistic
        Me.RepDateEdit1.Mask.EditMask = "MM.yyyy"
        Me.RepDateEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepDateEdit1.Name = "RepDateEdit1"
        Me.RepDateEdit1.NullText = "__.____"
        Me.RepDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Black"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'GridControl1
        '
        Me.GridControl1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.GridControl1.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ExportCheckEdit1, Me.ExportFibuCheckEdit1, Me.GesperrtCheckEdit1, Me.RepositoryItemTextEdit2})
        Me.GridControl1.Size = New System.Drawing.Size(1104, 110)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'ContextMenuStrip2
        '
        Me.DefaultToolTipController1.SetAllowHtmlText(Me.ContextMenuStrip2, DevExpress.Utils.DefaultBoolean.[Default])
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cont_Open, Me.Cont_Copy, Me.Cont_Delete, Me.Cont_Print, Me.Cont_Preview, Me.ContLine1, Me.Cont_Bezahlt, Me.ContLine2, Me.Cont_Export, Me.Cont_FTP, Me.Cont_FibuExport, Me.ContLine3, Me.Cont_AllExp, Me.ContLinie4, Me.Cont_Code})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(284, 270)
        '
        'Cont_Open
        '
        Me.Cont_Open.Image = My.Resources.Resources.open
        Me.Cont_Open.Name = "Cont_Open"
        Me.Cont_Open.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Open.Text = "Öffnen"
        '
        'Cont_Copy
        '
        Me.Cont_Copy.Image = My.Resources.Resources.Copy_To
        Me.Cont_Copy.Name = "Cont_Copy"
        Me.Cont_Copy.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Copy.Text = "Kopieren"
        '
        'Cont_Delete
        '
        Me.Cont_Delete.Image = My.Resources.Resources.delete
        Me.Cont_Delete.Name = "Cont_Delete"
        Me.Cont_Delete.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Delete.Text = "Löschen"
        '
        'Cont_Print
        '
        Me.Cont_Print.Image = My.Resources.Resources.print_2
        Me.Cont_Print.Name = "Cont_Print"
        Me.Cont_Print.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Print.Text = "Drucken"
        '
        'Cont_Preview
        '
        Me.Cont_Preview.Image = My.Resources.Resources.preview
        Me.Cont_Preview.Name = "Cont_Preview"
        Me.Cont_Preview.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Preview.Text = "Vorschau"
        '
        'ContLine1
        '
        Me.ContLine1.Name = "ContLine1"
        Me.ContLine1.Size = New System.Drawing.Size(280, 6)
        '
        'Cont_Bezahlt
        '
        Me.Cont_Bezahlt.Image = My.Resources.Resources.CurrencyNotes
        Me.Cont_Bezahlt.Name = "Cont_Bezahlt"
        Me.Cont_Bezahlt.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Bezahlt.Text = "als bezahlt markieren"
        '
        'ContLine2
        '
        Me.ContLine2.Name = "ContLine2"
        Me.ContLine2.Size = New System.Drawing.Size(280, 6)
        '
        'Cont_Export
        '
        Me.Cont_Export.Image = My.Resources.Resources.export
        Me.Cont_Export.Name = "Cont_Export"
        Me.Cont_Export.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Export.Text = "Reise exportieren"
        '
        'Cont_FTP
        '
        Me.Cont_FTP.Image = My.Resources.Resources.Upload_ASCII1
        Me.Cont_FTP.Name = "Cont_FTP"
        Me.Cont_FTP.Size = New System.Drawing.Size(283, 22)
        Me.Cont_FTP.Text = "Reise zum Rechenzentrum übertragen"
        '
        'Cont_FibuExport
        '
        Me.Cont_FibuExport.Image = My.Resources.Resources.dbTableWizard16
        Me.Cont_FibuExport.Name = "Cont_FibuExport"
        Me.Cont_FibuExport.Size = New System.Drawing.Size(283, 22)
        Me.Cont_FibuExport.Text = "Reise an Finanzbuchhaltung übertragen"
        '
        'ContLine3
        '
        Me.ContLine3.Name = "ContLine3"
        Me.ContLine3.Size = New System.Drawing.Size(280, 6)
        '
        'Cont_AllExp
        '
        Me.Cont_AllExp.Image = My.Resources.Resources.ExportText16
        Me.Cont_AllExp.Name = "Cont_AllExp"
        Me.Cont_AllExp.Size = New System.Drawing.Size(283, 22)
        Me.Cont_AllExp.Text = "Übersicht exportieren"
        '
        'ContLinie4
        '
        Me.ContLinie4.Name = "ContLinie4"
        Me.ContLinie4.Size = New System.Drawing.Size(280, 6)
        '
        'Cont_Code
        '
        Me.Cont_Code.Image = My.Resources.Resources.CategoryRed16
        Me.Cont_Code.Name = "Cont_Code"
        Me.Cont_Code.Size = New System.Drawing.Size(283, 22)
        Me.Cont_Code.Text = "Code für Statusänderung"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_gesperrt, Me.col_Reisender, Me.col_PersNr, Me.col_VonKomp, Me.col_von, Me.col_bisKomp, Me.col_bis, Me.col_start, Me.col_ziel, Me.col_kosten, Me.col_ZahlOffen, Me.col_exportiert, Me.col_fibuexport, Me.col_tät, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn14, Me.col_Sachbezuege, Me.col_BelegeDienstlich, Me.col_Vorschuss, Me.col_GeldwerterVorteil, Me.col_xBuchungsmonat})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Images = Me.GridIcons
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.col_bisKomp, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'col_gesperrt
        '
        Me.col_gesperrt.Caption = "Status"
        Me.col_gesperrt.ColumnEdit = Me.GesperrtCheckEdit1
        Me.col_gesperrt.FieldName = "gesperrt"
        Me.col_gesperrt.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_gesperrt.Name = "col_gesperrt"
        Me.col_gesperrt.OptionsColumn.AllowEdit = False
        Me.col_gesperrt.OptionsColumn.AllowFocus = False
        Me.col_gesperrt.OptionsColumn.AllowIncrementalSearch = False
        Me.col_gesperrt.OptionsColumn.FixedWidth = True
        Me.col_gesperrt.OptionsFilter.AllowFilter = False
        Me.col_gesperrt.ToolTip = "Diese Reise ist gesperrt"
        Me.col_gesperrt.Visible = True
        Me.col_gesperrt.VisibleIndex = 0
        Me.col_gesperrt.Width = 45
        '
        'GesperrtCheckEdit1
        '
        Me.GesperrtCheckEdit1.AutoHeight = False
        Me.GesperrtCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.GesperrtCheckEdit1.Name = "GesperrtCheckEdit1"
        Me.GesperrtCheckEdit1.PictureChecked = My.Resources.Resources.CategoryGreen16
        Me.GesperrtCheckEdit1.PictureUnchecked = My.Resources.Resources.CategoryRed16
        '
        'col_Reisender
        '
        Me.col_Reisender.Caption = "Reisender"
        Me.col_Reisender.FieldName = "Reisender"
        Me.col_Reisender.Name = "col_Reisender"
        Me.col_Reisender.OptionsColumn.AllowFocus = False
        Me.col_Reisender.Visible = True
        Me.col_Reisender.VisibleIndex = 1
        Me.col_Reisender.Width = 218
        '
        'col_PersNr
        '
        Me.col_PersNr.Caption = "Pers.-Nr."
        Me.col_PersNr.FieldName = "PersNr"
        Me.col_PersNr.Name = "col_PersNr"
        Me.col_PersNr.Visible = True
        Me.col_PersNr.VisibleIndex = 2
        '
        'col_VonKomp
        '
        Me.col_VonKomp.Caption = "von"
        Me.col_VonKomp.DisplayFormat.FormatString = "g"
        Me.col_VonKomp.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.col_VonKomp.FieldName = "BeginnKomp"
        Me.col_VonKomp.GroupFormat.FormatString = "g"
        Me.col_VonKomp.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.col_VonKomp.Name = "col_VonKomp"
        Me.col_VonKomp.OptionsColumn.AllowEdit = False
        Me.col_VonKomp.OptionsColumn.AllowFocus = False
        Me.col_VonKomp.OptionsColumn.AllowMove = False
        Me.col_VonKomp.OptionsColumn.ReadOnly = True
        Me.col_VonKomp.Visible = True
        Me.col_VonKomp.VisibleIndex = 3
        Me.col_VonKomp.Width = 111
        '
        'col_von
        '
        Me.col_von.AppearanceCell.Options.UseTextOptions = True
        Me.col_von.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_von.Caption = "von"
        Me.col_von.FieldName = "BeginnDatum"
        Me.col_von.Name = "col_von"
        Me.col_von.OptionsColumn.AllowFocus = False
        Me.col_von.OptionsColumn.ShowInCustomizationForm = False
        Me.col_von.Width = 74
        '
        'col_bisKomp
        '
        Me.col_bisKomp.Caption = "bis"
        Me.col_bisKomp.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm"
        Me.col_bisKomp.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.col_bisKomp.FieldName = "EndeKomp"
        Me.col_bisKomp.Name = "col_bisKomp"
        Me.col_bisKomp.OptionsColumn.AllowEdit = False
        Me.col_bisKomp.OptionsColumn.AllowFocus = False
        Me.col_bisKomp.Visible = True
        Me.col_bisKomp.VisibleIndex = 4
        Me.col_bisKomp.Width = 111
        '
        'col_bis
        '
        Me.col_bis.AppearanceCell.Options.UseTextOptions = True
        Me.col_bis.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_bis.Caption = "bis"
        Me.col_bis.FieldName = "EndeDatum"
        Me.col_bis.Name = "col_bis"
        Me.col_bis.OptionsColumn.AllowFocus = False
        Me.col_bis.OptionsColumn.ShowInCustomizationForm = False
        Me.col_bis.Width = 86
        '
        'col_start
        '
        Me.col_start.Caption = "Start"
        Me.col_start.FieldName = "Startort"
        Me.col_start.Name = "col_start"
        Me.col_start.OptionsColumn.AllowFocus = False
        Me.col_start.Visible = True
        Me.col_start.VisibleIndex = 5
        Me.col_start.Width = 143
        '
        'col_ziel
        '
        Me.col_ziel.Caption = "Ziel"
        Me.col_ziel.FieldName = "Zielort"
        Me.col_ziel.Name = "col_ziel"
        Me.col_ziel.OptionsColumn.AllowFocus = False
        Me.col_ziel.Visible = True
        Me.col_ziel.VisibleIndex = 6
        Me.col_ziel.Width = 143
        '
        'col_kosten
        '
        Me.col_kosten.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.col_kosten.AppearanceCell.Options.UseFont = True
        Me.col_kosten.Caption = "Kosten"
        Me.col_kosten.DisplayFormat.FormatString = "c"
        Me.col_kosten.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_kosten.FieldName = "Kosten"
        Me.col_kosten.Name = "col_kosten"
        Me.col_kosten.OptionsColumn.AllowFocus = False
        Me.col_kosten.SummaryItem.DisplayFormat = "Summe: {0:c}"
        Me.col_kosten.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.col_kosten.Visible = True
        Me.col_kosten.VisibleIndex = 7
        Me.col_kosten.Width = 143
        '
        'col_ZahlOffen
        '
        Me.col_ZahlOffen.AppearanceCell.Options.UseTextOptions = True
        Me.col_ZahlOffen.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.col_ZahlOffen.AppearanceHeader.Options.UseTextOptions = True
        Me.col_ZahlOffen.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.col_ZahlOffen.Caption = "Offen"
        Me.col_ZahlOffen.DisplayFormat.FormatString = "c"
        Me.col_ZahlOffen.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_ZahlOffen.FieldName = "ZahlOffen"
        Me.col_ZahlOffen.Name = "col_ZahlOffen"
        Me.col_ZahlOffen.OptionsColumn.AllowFocus = False
        Me.col_ZahlOffen.SummaryItem.DisplayFormat = "Summe: {0:c}"
        Me.col_ZahlOffen.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.col_ZahlOffen.Visible = True
        Me.col_ZahlOffen.VisibleIndex = 8
        Me.col_ZahlOffen.Width = 111
        '
        'col_exportiert
        '
        Me.col_exportiert.Caption = "Exportiert"
        Me.col_exportiert.ColumnEdit = Me.ExportCheckEdit1
        Me.col_exportiert.FieldName = "exportiert"
        Me.col_exportiert.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_exportiert.ImageIndex = 0
        Me.col_exportiert.Name = "col_exportiert"
        Me.col_exportiert.OptionsColumn.AllowEdit = False
        Me.col_exportiert.OptionsColumn.AllowFocus = False
        Me.col_exportiert.OptionsColumn.AllowIncrementalSearch = False
        Me.col_exportiert.OptionsColumn.FixedWidth = True
        Me.col_exportiert.OptionsColumn.ShowCaption = False
        Me.col_exportiert.OptionsFilter.AllowFilter = False
        Me.col_exportiert.ToolTip = "Diese Reise wurde bereits exportiert"
        Me.col_exportiert.Visible = True
        Me.col_exportiert.VisibleIndex = 9
        Me.col_exportiert.Width = 29
        '
        'ExportCheckEdit1
        '
        Me.ExportCheckEdit1.AutoHeight = False
        Me.ExportCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.ExportCheckEdit1.Name = "ExportCheckEdit1"
        Me.ExportCheckEdit1.PictureChecked = CType(resources.GetObject("ExportCheckEdit1.PictureChecked"), System.Drawing.Image)
        '
        'col_fibuexport
        '
        Me.col_fibuexport.Caption = "FibuExport"
        Me.col_fibuexport.ColumnEdit = Me.ExportFibuCheckEdit1
        Me.col_fibuexport.FieldName = "FibuExport"
        Me.col_fibuexport.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.col_fibuexport.ImageIndex = 1
        Me.col_fibuexport.Name = "col_fibuexport"
        Me.col_fibuexport.OptionsColumn.AllowEdit = False
        Me.col_fibuexport.OptionsColumn.AllowFocus = False
        Me.col_fibuexport.OptionsColumn.AllowIncrementalSearch = False
        Me.col_fibuexport.OptionsColumn.FixedWidth = True
        Me.col_fibuexport.OptionsColumn.ShowCaption = False
        Me.col_fibuexport.OptionsFilter.AllowFilter = False
        Me.col_fibuexport.ToolTip = "Diese Reise wurde an die Fibu exportiert"
        Me.col_fibuexport.Visible = True
        Me.col_fibuexport.VisibleIndex = 10
        Me.col_fibuexport.Width = 29
        '
        'ExportFibuCheckEdit1
        '
        Me.ExportFibuCheckEdit1.AutoHeight = False
        Me.ExportFibuCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.ExportFibuCheckEdit1.Name = "ExportFibuCheckEdit1"
        Me.ExportFibuCheckEdit1.PictureChecked = CType(resources.GetObject("ExportFibuCheckEdit1.PictureChecked"), System.Drawing.Image)
        '
        'col_tät
        '
        Me.col_tät.Caption = "Tätigkeitsbericht"
        Me.col_tät.FieldName = "Tätigkeitsbericht"
        Me.col_tät.Name = "col_tät"
        Me.col_tät.OptionsColumn.AllowEdit = False
        Me.col_tät.OptionsColumn.AllowFocus = False
        Me.col_tät.OptionsColumn.AllowIncrementalSearch = False
        Me.col_tät.OptionsColumn.ShowInCustomizationForm = False
        Me.col_tät.OptionsFilter.AllowAutoFilter = False
        Me.col_tät.OptionsFilter.AllowFilter = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Fahrtkosten"
        Me.GridColumn1.DisplayFormat.FormatString = "c"
        Me.GridColumn1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn1.FieldName = "Kilometergeld"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Verpflegung"
        Me.GridColumn2.DisplayFormat.FormatString = "c"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn2.FieldName = "Verpflegung"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Übernachtung"
        Me.GridColumn3.DisplayFormat.FormatString = "c"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "Übernachtung"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Belege"
        Me.GridColumn4.DisplayFormat.FormatString = "c"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "Belege"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "GridColumn14"
        Me.GridColumn14.CustomizationCaption = "ReiseID"
        Me.GridColumn14.FieldName = "ReiseID"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.ShowInCustomizationForm = False
        '
        'col_Sachbezuege
        '
        Me.col_Sachbezuege.Caption = "Sachbezüge"
        Me.col_Sachbezuege.DisplayFormat.FormatString = "c"
        Me.col_Sachbezuege.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_Sachbezuege.FieldName = "Sachbezüge"
        Me.col_Sachbezuege.Name = "col_Sachbezuege"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
