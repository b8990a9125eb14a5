Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip28 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip29 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip30 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem30 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip33 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip34 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip35 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem35 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip36 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem36 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem50 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        ToolTipTitleItem21.Text = "Automatisches Backup"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Datenbank sichern und Einstellungen für automatische Sicherung vornehmen."
        ToolTipTitleItem22.Appearance.Image = My.Resources.Resources.Database_Save16
        ToolTipTitleItem22.Appearance.Options.UseImage = True
        ToolTipTitleItem22.Image = My.Resources.Resources.Database_Save16
        ToolTipTitleItem22.LeftIndent = 6
        SuperToolTip21.Items.Add(ToolTipTitleItem21)
        SuperToolTip21.Items.Add(ToolTipItem21)
        SuperToolTip21.Items.Add(ToolTipTitleItem22)
        Me.BarButton_einstell_backup.SuperTip = SuperToolTip21
        '
        'BarButton_Einstell_admin
        '
        Me.BarButton_Einstell_admin.Caption = "Benutzer verwalten"
        Me.BarButton_Einstell_admin.Glyph = My.Resources.Resources.ManGreenPassword16
        Me.BarButton_Einstell_admin.Id = 33
        Me.BarButton_Einstell_admin.LargeGlyph = My.Resources.Resources.ManGreenPassword32
        Me.BarButton_Einstell_admin.Name = "BarButton_Einstell_admin"
        ToolTipTitleItem23.Text = "Benutzerverwaltung"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Benutzer bearbeiten und Rechte verwalten."
        ToolTipTitleItem24.Appearance.Image = My.Resources.Resources.user_security
        ToolTipTitleItem24.Appearance.Options.UseImage = True
        ToolTipTitleItem24.Image = My.Resources.Resources.user_security
        ToolTipTitleItem24.LeftIndent = 6
        SuperToolTip22.Items.Add(ToolTipTitleItem23)
        SuperToolTip22.Items.Add(ToolTipItem22)
        SuperToolTip22.Items.Add(ToolTipTitleItem24)
        Me.BarButton_Einstell_admin.SuperTip = SuperToolTip22
        '
        'Bar_Einstellungen
        '
        Me.Bar_Einstellungen.Caption = "&Einstellungen"
        Me.Bar_Einstellungen.Id = 14
        Me.Bar_Einstellungen.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_mini), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_xbutton), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_design), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_desktop), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSub_Einstell_pauschalen, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1, True)})
        Me.Bar_Einstellungen.Name = "Bar_Einstellungen"
        '
        'BarButton_Einstell_mini
        '
        Me.BarButton_Einstell_mini.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButton_Einstell_mini.Caption = "Zu Symbol minimieren"
        Me.BarButton_Einstell_mini.CloseSubMenuOnClick = False
        Me.BarButton_Einstell_mini.Id = 31
        Me.BarButton_Einstell_mini.Name = "BarButton_Einstell_mini"
        Me.BarButton_Einstell_mini.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarButton_Einstell_design
        '
        Me.BarButton_Einstell_design.Caption = "Programmdesign..."
        Me.BarButton_Einstell_design.Glyph = My.Resources.Resources.image_paint
        Me.BarButton_Einstell_design.Id = 69
        Me.BarButton_Einstell_design.Name = "BarButton_Einstell_design"
        Me.BarButton_Einstell_design.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'BarSub_Einstell_pauschalen
        '
        Me.BarSub_Einstell_pauschalen.Caption = "Pauschalen"
        Me.BarSub_Einstell_pauschalen.Id = 37
        Me.BarSub_Einstell_pauschalen.Name = "BarSub_Einstell_pauschalen"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Administration"
        Me.BarSubItem1.Id = 76
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'Bar_Hilfe
        '
        Me.Bar_Hilfe.Caption = "&Hilfe"
        Me.Bar_Hilfe.Id = 15
        Me.Bar_Hilfe.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHilfeMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_support, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_fernbetreuung), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiFernwUpdate), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_firmasenden), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiProgrammfreiMenu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_fachinfo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCopyrightMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiHomepage, True)})
        Me.Bar_Hilfe.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.Bar_Hilfe.Name = "Bar_Hilfe"
        Me.Bar_Hilfe.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'bbiHilfeMenu
        '
        Me.bbiHilfeMenu.Caption = "Hilfe"
        Me.bbiHilfeMenu.Glyph = My.Resources.Resources.Help216
        Me.bbiHilfeMenu.Id = 90
        Me.bbiHilfeMenu.Name = "bbiHilfeMenu"
        '
        'BarButton_hilfe_support
        '
        Me.BarButton_hilfe_support.Caption = "Mailanfrage"
        Me.BarButton_hilfe_support.Glyph = My.Resources.Resources.Mail16
        Me.BarButton_hilfe_support.Id = 81
        Me.BarButton_hilfe_support.LargeGlyph = My.Resources.Resources.Mail32
        Me.BarButton_hilfe_support.Name = "BarButton_hilfe_support"
        ToolTipTitleItem25.Text = "Mailanfrage..."
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Anfrage oder Verbesserungsvorschlag per E-Mail an Support senden."
        SuperToolTip23.Items.Add(ToolTipTitleItem25)
        SuperToolTip23.Items.Add(ToolTipItem23)
        Me.BarButton_hilfe_support.SuperTip = SuperToolTip23
        '
        'BarButton_hilfe_fernbetreuung
        '
        Me.BarButton_hilfe_fernbetreuung.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButton_hilfe_fernbetreuung.Caption = "Fernwartung"
        Me.BarButton_hilfe_fernbetreuung.DropDownControl = Me.PopupMenuFW
        Me.BarButton_hilfe_fernbetreuung.Glyph = My.Resources.Resources.monitor
        Me.BarButton_hilfe_fernbetreuung.Id = 107
        Me.BarButton_hilfe_fernbetreuung.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.BarButton_hilfe_fernbetreuung.LargeGlyph = My.Resources.Resources.Monitor28
        Me.BarButton_hilfe_fernbetreuung.Name = "BarButton_hilfe_fernbetreuung"
        ToolTipTitleItem26.Text = "Fernwartung"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Unterstützung per Fernbetreuung aufrufen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem27.LeftIndent = 6
        ToolTipTitleItem27.Text = "F12" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        SuperToolTip24.Items.Add(ToolTipTitleItem26)
        SuperToolTip24.Items.Add(ToolTipItem24)
        SuperToolTip24.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip24.Items.Add(ToolTipTitleItem27)
        Me.BarButton_hilfe_fernbetreuung.SuperTip = SuperToolTip24
        '
        'PopupMenuFW
        '
        Me.PopupMenuFW.ItemLinks.Add(Me.bbiFernwUpdate)
        Me.PopupMenuFW.Name = "PopupMenuFW"
        Me.PopupMenuFW.Ribbon = Me.RibbonControl1
        '
        'bbiFernwUpdate
        '
        Me.bbiFernwUpdate.Caption = "Fernwartungstool aktualisieren"
        Me.bbiFernwUpdate.Glyph = My.Resources.Resources.Import_HTML16
        Me.bbiFernwUpdate.Id = 94
        Me.bbiFernwUpdate.Name = "bbiFernwUpdate"
        '
        'RibbonControl1
        '
        Me.RibbonControl1.ApplicationButtonAccessibleName = "AppBtn"
        Me.RibbonControl1.ApplicationButtonDropDownControl = Me.AppMenu
        Me.RibbonControl1.ApplicationCaption = "solvero Reisekosten 2022"
        Me.RibbonControl1.ApplicationIcon = My.Resources.Resources.RKIcon
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarLargeButton_neuereise2, Me.BarLargeButton_Open2, Me.BarLargeButton_Copy2, Me.BarLargeButton_delete2, Me.BarButtonItem3, Me.BarLargeButton_print2, Me.BarLargeButton_PrintAll2, Me.BarLargeButton_exit2, Me.BarButtonItem_neuereise2, Me.BarButtonItem_Open2, Me.AppMenu_btnBeenden, Me.btnMain, Me.AuswahlMonatMinus1, Me.AuswahlHeute1, Me.Auswahl_Vor, Me.Auswahl_Heute, Me.BarStaticItem1, Me.Auswahl_Undo, Me.BarListItem1, Me.AuswahlDatum1, Me.AuswahlAlleMonate1, Me.AuswahlMonatPlus, Me.BarLargeButton_reload, Me.BarButton_stamm_firma, Me.Bar_Datei, Me.BarButton_Dat_neu, Me.BarButton_Dat_open, Me.BarButton_Dat_saveas, Me.BarLinkContainer_Dat_lastprojects, Me.BarButton_Dat_close, Me.Bar_Reise, Me.Bar_Stammdaten, Me.Bar_Extras, Me.Bar_Einstellungen, Me.Bar_Hilfe, Me.BarButton_Rei_neu, Me.BarButton_Rei_delete, Me.BarButton_Rei_save, Me.BarButton_Rei_print, Me.BarButton_Rei_Import, Me.BarButton_Rei_export, Me.BarButton_stamm_mitarb, Me.BarButton_stamm_kfz, Me.BarButton_stamm_beleg, Me.BarButton_stamm_zahlung, Me.BarButton_Extras_ueber, Me.BarButton_Einstell_mini, Me.BarButton_Einstell_xbutton, Me.BarButton_Einstell_admin, Me.BarButton_Einstell_psch, Me.BarButton_Einstell_import, Me.BarButton_Einstell_export, Me.BarSub_Einstell_pauschalen, Me.BarButton_psch_fahrtkosten, Me.BarButton_psch_verpflegung, Me.BarButton_psch_übernacht, Me.BarButton_psch_sachbezuege, Me.BarButton_hilfe_freischalten, Me.BarButton_hilfe_homepage, Me.BarButton_hilfe_ueber, Me.BarLargeButton_delete, Me.BarLargeButton_print, Me.BarLargeButton_PrintAll, Me.BarLargeButton_exit, Me.Bar_Kontierung, Me.BarButton_Kont_kont, Me.BarButton_Kont_bearbeiten, Me.BarButton_last1, Me.BarButton_last2, Me.BarButton_last3, Me.BarButton_last4, Me.StatusText, Me.StatusDatum, Me.StatusZeit, Me.BarButton_Einstell_design, Me.BarButton_Einstell_desktop, Me.BarLargeButton_Open, Me.BarButton_hilfe_hilfe, Me.BarButton_stamm_zielorte, Me.BarButton_Rei_printone, Me.BarSubItem1, Me.BarButton_einstell_backup, Me.BarButton_einstell_repair, Me.BarButton_einstell_path, Me.BarButton_hilfe_fachinfo, Me.BarButton_hilfe_support, Me.BarButton_hilfe_updates, Me.BarButton_hilfe_updates_auto, Me.StatusButton, Me.StatusLogin, Me.BarButton_Hilfe_Login, Me.BarStatic_firmenname, Me.BarButton_OpenFirma2, Me.BarButton_Login2, Me.BarButton_monatminus, Me.BarButton_heute, Me.BarEdit_datum, Me.BarButton_monatplus, Me.BarButton_allemonate, Me.Bar_Monatsabschluss, Me.BarButton_Mo_ausführen, Me.BarButton_Mo_zurücksetzen, Me.BarButton_stamm_startorte, Me.BarButton_stamm_entfernung, Me.BarButton_hilfe_fernbetreuung, Me.BarButton_rei_exportftp, Me.BarSub_Online, Me.BarButton_ftp_browser, Me.BarButton_ftp_einstellungen, Me.BarButton_hilfe_firmasenden, Me.BarButton_Rei_Copy, Me.BarLargeButton_Copy, Me.BarButton_stamm_Fremdwa, Me.BarButton_stamm_Kurse, Me.BarButtonDirektDruck, Me.AbschlussText, Me.bbiReisendeAusw, Me.bbiMonatsuebersichtMenu, Me.bbiMitarbeiterMenu, Me.bbiBenutzerverwaltungMenu, Me.bbiHilfeMenu, Me.bbiCopyrightMenu, Me.bbiProgrammfreiMenu, Me.bbiHomepage, Me.bbiFernwUpdate, Me.bbiZahlStatus, Me.bbiAlle, Me.bbiBezahlt, Me.bbiOffen, Me.bbiHilfeUpdate, Me.bbiKostenstelle1, Me.bbiKostenstelle2, Me.bbiVersInfo, Me.bbiUpdate, Me.bbiDatenbankExport, Me.bbiDatenbankImport, Me.bbiAutoNummer, Me.bbiExportVMA, Me.bbiExportCloud, Me.bbiCloudInfos})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 243
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage_Start, Me.RibbonPage_Stammdaten, Me.RibbonPage_Datenaustausch, Me.RibbonPage_Verwaltung, Me.RibbonPage_Hilfe})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemTextEdit4, Me.MitarbeiterBarEditEdit, Me.RepositoryItemTextEdit5, Me.RepositoryItemPictureEdit1, Me.RepositoryItemButtonEdit2, Me.RepositoryItemCheckEdit4, Me.RepositoryItemCheckedComboBoxEdit1, Me.RepositoryItemButtonEdit3, Me.RepositoryItemComboBox1, Me.RepositoryItemMemoEdit1})
        Me.RibbonControl1.SelectedPage = Me.RibbonPage_Start
        Me.RibbonControl1.Size = New System.Drawing.Size(1112, 148)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.BarStatic_firmenname)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.BarButton_OpenFirma2)
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.BarButton_Hilfe_Login)
        '
        'AppMenu
        '
        Me.AppMenu.BottomPaneControlContainer = Nothing
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Dat_neu)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_stamm_firma)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Dat_open, True)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Dat_saveas)
        Me.AppMenu.ItemLinks.Add(Me.Bar_Reise, True)
        Me.AppMenu.ItemLinks.Add(Me.Bar_Stammdaten)
        Me.AppMenu.ItemLinks.Add(Me.BarSub_Online)
        Me.AppMenu.ItemLinks.Add(Me.Bar_Kontierung)
        Me.AppMenu.ItemLinks.Add(Me.Bar_Hilfe)
        Me.AppMenu.ItemLinks.Add(Me.BarLargeButton_reload, True)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Hilfe_Login)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Einstell_xbutton, True)
        Me.AppMenu.ItemLinks.Add(Me.BarButton_Einstell_desktop)
        Me.AppMenu.ItemLinks.Add(Me.AppMenu_btnBeenden, True)
        Me.AppMenu.MenuAppearance.Menu.Options.UseTextOptions = True
        Me.AppMenu.MenuAppearance.Menu.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.AppMenu.MenuAppearance.MenuBar.Options.UseTextOptions = True
        Me.AppMenu.MenuAppearance.MenuBar.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.AppMenu.MenuAppearance.SideStrip.Options.UseTextOptions = True
        Me.AppMenu.MenuAppearance.SideStrip.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.AppMenu.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.AppMenu.Name = "AppMenu"
        Me.AppMenu.Ribbon = Me.RibbonControl1
        Me.AppMenu.RightPaneControlContainer = Nothing
        '
        'AppMenu_btnBeenden
        '
        Me.AppMenu_btnBeenden.Caption = "&Beenden"
        Me.AppMenu_btnBeenden.Glyph = My.Resources.Resources.Close_Button16
        Me.AppMenu_btnBeenden.Id = 14
        Me.AppMenu_btnBeenden.Name = "AppMenu_btnBeenden"
        '
        'BarLargeButton_neuereise2
        '
        Me.BarLargeButton_neuereise2.Caption = "Neu"
        Me.BarLargeButton_neuereise2.Description = "Neue Reise anlegen"
        Me.BarLargeButton_neuereise2.Glyph = My.Resources.Resources.new1
        Me.BarLargeButton_neuereise2.Id = 0
        Me.BarLargeButton_neuereise2.LargeGlyph = My.Resources.Resources.NewGr
        Me.BarLargeButton_neuereise2.Name = "BarLargeButton_neuereise2"
        ToolTipTitleItem28.Text = "Neue Reise"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Eine neue Reise anlegen"
        ToolTipTitleItem29.Appearance.Image = My.Resources.Resources._new
        ToolTipTitleItem29.Appearance.Options.UseImage = True
        ToolTipTitleItem29.Image = My.Resources.Resources._new
        ToolTipTitleItem29.LeftIndent = 6
        ToolTipTitleItem29.Text = "Strg+N"
        SuperToolTip25.Items.Add(ToolTipTitleItem28)
        SuperToolTip25.Items.Add(ToolTipItem25)
        SuperToolTip25.Items.Add(ToolTipTitleItem29)
        Me.BarLargeButton_neuereise2.SuperTip = SuperToolTip25
        '
        'BarLargeButton_Copy2
        '
        Me.BarLargeButton_Copy2.Caption = "Kopieren"
        Me.BarLargeButton_Copy2.Glyph = My.Resources.Resources.Copy_To
        Me.BarLargeButton_Copy2.Id = 2
        Me.BarLargeButton_Copy2.Name = "BarLargeButton_Copy2"
        ToolTipTitleItem30.Text = "Kopieren"
        ToolTipItem26.LeftIndent = 6
        ToolTipItem26.Text = "Ausgewählte Reise kopieren"
        ToolTipTitleItem31.Appearance.Image = My.Resources.Resources.Copy_To
        ToolTipTitleItem31.Appearance.Options.UseImage = True
        ToolTipTitleItem31.Image = My.Resources.Resources.Copy_To
        ToolTipTitleItem31.LeftIndent = 6
        SuperToolTip26.Items.Add(ToolTipTitleItem30)
        SuperToolTip26.Items.Add(ToolTipItem26)
        SuperToolTip26.Items.Add(ToolTipTitleItem31)
        Me.BarLargeButton_Copy2.SuperTip = SuperToolTip26
        '
        'BarLargeButton_delete2
        '
        Me.BarLargeButton_delete2.Caption = "Löschen"
        Me.BarLargeButton_delete2.Glyph = My.Resources.Resources.delete
        Me.BarLargeButton_delete2.Id = 3
        Me.BarLargeButton_delete2.Name = "BarLargeButton_delete2"
        ToolTipTitleItem32.Text = "Löschen"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = "Ausgewählte Reise löschen"
        ToolTipTitleItem33.Appearance.Image = My.Resources.Resources.delete
        ToolTipTitleItem33.Appearance.Options.UseImage = True
        ToolTipTitleItem33.Image = My.Resources.Resources.delete
        ToolTipTitleItem33.LeftIndent = 6
        SuperToolTip27.Items.Add(ToolTipTitleItem32)
        SuperToolTip27.Items.Add(ToolTipItem27)
        SuperToolTip27.Items.Add(ToolTipTitleItem33)
        Me.BarLargeButton_delete2.SuperTip = SuperToolTip27
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "BarButtonItem3"
        Me.BarButtonItem3.Id = 5
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarLargeButton_PrintAll2
        '
        Me.BarLargeButton_PrintAll2.Caption = "Vorschau"
        Me.BarLargeButton_PrintAll2.Glyph = My.Resources.Resources.preview
        Me.BarLargeButton_PrintAll2.Id = 7
        Me.BarLargeButton_PrintAll2.Name = "BarLargeButton_PrintAll2"
        ToolTipTitleItem34.Text = "Vorschau"
        ToolTipItem28.LeftIndent = 6
        ToolTipItem28.Text = "Vorschau der Reisekostenabrechnung anzeigen"
        ToolTipTitleItem35.Appearance.Image = My.Resources.Resources.preview
        ToolTipTitleItem35.Appearance.Options.UseImage = True
        ToolTipTitleItem35.Image = My.Resources.Resources.preview
        ToolTipTitleItem35.LeftIndent = 6
        ToolTipTitleItem35.Text = "Strg+A"
        SuperToolTip28.Items.Add(ToolTipTitleItem34)
        SuperToolTip28.Items.Add(ToolTipItem28)
        SuperToolTip28.Items.Add(ToolTipTitleItem35)
        Me.BarLargeButton_PrintAll2.SuperTip = SuperToolTip28
        '
        'BarButtonItem_neuereise2
        '
        Me.BarButtonItem_neuereise2.Caption = "Neue Reise"
        Me.BarButtonItem_neuereise2.Glyph = My.Resources.Resources._new
        Me.BarButtonItem_neuereise2.Id = 9
        Me.BarButtonItem_neuereise2.Name = "BarButtonItem_neuereise2"
        Me.BarButtonItem_neuereise2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem36.Text = "Neue Reise"
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Eine neue Reise anlegen"
        ToolTipTitleItem37.Appearance.Image = My.Resources.Resources._new
        ToolTipTitleItem37.Appearance.Options.UseImage = True
        ToolTipTitleItem37.Image = My.Resources.Resources._new
        ToolTipTitleItem37.LeftIndent = 6
        SuperToolTip29.Items.Add(ToolTipTitleItem36)
        SuperToolTip29.Items.Add(ToolTipItem29)
        SuperToolTip29.Items.Add(ToolTipTitleItem37)
        Me.BarButtonItem_neuereise2.SuperTip = SuperToolTip29
        '
        'BarButtonItem_Open2
        '
        Me.BarButtonItem_Open2.Caption = "Öffnen"
        Me.BarButtonItem_Open2.Glyph = My.Resources.Resources.open
        Me.BarButtonItem_Open2.Id = 10
        Me.BarButtonItem_Open2.Name = "BarButtonItem_Open2"
        Me.BarButtonItem_Open2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem38.Text = "Öffnen"
        ToolTipItem30.LeftIndent = 6
        ToolTipItem30.Text = "Ausgewählte Reise öffnen"
        ToolTipTitleItem39.Appearance.Image = My.Resources.Resources.open
        ToolTipTitleItem39.Appearance.Options.UseImage = True
        ToolTipTitleItem39.Image = My.Resources.Resources.open
        ToolTipTitleItem39.LeftIndent = 6
        SuperToolTip30.Items.Add(ToolTipTitleItem38)
        SuperToolTip30.Items.Add(ToolTipItem30)
        SuperToolTip30.Items.Add(ToolTipTitleItem39)
        Me.BarButtonItem_Open2.SuperTip = SuperToolTip30
        '
        'btnMain
        '
        Me.btnMain.Caption = "Haupmenü"
        Me.btnMain.Id = 15
        Me.btnMain.Name = "btnMain"
        '
        'AuswahlMonatMinus1
        '
        Me.AuswahlMonatMinus1.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.AuswahlMonatMinus1.Glyph = My.Resources.Resources.back
        Me.AuswahlMonatMinus1.Id = 24
        Me.AuswahlMonatMinus1.Name = "AuswahlMonatMinus1"
        ToolTipTitleItem40.Text = "zurück"
        ToolTipItem31.LeftIndent = 6
        ToolTipItem31.Text = "Einen Monat zurückblättern."
        ToolTipTitleItem41.Appearance.Image = My.Resources.Resources.back
        ToolTipTitleItem41.Appearance.Options.UseImage = True
        ToolTipTitleItem41.Image = My.Resources.Resources.back
        ToolTipTitleItem41.LeftIndent = 6
        SuperToolTip31.Items.Add(ToolTipTitleItem40)
        SuperToolTip31.Items.Add(ToolTipItem31)
        SuperToolTip31.Items.Add(ToolTipTitleItem41)
        Me.AuswahlMonatMinus1.SuperTip = SuperToolTip31
        '
        'AuswahlHeute1
        '
        Me.AuswahlHeute1.Caption = "Heute"
        Me.AuswahlHeute1.GroupIndex = 1
        Me.AuswahlHeute1.Id = 25
        Me.AuswahlHeute1.Name = "AuswahlHeute1"
        ToolTipTitleItem42.Text = "Heute"
        ToolTipItem32.LeftIndent = 6
        ToolTipItem32.Text = "Aktuellen Monat anzeigen."
        SuperToolTip32.Items.Add(ToolTipTitleItem42)
        SuperToolTip32.Items.Add(ToolTipItem32)
        Me.AuswahlHeute1.SuperTip = SuperToolTip32
        '
        'Auswahl_Vor
        '
        Me.Auswahl_Vor.Glyph = My.Resources.Resources.back
        Me.Auswahl_Vor.Id = 31
        Me.Auswahl_Vor.Name = "Auswahl_Vor"
        '
        'Auswahl_Heute
        '
        Me.Auswahl_Heute.Caption = "Heute"
        Me.Auswahl_Heute.Id = 32
        Me.Auswahl_Heute.Name = "Auswahl_Heute"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "__.___"
        Me.BarStaticItem1.Id = 33
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'Auswahl_Undo
        '
        Me.Auswahl_Undo.Glyph = My.Resources.Resources.undo_16
        Me.Auswahl_Undo.Id = 34
        Me.Auswahl_Undo.Name = "Auswahl_Undo"
        '
        'BarListItem1
        '
        Me.BarListItem1.Caption = "BarListItem1"
        Me.BarListItem1.Id = 35
        Me.BarListItem1.Name = "BarListItem1"
        '
        'AuswahlDatum1
        '
        Me.AuswahlDatum1.Edit = Me.RepositoryItemTextEdit5
        Me.AuswahlDatum1.Id = 39
        Me.AuswahlDatum1.Name = "AuswahlDatum1"
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.DisplayFormat.FormatString = "MM.yyyy"
        Me.RepositoryItemTextEdit5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemTextEdit5.EditFormat.FormatString = "MM.yyyy"
        Me.RepositoryItemTextEdit5.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemTextEdit5.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.RepositoryItemTextEdit5.Mask.EditMask = "MM.yyyy"
        Me.RepositoryItemTextEdit5.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        Me.RepositoryItemTextEdit5.NullText = "__.____"
        Me.RepositoryItemTextEdit5.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton})
        '
        'AuswahlAlleMonate1
        '
        Me.AuswahlAlleMonate1.Caption = "Auswahl zurücksetzen"
        Me.AuswahlAlleMonate1.Glyph = My.Resources.Resources.undo_16
        Me.AuswahlAlleMonate1.Id = 40
        Me.AuswahlAlleMonate1.Name = "AuswahlAlleMonate1"
        ToolTipTitleItem43.Text = "Auswahl zurücksetzen"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Alle Monate anzeigen."
        ToolTipTitleItem44.Appearance.Image = My.Resources.Resources.undo_16
        ToolTipTitleItem44.Appearance.Options.UseImage = True
        ToolTipTitleItem44.Image = My.Resources.Resources.undo_16
        ToolTipTitleItem44.LeftIndent = 6
        SuperToolTip33.Items.Add(ToolTipTitleItem43)
        SuperToolTip33.Items.Add(ToolTipItem33)
        SuperToolTip33.Items.Add(ToolTipTitleItem44)
        Me.AuswahlAlleMonate1.SuperTip = SuperToolTip33
        '
        'AuswahlMonatPlus
        '
        Me.AuswahlMonatPlus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.AuswahlMonatPlus.Glyph = My.Resources.Resources.forward
        Me.AuswahlMonatPlus.Id = 41
        Me.AuswahlMonatPlus.Name = "AuswahlMonatPlus"
        ToolTipTitleItem45.Text = "vor"
        ToolTipItem34.LeftIndent = 6
        ToolTipItem34.Text = "Einen Monat weiterblättern"
        ToolTipTitleItem46.Appearance.Image = My.Resources.Resources.forward
        ToolTipTitleItem46.Appearance.Options.UseImage = True
        ToolTipTitleItem46.Image = My.Resources.Resources.forward
        ToolTipTitleItem46.LeftIndent = 6
        SuperToolTip34.Items.Add(ToolTipTitleItem45)
        SuperToolTip34.Items.Add(ToolTipItem34)
        SuperToolTip34.Items.Add(ToolTipTitleItem46)
        Me.AuswahlMonatPlus.SuperTip = SuperToolTip34
        '
        'BarLinkContainer_Dat_lastprojects
        '
        Me.BarLinkContainer_Dat_lastprojects.Caption = "Zuletzt"
        Me.BarLinkContainer_Dat_lastprojects.Id = 9
        Me.BarLinkContainer_Dat_lastprojects.Name = "BarLinkContainer_Dat_lastprojects"
        '
        'BarButton_Rei_save
        '
        Me.BarButton_Rei_save.Caption = "Speichern"
        Me.BarButton_Rei_save.Id = 18
        Me.BarButton_Rei_save.Name = "BarButton_Rei_save"
        '
        'BarButton_Einstell_psch
        '
        Me.BarButton_Einstell_psch.Caption = "Pauschalen"
        Me.BarButton_Einstell_psch.Id = 34
        Me.BarButton_Einstell_psch.Name = "BarButton_Einstell_psch"
        '
        'BarButton_hilfe_freischalten
        '
        Me.BarButton_hilfe_freischalten.Caption = "Programm- freischaltung"
        Me.BarButton_hilfe_freischalten.Glyph = My.Resources.Resources.unlock
        Me.BarButton_hilfe_freischalten.Id = 42
        Me.BarButton_hilfe_freischalten.LargeGlyph = My.Resources.Resources.Unlock32
        Me.BarButton_hilfe_freischalten.Name = "BarButton_hilfe_freischalten"
        '
        'BarButton_hilfe_homepage
        '
        Me.BarButton_hilfe_homepage.Caption = "Homepage"
        Me.BarButton_hilfe_homepage.Glyph = My.Resources.Resources.Home16
        Me.BarButton_hilfe_homepage.Id = 43
        Me.BarButton_hilfe_homepage.LargeGlyph = My.Resources.Resources.Home32
        Me.BarButton_hilfe_homepage.Name = "BarButton_hilfe_homepage"
        '
        'BarButton_hilfe_ueber
        '
        Me.BarButton_hilfe_ueber.Caption = "Copyright"
        Me.BarButton_hilfe_ueber.Glyph = My.Resources.Resources.Information16
        Me.BarButton_hilfe_ueber.Id = 44
        Me.BarButton_hilfe_ueber.LargeGlyph = My.Resources.Resources.Information32
        Me.BarButton_hilfe_ueber.Name = "BarButton_hilfe_ueber"
        '
        'BarLargeButton_delete
        '
        Me.BarLargeButton_delete.Caption = "Löschen"
        Me.BarLargeButton_delete.Description = "Löschen"
        Me.BarLargeButton_delete.Glyph = My.Resources.Resources.delete1
        Me.BarLargeButton_delete.Hint = "Aktuelle Reise löschen"
        Me.BarLargeButton_delete.Id = 46
        Me.BarLargeButton_delete.Name = "BarLargeButton_delete"
        Me.BarLargeButton_delete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarLargeButton_print
        '
        Me.BarLargeButton_print.Caption = "Abrechnung drucken"
        Me.BarLargeButton_print.Glyph = My.Resources.Resources.print_2
        Me.BarLargeButton_print.Hint = "Reisekostenabrechnung drucken"
        Me.BarLargeButton_print.Id = 48
        Me.BarLargeButton_print.Name = "BarLargeButton_print"
        Me.BarLargeButton_print.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarLargeButton_PrintAll
        '
        Me.BarLargeButton_PrintAll.Caption = "Vorschau"
        Me.BarLargeButton_PrintAll.Glyph = My.Resources.Resources.preview
        Me.BarLargeButton_PrintAll.Hint = "Reisekostenabrechnung inkl. Anlagen drucken"
        Me.BarLargeButton_PrintAll.Id = 50
        Me.BarLargeButton_PrintAll.Name = "BarLargeButton_PrintAll"
        Me.BarLargeButton_PrintAll.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarLargeButton_exit
        '
        Me.BarLargeButton_exit.Caption = "Beenden"
        Me.BarLargeButton_exit.Glyph = My.Resources.Resources._exit
        Me.BarLargeButton_exit.Hint = "Programm beenden"
        Me.BarLargeButton_exit.Id = 52
        Me.BarLargeButton_exit.Name = "BarLargeButton_exit"
        Me.BarLargeButton_exit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'StatusText
        '
        Me.StatusText.Caption = "Status"
        Me.StatusText.Id = 63
        Me.StatusText.Name = "StatusText"
        Me.StatusText.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'StatusDatum
        '
        Me.StatusDatum.Caption = "Datum"
        Me.StatusDatum.Id = 64
        Me.StatusDatum.Name = "StatusDatum"
        Me.StatusDatum.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'StatusZeit
        '
        Me.StatusZeit.Caption = "Zeit"
        Me.StatusZeit.Id = 65
        Me.StatusZeit.Name = "StatusZeit"
        Me.StatusZeit.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarLargeButton_Open
        '
        Me.BarLargeButton_Open.Caption = "Öffnen"
        Me.BarLargeButton_Open.Glyph = My.Resources.Resources.open
        Me.BarLargeButton_Open.Hint = "Reise in der Detailansicht öffnen"
        Me.BarLargeButton_Open.Id = 71
        Me.BarLargeButton_Open.Name = "BarLargeButton_Open"
        Me.BarLargeButton_Open.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'BarButton_hilfe_hilfe
        '
        Me.BarButton_hilfe_hilfe.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButton_hilfe_hilfe.Caption = "Hilfe"
        Me.BarButton_hilfe_hilfe.DropDownControl = Me.PopupMenuHilfe
        Me.BarButton_hilfe_hilfe.Glyph = My.Resources.Resources.Help216
        Me.BarButton_hilfe_hilfe.Hint = "Hilfedatei aufrufen"
        Me.BarButton_hilfe_hilfe.Id = 72
        Me.BarButton_hilfe_hilfe.LargeGlyph = My.Resources.Resources.Help232
        Me.BarButton_hilfe_hilfe.Name = "BarButton_hilfe_hilfe"
        '
        'PopupMenuHilfe
        '
        Me.PopupMenuHilfe.ItemLinks.Add(Me.bbiHilfeUpdate)
        Me.PopupMenuHilfe.Name = "PopupMenuHilfe"
        Me.PopupMenuHilfe.Ribbon = Me.RibbonControl1
        '
        'bbiHilfeUpdate
        '
        Me.bbiHilfeUpdate.Caption = "Hilfe aktualisieren"
        Me.bbiHilfeUpdate.Glyph = My.Resources.Resources.Import_HTML16
        Me.bbiHilfeUpdate.Id = 123
        Me.bbiHilfeUpdate.Name = "bbiHilfeUpdate"
        '
        'BarButton_hilfe_fachinfo
        '
        Me.BarButton_hilfe_fachinfo.Caption = "Fachinformationen"
        Me.BarButton_hilfe_fachinfo.Id = 80
        Me.BarButton_hilfe_fachinfo.Name = "BarButton_hilfe_fachinfo"
        Me.BarButton_hilfe_fachinfo.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
        '
        'StatusButton
        '
        Me.StatusButton.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.StatusButton.Glyph = My.Resources.Resources.Information16
        Me.StatusButton.Id = 86
        Me.StatusButton.Name = "StatusButton"
        ToolTipTitleItem47.Text = "Pfad anzeigen"
        ToolTipItem35.LeftIndent = 6
        ToolTipItem35.Text = "Hier sehen Sie den Datenpfad."
        ToolTipTitleItem48.Appearance.Image = My.Resources.Resources.Information32
        ToolTipTitleItem48.Appearance.Options.UseImage = True
        ToolTipTitleItem48.Image = My.Resources.Resources.Information32
        ToolTipTitleItem48.LeftIndent = 6
        SuperToolTip35.Items.Add(ToolTipTitleItem47)
        SuperToolTip35.Items.Add(ToolTipItem35)
        SuperToolTip35.Items.Add(ToolTipTitleItem48)
        Me.StatusButton.SuperTip = SuperToolTip35
        '
        'StatusLogin
        '
        Me.StatusLogin.Caption = "StatusLogin"
        Me.StatusLogin.Id = 87
        Me.StatusLogin.Name = "StatusLogin"
        Me.StatusLogin.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStatic_firmenname
        '
        Me.BarStatic_firmenname.CanOpenEdit = False
        Me.BarStatic_firmenname.Caption = "Firma      "
        Me.BarStatic_firmenname.Edit = Me.RepTextFirma
        Me.BarStatic_firmenname.Id = 89
        Me.BarStatic_firmenname.Name = "BarStatic_firmenname"
        Me.BarStatic_firmenname.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.BarStatic_firmenname.Width = 300
        '
        'BarButton_OpenFirma2
        '
        Me.BarButton_OpenFirma2.Caption = "Datei öffnen"
        Me.BarButton_OpenFirma2.Glyph = My.Resources.Resources.Company_List16
        Me.BarButton_OpenFirma2.Hint = "Andere Datei öffnen"
        Me.BarButton_OpenFirma2.Id = 90
        Me.BarButton_OpenFirma2.Name = "BarButton_OpenFirma2"
        ToolTipTitleItem49.Text = "andere Firma öffnen"
        ToolTipItem36.LeftIndent = 6
        ToolTipItem36.Text = "Wechselt zu einer anderen Firma."
        ToolTipTitleItem50.Appearance.Image = My.Resources.Resources.Company_List28
        ToolTipTitleItem50.Appearance.Options.UseImage = True
        ToolTipTitleItem50.Image = My.Resources.Resources.Company_List28
        ToolTipTitleItem50.LeftIndent = 6
        ToolTipTitleItem50.Text = "Strg+O"
        SuperToolTip36.Items.Add(ToolTipTitleItem49)
        SuperToolTip36.Items.Add(ToolTipItem36)
        SuperToolTip36.Items.Add(ToolTipTitleItem50)
        Me.BarButton_OpenFirma2.SuperTip = SuperToolTip36
        '
        'BarButton_Login2
        '
        Me.BarButton_Login2.Caption = "Anwender wechseln"
        Me.BarButton_Login2.Glyph = My.Resources.Resources.user
        Me.BarButton_Login2.Hint = "Anderen Anwender anmelden"
        Me.BarButton_Login2.Id = 91
        Me.BarButton_Login2.Name = "BarButton_Login2"
    End Sub

End Class
