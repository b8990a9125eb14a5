Partial Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.Abrechnung = New DevExpress.XtraEditors.GroupControl
        Me.AuswertungKuerzung = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.line1 = New System.Windows.Forms.Label
        Me.AuswertungDienstlich = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.AuswertungBelege = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.AuswertungVerpflegung = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.geldwerterVorteil = New System.Windows.Forms.Label
        Me.AuswertungAuszahlungsbetrag = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.AuswertungSachbezüge = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.AuswertungVorschuss = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.AuswertungReisekosten = New System.Windows.Forms.Label
        Me.AuswertungAbzüge = New System.Windows.Forms.Label
        Me.AuswertungKilometer = New System.Windows.Forms.Label
        Me.AuswertungÜbernachtung = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.AuswertungBis = New System.Windows.Forms.Label
        Me.AuswertungVon = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.AuswertungReisender = New System.Windows.Forms.Label
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.WarnungPauschalen = New DevExpress.XtraEditors.PanelControl
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.TabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_weiter1 = New DevExpress.XtraEditors.SimpleButton
        Me.Weiter = New DevExpress.XtraEditors.SimpleButton
        Me.WarnungPflichtfelder = New System.Windows.Forms.Label
        Me.Tätigkeitsbericht = New DevExpress.XtraEditors.CheckEdit
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.lbTaetBeginnHinweis = New DevExpress.XtraEditors.LabelControl
        Me.TaetBeginn = New DevExpress.XtraEditors.DateEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.ZielortLookUp = New DevExpress.XtraEditors.LookUpEdit
        Me._Zielort = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Startort = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Zweck = New DevExpress.XtraEditors.MemoEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.Buchungsmonat = New DevExpress.XtraEditors.DateEdit
        Me.Label22 = New System.Windows.Forms.Label
        Me.EndeUhrzeit = New DevExpress.XtraEditors.TimeEdit
        Me.EndeDatum = New DevExpress.XtraEditors.DateEdit
        Me.BeginnUhrzeit = New DevExpress.XtraEditors.TimeEdit
        Me.BeginnDatum = New DevExpress.XtraEditors.DateEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.paKoSt = New DevExpress.XtraEditors.PanelControl
        Me.LookUpKoSt2 = New DevExpress.XtraEditors.LookUpEdit
        Me.LookUpKoSt1 = New DevExpress.XtraEditors.LookUpEdit
        Me.lbKoSt2 = New DevExpress.XtraEditors.LabelControl
        Me.lbKoSt1 = New DevExpress.XtraEditors.LabelControl
        Me.BelegnummerDATEV = New DevExpress.XtraEditors.TextEdit
        Me.lbFibuBeleg = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.rgStatus = New DevExpress.XtraEditors.RadioGroup
        Me.Reisender = New DevExpress.XtraEditors.LookUpEdit
        Me.ReiseArt = New DevExpress.XtraEditors.RadioGroup
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.TabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_save_ttb1 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_save_ttb_ret = New DevExpress.XtraEditors.SimpleButton
        Me.btn_save_ttb = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl
        Me.TätigkeitsberichtGrid = New DevExpress.XtraGrid.GridControl
        Me.TätigkeitsberichtGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TTB_DateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TTB_VonTimeEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TTB_BisTimeEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TätigkeitMemo = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl
        Me.btn_ttb_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ttb_delete = New DevExpress.XtraEditors.SimpleButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_ttb_alleneu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ttb_neu = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_save_fahrtkosten = New DevExpress.XtraEditors.SimpleButton
        Me.btn_fahrtkosten_ret = New DevExpress.XtraEditors.SimpleButton
        Me.btn_fahtkosten = New DevExpress.XtraEditors.SimpleButton
        Me.WarnungDienstfahrzeug = New System.Windows.Forms.Label
        Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl
        Me.PCRoute = New DevExpress.XtraEditors.PanelControl
        Me.btn_saveroute = New DevExpress.XtraEditors.SimpleButton
        Me.txt_route = New DevExpress.XtraEditors.TextEdit
        Me.btn_google = New DevExpress.XtraEditors.SimpleButton
        Me.btn_neueentfernung = New DevExpress.XtraEditors.SimpleButton
        Me.btn_km = New DevExpress.XtraEditors.SimpleButton
        Me.kmGesamt = New DevExpress.XtraEditors.TextEdit
        Me.Tachoende = New DevExpress.XtraEditors.TextEdit
        Me.Tachoanfang = New DevExpress.XtraEditors.TextEdit
        Me.kmPrivat = New DevExpress.XtraEditors.TextEdit
        Me.kmDienstlich = New DevExpress.XtraEditors.TextEdit
        Me.Line5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Line4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.MitfahrerGroup = New DevExpress.XtraEditors.GroupControl
        Me.MitfahrerGrid = New DevExpress.XtraGrid.GridControl
        Me.MitfahrerGridview = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colAnzahl = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNamen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReiseIDMF = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl
        Me.btn_mitfahrer_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_mitfahrer_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_mitfahrer_neu = New DevExpress.XtraEditors.SimpleButton
        Me.FahrtkostenFahrzeugGroup = New DevExpress.XtraEditors.GroupControl
        Me.rgFahrzeug = New DevExpress.XtraEditors.RadioGroup
        Me.Kennzeichen = New DevExpress.XtraEditors.LookUpEdit
        Me.Fahrzeugart = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage4 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_save_pauschalen = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok_pauschalen_ret = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok_pauschalen = New DevExpress.XtraEditors.SimpleButton
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.PauschalenGroup = New DevExpress.XtraEditors.GroupControl
        Me.PauschalenGrid = New DevExpress.XtraGrid.GridControl
        Me.PauschalenGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colDatum = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PauschalenDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.colStunden = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLandID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PauschalenLandLookUp1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.colVerpflegung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colÜbernachtung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colAktiv = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PauschalenCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colVerpflegbest = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colÜbernachtoffiz = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVerpflegungdirekt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colReiseID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPauschKuerzung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl
        Me.AuswahlLand = New DevExpress.XtraEditors.LookUpEdit
        Me.btn_psch_deletealle = New DevExpress.XtraEditors.SimpleButton
        Me.btn_psch_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_psch_alleneu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_psch_neu = New DevExpress.XtraEditors.SimpleButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.TabPage5 = New DevExpress.XtraTab.XtraTabPage
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.btn_beköst_save = New DevExpress.XtraEditors.SimpleButton
        Me.GesamtZuVerrechnen = New DevExpress.XtraEditors.TextEdit
        Me.GesamtSachbezüge = New DevExpress.XtraEditors.TextEdit
        Me.SummeAbendessen = New DevExpress.XtraEditors.TextEdit
        Me.SummeAbendessenSachbezug = New DevExpress.XtraEditors.TextEdit
        Me.SummeMittagessen = New DevExpress.XtraEditors.TextEdit
        Me.SummeMittagessenSachbezug = New DevExpress.XtraEditors.TextEdit
        Me.SummeFrühstück = New DevExpress.XtraEditors.TextEdit
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.SummeFrühstückSachbezug = New DevExpress.XtraEditors.TextEdit
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl
        Me.BeköstigungGrid = New DevExpress.XtraGrid.GridControl
        Me.BeköstigungGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstFrühstückCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstMittagessenCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstAbendessenCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstVerrechnetCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn51 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeköstZuzahlung = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn52 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn54 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl14 = New DevExpress.XtraEditors.GroupControl
        Me.btn_beköst_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_beköst_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_beköst_alleneu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_beköst_neu = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok_beköst_ret = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ok_beköst = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage6 = New DevExpress.XtraTab.XtraTabPage
        Me.BelegSpeichernSchließen = New DevExpress.XtraEditors.SimpleButton
        Me.btn_belege_ret = New DevExpress.XtraEditors.SimpleButton
        Me.btn_belege_weiter = New DevExpress.XtraEditors.SimpleButton
        Me.Belegfelder = New DevExpress.XtraEditors.GroupControl
        Me.Belegart = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.ZwischensummeEUR = New DevExpress.XtraEditors.TextEdit
        Me.BruttoW = New DevExpress.XtraEditors.TextEdit
        Me.AbzugSonstigesW = New DevExpress.XtraEditors.TextEdit
        Me.AbzugFrühstückW = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.Waehrung = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Zahlung = New DevExpress.XtraEditors.LookUpEdit
        Me.Bemerkung = New DevExpress.XtraEditors.MemoEdit
        Me.Label51 = New System.Windows.Forms.Label
        Me.Netto = New DevExpress.XtraEditors.TextEdit
        Me.VorsteuerBetrag = New DevExpress.XtraEditors.TextEdit
        Me.Label43 = New System.Windows.Forms.Label
        Me.VorsteuerProzent = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Zwischensumme = New DevExpress.XtraEditors.TextEdit
        Me.FrühstückBerechnen = New DevExpress.XtraEditors.SimpleButton
        Me.Brutto = New DevExpress.XtraEditors.TextEdit
        Me.Belegdatum = New DevExpress.XtraEditors.DateEdit
        Me.Belegnummer = New DevExpress.XtraEditors.TextEdit
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.LabelBrutto = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.gcBelegeGrid = New DevExpress.XtraEditors.GroupControl
        Me.BelegeGrid = New DevExpress.XtraGrid.GridControl
        Me.BelegeGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BelegeDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.MemoExBelegeBemerkung = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn42 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn43 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colWaehrung = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKurs = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVorsteuerProzentAbzug = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepBelegNr = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gcBelegeTB = New DevExpress.XtraEditors.GroupControl
        Me.btn_belege_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_belege_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_belege_neu = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage7 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_vorschuesse_weiter = New DevExpress.XtraEditors.SimpleButton
        Me.btn_save_vorschüsse1 = New DevExpress.XtraEditors.SimpleButton
        Me.btn_save_vorschüsse = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl17 = New DevExpress.XtraEditors.GroupControl
        Me.VorschüsseGrid = New DevExpress.XtraGrid.GridControl
        Me.VorschüsseGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.VorschussDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.VorschussBemerkungMemo = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl18 = New DevExpress.XtraEditors.GroupControl
        Me.btn_vorschuss_deleteall = New DevExpress.XtraEditors.SimpleButton
        Me.btn_vorschuss_delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_vorschuss_neu = New DevExpress.XtraEditors.SimpleButton
        Me.TabPage8 = New DevExpress.XtraTab.XtraTabPage
        Me.btn_Save_Abrechnung = New DevExpress.XtraEditors.SimpleButton
        Me.btn_ret_Abrechnung = New DevExpress.XtraEditors.SimpleButton
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl
        Me.AuszahlungGrid = New DevExpress.XtraGrid.GridControl
        Me.AuszahlungGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepAuszDatum = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepAuszBemerkungMemo = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl
        Me.btn_Abrechnung_DeleteAll = New DevExpress.XtraEditors.SimpleButton
        Me.btn_Abrechnung_Delete = New DevExpress.XtraEditors.SimpleButton
        Me.btn_Abrechnung_Neu = New DevExpress.XtraEditors.SimpleButton
        Me.Images24 = New System.Windows.Forms.ImageList(Me.components)
        Me.BarLarge_save = New DevExpress.XtraBars.BarLargeButtonItem
        Me.Status = New DevExpress.XtraBars.BarStaticItem
        Me.StatusText = New DevExpress.XtraBars.BarStaticItem
        Me.Bar_exit = New DevExpress.XtraBars.BarLargeButtonItem
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.PrintPreviewStaticItem1 = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.PrintPreviewStaticItem2 = New DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.bbiAbrechnung = New DevExpress.XtraBars.BarButtonItem
        Me.bbiVorschau = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDruck = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem
        Me.bbiZurück = New DevExpress.XtraBars.BarButtonItem
        Me.bbiAbschließen = New DevExpress.XtraBars.BarButtonItem
        Me.beiStatus = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.bbiBack = New DevExpress.XtraBars.BarButtonItem
        Me.bbiForward = New DevExpress.XtraBars.BarButtonItem
        Me.beiHinweis2 = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
        Me.bbiAntrag = New DevExpress.XtraBars.BarButtonItem
        Me.bbiStatus = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiStatusAbgeschl = New DevExpress.XtraBars.BarButtonItem
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.bbiKontierung = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup_Reise = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Ausgabe = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Status = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Buchhaltung = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup_Hinweis = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RepositoryItemZoomTrackBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        Me.RepositoryItemZoomTrackBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        Me.RepositoryItemRadioGroup1 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.Abrechnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Abrechnung.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarnungPauschalen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WarnungPauschalen.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Tätigkeitsbericht.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.TaetBeginn.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaetBeginn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZielortLookUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Zielort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Startort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zweck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.Buchungsmonat.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Buchungsmonat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeUhrzeit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnUhrzeit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.paKoSt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paKoSt.SuspendLayout()
        CType(Me.LookUpKoSt2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpKoSt1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BelegnummerDATEV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.rgStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reisender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReiseArt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.TätigkeitsberichtGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TätigkeitsberichtGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TTB_DateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TTB_DateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TTB_VonTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TTB_BisTimeEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TätigkeitMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl9.SuspendLayout()
        CType(Me.PCRoute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PCRoute.SuspendLayout()
        CType(Me.txt_route.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kmGesamt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tachoende.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tachoanfang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kmPrivat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kmDienstlich.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MitfahrerGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MitfahrerGroup.SuspendLayout()
        CType(Me.MitfahrerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MitfahrerGridview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl10.SuspendLayout()
        CType(Me.FahrtkostenFahrzeugGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FahrtkostenFahrzeugGroup.SuspendLayout()
        CType(Me.rgFahrzeug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kennzeichen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fahrzeugart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PauschalenGroup.SuspendLayout()
        CType(Me.PauschalenGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauschalenCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl11.SuspendLayout()
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GesamtZuVerrechnen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GesamtSachbezüge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeAbendessen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeAbendessenSachbezug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeMittagessen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeMittagessenSachbezug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeFrühstück.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummeFrühstückSachbezug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.BeköstigungGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstigungGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstFrühstückCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstMittagessenCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstAbendessenCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstVerrechnetCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BeköstZuzahlung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl14.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.Belegfelder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Belegfelder.SuspendLayout()
        CType(Me.Belegart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZwischensummeEUR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BruttoW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugSonstigesW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AbzugFrühstückW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Waehrung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zahlung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bemerkung.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Netto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorsteuerBetrag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorsteuerProzent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zwischensumme.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Brutto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belegdatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belegdatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Belegnummer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBelegeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBelegeGrid.SuspendLayout()
        CType(Me.BelegeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BelegeGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BelegeDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BelegeDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoExBelegeBemerkung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepBelegNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcBelegeTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBelegeTB.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.GroupControl17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl17.SuspendLayout()
        CType(Me.VorschüsseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorschüsseGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorschussDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorschussDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VorschussBemerkungMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl18.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.AuszahlungGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuszahlungGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAuszDatum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAuszDatum.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAuszBemerkungMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl12.SuspendLayout()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemZoomTrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 123)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(944, 512)
        Me.PanelControl1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.Abrechnung)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(680, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(262, 508)
        Me.PanelControl3.TabIndex = 2
        '
        'Abrechnung
        '
        Me.Abrechnung.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.Abrechnung.Appearance.Options.UseBackColor = True
        Me.Abrechnung.Controls.Add(Me.AuswertungKuerzung)
        Me.Abrechnung.Controls.Add(Me.Label52)
        Me.Abrechnung.Controls.Add(Me.Label1)
        Me.Abrechnung.Controls.Add(Me.line1)
        Me.Abrechnung.Controls.Add(Me.AuswertungDienstlich)
        Me.Abrechnung.Controls.Add(Me.Label39)
        Me.Abrechnung.Controls.Add(Me.AuswertungBelege)
        Me.Abrechnung.Controls.Add(Me.Label34)
        Me.Abrechnung.Controls.Add(Me.AuswertungVerpflegung)
        Me.Abrechnung.Controls.Add(Me.Label31)
        Me.Abrechnung.Controls.Add(Me.Label49)
        Me.Abrechnung.Controls.Add(Me.geldwerterVorteil)
        Me.Abrechnung.Controls.Add(Me.AuswertungAuszahlungsbetrag)
        Me.Abrechnung.Controls.Add(Me.Label40)
        Me.Abrechnung.Controls.Add(Me.AuswertungSachbezüge)
        Me.Abrechnung.Controls.Add(Me.Label41)
        Me.Abrechnung.Controls.Add(Me.Label38)
        Me.Abrechnung.Controls.Add(Me.AuswertungVorschuss)
        Me.Abrechnung.Controls.Add(Me.Label37)
        Me.Abrechnung.Controls.Add(Me.AuswertungReisekosten)
        Me.Abrechnung.Controls.Add(Me.AuswertungAbzüge)
        Me.Abrechnung.Controls.Add(Me.AuswertungKilometer)
        Me.Abrechnung.Controls.Add(Me.AuswertungÜbernachtung)
        Me.Abrechnung.Controls.Add(Me.Label35)
        Me.Abrechnung.Controls.Add(Me.Label33)
        Me.Abrechnung.Controls.Add(Me.Label32)
        Me.Abrechnung.Controls.Add(Me.AuswertungBis)
        Me.Abrechnung.Controls.Add(Me.AuswertungVon)
        Me.Abrechnung.Controls.Add(Me.Label30)
        Me.Abrechnung.Controls.Add(Me.Label29)
        Me.Abrechnung.Controls.Add(Me.AuswertungReisender)
        Me.Abrechnung.Controls.Add(Me.PanelControl4)
        Me.Abrechnung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Abrechnung.Location = New System.Drawing.Point(2, 2)
        Me.Abrechnung.Name = "Abrechnung"
        Me.Abrechnung.Size = New System.Drawing.Size(258, 504)
        Me.Abrechnung.TabIndex = 1
        Me.Abrechnung.Text = "Ihre Abrechnungsdaten"
        '
        'AuswertungKuerzung
        '
        Me.AuswertungKuerzung.BackColor = System.Drawing.Color.White
        Me.AuswertungKuerzung.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungKuerzung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AuswertungKuerzung.Location = New System.Drawing.Point(156, 181)
        Me.AuswertungKuerzung.Name = "AuswertungKuerzung"
        Me.AuswertungKuerzung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungKuerzung.Size = New System.Drawing.Size(81, 17)
        Me.AuswertungKuerzung.TabIndex = 199
        Me.AuswertungKuerzung.Text = "0,00"
        Me.AuswertungKuerzung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.White
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(8, 181)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(136, 17)
        Me.Label52.TabIndex = 198
        Me.Label52.Text = "Pauschale Kürzungen"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(8, 370)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 1)
        Me.Label1.TabIndex = 196
        '
        'line1
        '
        Me.line1.BackColor = System.Drawing.Color.Gray
        Me.line1.Location = New System.Drawing.Point(8, 258)
        Me.line1.Name = "line1"
        Me.line1.Size = New System.Drawing.Size(230, 1)
        Me.line1.TabIndex = 195
        '
        'AuswertungDienstlich
        '
        Me.AuswertungDienstlich.BackColor = System.Drawing.Color.White
        Me.AuswertungDienstlich.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungDienstlich.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AuswertungDienstlich.Location = New System.Drawing.Point(156, 326)
        Me.AuswertungDienstlich.Name = "AuswertungDienstlich"
        Me.AuswertungDienstlich.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungDienstlich.Size = New System.Drawing.Size(81, 17)
        Me.AuswertungDienstlich.TabIndex = 194
        Me.AuswertungDienstlich.Text = "0,00"
        Me.AuswertungDienstlich.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(8, 309)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(121, 17)
        Me.Label39.TabIndex = 193
        Me.Label39.Text = "erhaltener Vorschuss"
        '
        'AuswertungBelege
        '
        Me.AuswertungBelege.BackColor = System.Drawing.Color.White
        Me.AuswertungBelege.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungBelege.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AuswertungBelege.Location = New System.Drawing.Point(156, 215)
        Me.AuswertungBelege.Name = "AuswertungBelege"
        Me.AuswertungBelege.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungBelege.Size = New System.Drawing.Size(81, 17)
        Me.AuswertungBelege.TabIndex = 192
        Me.AuswertungBelege.Text = "0,00"
        Me.AuswertungBelege.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(8, 215)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(136, 17)
        Me.Label34.TabIndex = 191
        Me.Label34.Text = "Einzelbelege"
        '
        'AuswertungVerpflegung
        '
        Me.AuswertungVerpflegung.BackColor = System.Drawing.Color.White
        Me.AuswertungVerpflegung.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungVerpflegung.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AuswertungVerpflegung.Location = New System.Drawing.Point(156, 164)
        Me.AuswertungVerpflegung.Name = "AuswertungVerpflegung"
        Me.AuswertungVerpflegung.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungVerpflegung.Size = New System.Drawing.Size(81, 17)
        Me.AuswertungVerpflegung.TabIndex = 190
        Me.AuswertungVerpflegung.Text = "0,00"
        Me.AuswertungVerpflegung.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(8, 164)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(136, 17)
        Me.Label31.TabIndex = 189
        Me.Label31.Text = "Pauschale Verpflegung"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(8, 402)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(121, 17)
        Me.Label49.TabIndex = 188
        Me.Label49.Text = "geldwerter Vorteil"
        '
        'geldwerterVorteil
        '
        Me.geldwerterVorteil.BackColor = System.Drawing.Color.White
        Me.geldwerterVorteil.Cursor = System.Windows.Forms.Cursors.Default
        Me.geldwerterVorteil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.geldwerterVorteil.Location = New System.Drawing.Point(156, 402)
        Me.geldwerterVorteil.Name = "geldwerterVorteil"
        Me.geldwerterVorteil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.geldwerterVorteil.Size = New System.Drawing.Size(81, 17)
        Me.geldwerterVorteil.TabIndex = 187
        Me.geldwerterVorteil.Text = "0,00"
        Me.geldwerterVorteil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AuswertungAuszahlungsbetrag
        '
        Me.AuswertungAuszahlungsbetrag.BackColor = System.Drawing.Color.White
        Me.AuswertungAuszahlungsbetrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungAuszahlungsbetrag.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuswertungAuszahlungsbetrag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AuswertungAuszahlungsbetrag.Location = New System.Drawing.Point(142, 376)
        Me.AuswertungAuszahlungsbetrag.Name = "AuswertungAuszahlungsbetrag"
        Me.AuswertungAuszahlungsbetrag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungAuszahlungsbetrag.Size = New System.Drawing.Size(94, 18)
        Me.AuswertungAuszahlungsbetrag.TabIndex = 186
        Me.AuswertungAuszahlungsbetrag.Text = "0,00"
        Me.AuswertungAuszahlungsbetrag.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(8, 376)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(121, 17)
        Me.Label40.TabIndex = 185
        Me.Label40.Text = "Auszahlungsbetrag"
        '
        'AuswertungSachbezüge
        '
        Me.AuswertungSachbezüge.BackColor = System.Drawing.Color.White
        Me.AuswertungSachbezüge.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungSachbezüge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AuswertungSachbezüge.Location = New System.Drawing.Point(156, 343)
        Me.AuswertungSachbezüge.Name = "AuswertungSachbezüge"
        Me.AuswertungSachbezüge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungSachbezüge.Size = New System.Drawing.Size(81, 18)
        Me.AuswertungSachbezüge.TabIndex = 184
        Me.AuswertungSachbezüge.Text = "0,00"
        Me.AuswertungSachbezüge.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(8, 343)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(136, 18)
        Me.Label41.TabIndex = 183
        Me.Label41.Text = "verrechnete Sachbezüge"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(8, 326)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(128, 17)
        Me.Label38.TabIndex = 182
        Me.Label38.Text = "Zahlungsarten dienstlich"
        '
        'AuswertungVorschuss
        '
        Me.AuswertungVorschuss.BackColor = System.Drawing.Color.White
        Me.AuswertungVorschuss.Cursor = System.Windows.Forms.Cursors.Default
        Me.AuswertungVorschuss.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AuswertungVorschuss.Location = New System.Drawing.Point(156, 309)
        Me.AuswertungVorschuss.Name = "AuswertungVorschuss"
        Me.AuswertungVorschuss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AuswertungVorschuss.Size = New System.Drawing.Size(81, 18)
        Me.AuswertungVorschuss.TabIndex = 181
        Me.AuswertungVorschuss.Text = "0,00"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub

End Class
