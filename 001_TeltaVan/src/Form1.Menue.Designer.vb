Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraReports
Imports System.Data.OleDb
Imports System.Configuration.Install
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Registrator
Imports DevExpress.Utils.Win
Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.col_Sachbezuege.OptionsColumn.AllowEdit = False
        Me.col_Sachbezuege.OptionsColumn.AllowFocus = False
        Me.col_BelegeDienstlich.Caption = "Zahlungsart dienstlich"
        Me.col_BelegeDienstlich.DisplayFormat.FormatString = "c"
        Me.col_BelegeDienstlich.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_BelegeDienstlich.FieldName = "BelegeDienstlich"
        Me.col_BelegeDienstlich.Name = "col_BelegeDienstlich"
        Me.col_BelegeDienstlich.OptionsColumn.AllowEdit = False
        Me.col_BelegeDienstlich.OptionsColumn.AllowFocus = False
        Me.col_Vorschuss.Caption = "Vorschüsse"
        Me.col_Vorschuss.DisplayFormat.FormatString = "c"
        Me.col_Vorschuss.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_Vorschuss.FieldName = "Vorschuss"
        Me.col_Vorschuss.Name = "col_Vorschuss"
        Me.col_Vorschuss.OptionsColumn.AllowEdit = False
        Me.col_Vorschuss.OptionsColumn.AllowFocus = False
        Me.col_GeldwerterVorteil.Caption = "Geldwerter Vorteil"
        Me.col_GeldwerterVorteil.DisplayFormat.FormatString = "c"
        Me.col_GeldwerterVorteil.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.col_GeldwerterVorteil.FieldName = "geldwerterVorteil"
        Me.col_GeldwerterVorteil.Name = "col_GeldwerterVorteil"
        Me.col_GeldwerterVorteil.OptionsColumn.AllowEdit = False
        Me.col_GeldwerterVorteil.OptionsColumn.AllowFocus = False
        Me.col_xBuchungsmonat.Caption = "Buchungsmonat"
        Me.col_xBuchungsmonat.DisplayFormat.FormatString = "yyyy/MM"
        Me.col_xBuchungsmonat.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.col_xBuchungsmonat.FieldName = "x_Buchungsmonat"
        Me.col_xBuchungsmonat.Name = "col_xBuchungsmonat"
        '
        'GridIcons
        '
        Me.GridIcons.ImageStream = CType(resources.GetObject("GridIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.GridIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.GridIcons.Images.SetKeyName(0, "Server-Secure.png")
        Me.GridIcons.Images.SetKeyName(1, "Database-Lock.png")
        Me.GridIcons.Images.SetKeyName(2, "Tab Sheetle-Lock.png")
        Me.GridIcons.Images.SetKeyName(3, "")
        Me.GridIcons.Images.SetKeyName(4, "")
        Me.GridIcons.Images.SetKeyName(5, "Pushpin-Green.png")
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'Bar_Datei
        '
        Me.Bar_Datei.Caption = "&Datei"
        Me.Bar_Datei.Id = 4
        Me.Bar_Datei.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Dat_neu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Dat_open, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_firma), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Dat_saveas), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Hilfe_Login), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_desktop, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_xbutton), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_last1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_last2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_last3), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_last4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Dat_close, True)})
        Me.Bar_Datei.Name = "Bar_Datei"
        '
        'BarButton_Dat_neu
        '
        Me.BarButton_Dat_neu.Caption = "Neue Firma"
        Me.BarButton_Dat_neu.Glyph = My.Resources.Resources.Company_New16
        Me.BarButton_Dat_neu.Id = 5
        Me.BarButton_Dat_neu.Name = "BarButton_Dat_neu"
        '
        'BarButton_Dat_open
        '
        Me.BarButton_Dat_open.Caption = "Firma öffnen"
        Me.BarButton_Dat_open.Glyph = My.Resources.Resources.Company_List16
        Me.BarButton_Dat_open.Id = 6
        Me.BarButton_Dat_open.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys))
        Me.BarButton_Dat_open.Name = "BarButton_Dat_open"
        Me.BarButton_Dat_open.ShortcutKeyDisplayString = "Strg + O"
        '
        'BarButton_stamm_firma
        '
        Me.BarButton_stamm_firma.Caption = "Firma bearbeiten"
        Me.BarButton_stamm_firma.Glyph = My.Resources.Resources.Company_Edit16
        Me.BarButton_stamm_firma.Id = 23
        Me.BarButton_stamm_firma.Name = "BarButton_stamm_firma"
        '
        'BarButton_Dat_saveas
        '
        Me.BarButton_Dat_saveas.Caption = "Firma speichern unter"
        Me.BarButton_Dat_saveas.Glyph = My.Resources.Resources.Save_As16
        Me.BarButton_Dat_saveas.Id = 8
        Me.BarButton_Dat_saveas.Name = "BarButton_Dat_saveas"
        '
        'BarButton_Hilfe_Login
        '
        Me.BarButton_Hilfe_Login.Caption = "Anwender wechseln"
        Me.BarButton_Hilfe_Login.Glyph = My.Resources.Resources.User16
        Me.BarButton_Hilfe_Login.Id = 88
        Me.BarButton_Hilfe_Login.Name = "BarButton_Hilfe_Login"
        ToolTipTitleItem1.Text = "Anwender wechseln"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Als anderer Anwender am Programm anmelden."
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.User16
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.User16
        ToolTipTitleItem2.LeftIndent = 6
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButton_Hilfe_Login.SuperTip = SuperToolTip1
        '
        'BarButton_Einstell_desktop
        '
        Me.BarButton_Einstell_desktop.Caption = "Firmenverknüpfung auf Desktop ablegen"
        Me.BarButton_Einstell_desktop.Glyph = My.Resources.Resources.Desktop16
        Me.BarButton_Einstell_desktop.Id = 70
        Me.BarButton_Einstell_desktop.Name = "BarButton_Einstell_desktop"
        '
        'BarButton_Einstell_xbutton
        '
        Me.BarButton_Einstell_xbutton.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButton_Einstell_xbutton.Caption = "Mit [X] Button minimieren"
        Me.BarButton_Einstell_xbutton.CloseSubMenuOnClick = False
        Me.BarButton_Einstell_xbutton.Id = 32
        Me.BarButton_Einstell_xbutton.Name = "BarButton_Einstell_xbutton"
        '
        'BarButton_last1
        '
        Me.BarButton_last1.Caption = "1"
        Me.BarButton_last1.Id = 58
        Me.BarButton_last1.Name = "BarButton_last1"
        Me.BarButton_last1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_last2
        '
        Me.BarButton_last2.Caption = "2"
        Me.BarButton_last2.Id = 59
        Me.BarButton_last2.Name = "BarButton_last2"
        Me.BarButton_last2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_last3
        '
        Me.BarButton_last3.Caption = "3"
        Me.BarButton_last3.Id = 60
        Me.BarButton_last3.Name = "BarButton_last3"
        Me.BarButton_last3.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_last4
        '
        Me.BarButton_last4.Caption = "4"
        Me.BarButton_last4.Id = 61
        Me.BarButton_last4.Name = "BarButton_last4"
        Me.BarButton_last4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_Dat_close
        '
        Me.BarButton_Dat_close.Caption = "Programm beenden"
        Me.BarButton_Dat_close.Id = 10
        Me.BarButton_Dat_close.Name = "BarButton_Dat_close"
        '
        'BarLargeButton_reload
        '
        Me.BarLargeButton_reload.Caption = "Datenbank aktualisieren"
        Me.BarLargeButton_reload.Glyph = My.Resources.Resources.refresh
        Me.BarLargeButton_reload.Hint = "Daten der aktuellen Firma erneuern"
        Me.BarLargeButton_reload.Id = 75
        Me.BarLargeButton_reload.Name = "BarLargeButton_reload"
        '
        'Bar_Reise
        '
        Me.Bar_Reise.Caption = "&Reisen"
        Me.Bar_Reise.Id = 11
        Me.Bar_Reise.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_neu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButton_Open2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_Copy), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_delete), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_printone, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_print), New DevExpress.XtraBars.LinkPersistInfo(Me.BarLargeButton_print2), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMonatsuebersichtMenu, True), New DevExpress.XtraBars.LinkPersistInfo(Me.Bar_Monatsabschluss)})
        Me.Bar_Reise.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.Bar_Reise.Name = "Bar_Reise"
        Me.Bar_Reise.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_Rei_neu
        '
        Me.BarButton_Rei_neu.Caption = "Neu"
        Me.BarButton_Rei_neu.Glyph = My.Resources.Resources._new
        Me.BarButton_Rei_neu.Id = 16
        Me.BarButton_Rei_neu.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys))
        Me.BarButton_Rei_neu.Name = "BarButton_Rei_neu"
        '
        'BarLargeButton_Open2
        '
        Me.BarLargeButton_Open2.Caption = "Öffnen"
        Me.BarLargeButton_Open2.Glyph = My.Resources.Resources.open
        Me.BarLargeButton_Open2.Id = 1
        Me.BarLargeButton_Open2.Name = "BarLargeButton_Open2"
        ToolTipTitleItem3.Text = "Öffnen"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Ausgwählte Reise öffnen"
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.open
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.open
        ToolTipTitleItem4.LeftIndent = 6
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarLargeButton_Open2.SuperTip = SuperToolTip2
        '
        'BarButton_Rei_Copy
        '
        Me.BarButton_Rei_Copy.Caption = "Kopieren"
        Me.BarButton_Rei_Copy.Glyph = My.Resources.Resources.Copy_To
        Me.BarButton_Rei_Copy.Id = 116
        Me.BarButton_Rei_Copy.Name = "BarButton_Rei_Copy"
        '
        'BarButton_Rei_delete
        '
        Me.BarButton_Rei_delete.Caption = "Löschen"
        Me.BarButton_Rei_delete.Glyph = My.Resources.Resources.delete
        Me.BarButton_Rei_delete.Id = 17
        Me.BarButton_Rei_delete.Name = "BarButton_Rei_delete"
        '
        'BarButton_Rei_printone
        '
        Me.BarButton_Rei_printone.Caption = "Drucken"
        Me.BarButton_Rei_printone.Glyph = My.Resources.Resources.print_2
        Me.BarButton_Rei_printone.Hint = "Reisekostenabrechnung drucken"
        Me.BarButton_Rei_printone.Id = 74
        Me.BarButton_Rei_printone.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.BarButton_Rei_printone.Name = "BarButton_Rei_printone"
        '
        'BarButton_Rei_print
        '
        Me.BarButton_Rei_print.Caption = "Vorschau"
        Me.BarButton_Rei_print.Glyph = My.Resources.Resources.preview
        Me.BarButton_Rei_print.Hint = "Reisekostenabrechnung inkl. Anlagen drucken"
        Me.BarButton_Rei_print.Id = 19
        Me.BarButton_Rei_print.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
        Me.BarButton_Rei_print.Name = "BarButton_Rei_print"
        '
        'BarLargeButton_print2
        '
        Me.BarLargeButton_print2.Caption = "Abrechnung"
        Me.BarLargeButton_print2.Glyph = My.Resources.Resources.PrintOptions16
        Me.BarLargeButton_print2.Id = 6
        Me.BarLargeButton_print2.Name = "BarLargeButton_print2"
        ToolTipTitleItem5.Text = "Abrechnung"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Auswahl der zu druckenden Elemente"
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.print_2
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.print_2
        ToolTipTitleItem6.LeftIndent = 6
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarLargeButton_print2.SuperTip = SuperToolTip3
        '
        'bbiMonatsuebersichtMenu
        '
        Me.bbiMonatsuebersichtMenu.Caption = "Monatsübersicht"
        Me.bbiMonatsuebersichtMenu.Glyph = My.Resources.Resources.PrintTitles16
        Me.bbiMonatsuebersichtMenu.Id = 87
        Me.bbiMonatsuebersichtMenu.Name = "bbiMonatsuebersichtMenu"
        '
        'Bar_Monatsabschluss
        '
        Me.Bar_Monatsabschluss.Caption = "&Monatsabschluss"
        Me.Bar_Monatsabschluss.Id = 102
        Me.Bar_Monatsabschluss.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Mo_ausführen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Mo_zurücksetzen)})
        Me.Bar_Monatsabschluss.Name = "Bar_Monatsabschluss"
        '
        'BarButton_Mo_ausführen
        '
        Me.BarButton_Mo_ausführen.Caption = "Abschluss durchführen"
        Me.BarButton_Mo_ausführen.Glyph = My.Resources.Resources.lock
        Me.BarButton_Mo_ausführen.Id = 103
        Me.BarButton_Mo_ausführen.Name = "BarButton_Mo_ausführen"
        ToolTipTitleItem7.Text = "Abschluss durchführen..."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Monatsabschluss durchführen."
        ToolTipTitleItem8.Appearance.Image = My.Resources.Resources.lock
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = My.Resources.Resources.lock
        ToolTipTitleItem8.LeftIndent = 6
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarButton_Mo_ausführen.SuperTip = SuperToolTip4
        '
        'BarButton_Mo_zurücksetzen
        '
        Me.BarButton_Mo_zurücksetzen.Caption = "Abschluss zurücksetzen"
        Me.BarButton_Mo_zurücksetzen.Glyph = My.Resources.Resources.unlock
        Me.BarButton_Mo_zurücksetzen.Id = 104
        Me.BarButton_Mo_zurücksetzen.Name = "BarButton_Mo_zurücksetzen"
        ToolTipTitleItem9.Text = "Abschluss zurücksetzen..."
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Monatsabschluss zurücksetzen."
        ToolTipTitleItem10.Appearance.Image = My.Resources.Resources.unlock
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = My.Resources.Resources.unlock
        ToolTipTitleItem10.LeftIndent = 6
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButton_Mo_zurücksetzen.SuperTip = SuperToolTip5
        '
        'BarButton_Extras_ueber
        '
        Me.BarButton_Extras_ueber.Caption = "Monatsübersicht"
        Me.BarButton_Extras_ueber.Description = "Monatsübersicht"
        Me.BarButton_Extras_ueber.Glyph = My.Resources.Resources.PrintTitles16
        Me.BarButton_Extras_ueber.Id = 28
        Me.BarButton_Extras_ueber.LargeGlyph = My.Resources.Resources.PrintTitles32
        Me.BarButton_Extras_ueber.Name = "BarButton_Extras_ueber"
        ToolTipTitleItem11.Text = "Monatsübersicht"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Reisekostenübersicht definieren und drucken."
        ToolTipTitleItem12.Appearance.Image = My.Resources.Resources.preview
        ToolTipTitleItem12.Appearance.Options.UseImage = True
        ToolTipTitleItem12.Image = My.Resources.Resources.preview
        ToolTipTitleItem12.LeftIndent = 6
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarButton_Extras_ueber.SuperTip = SuperToolTip6
        '
        'BarButton_Rei_Import
        '
        Me.BarButton_Rei_Import.Caption = "Import"
        Me.BarButton_Rei_Import.Glyph = My.Resources.Resources.import
        Me.BarButton_Rei_Import.Id = 21
        Me.BarButton_Rei_Import.Name = "BarButton_Rei_Import"
        ToolTipTitleItem13.Text = "Import"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Reisen importieren"
        ToolTipTitleItem14.Appearance.Image = My.Resources.Resources.import
        ToolTipTitleItem14.Appearance.Options.UseImage = True
        ToolTipTitleItem14.Image = My.Resources.Resources.import
        ToolTipTitleItem14.LeftIndent = 6
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BarButton_Rei_Import.SuperTip = SuperToolTip7
        Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_Rei_export
        '
        Me.BarButton_Rei_export.Caption = "Export"
        Me.BarButton_Rei_export.Glyph = My.Resources.Resources.export
        Me.BarButton_Rei_export.Id = 22
        Me.BarButton_Rei_export.Name = "BarButton_Rei_export"
        ToolTipTitleItem15.Text = "Export"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Reisen exportieren"
        ToolTipTitleItem16.Appearance.Image = My.Resources.Resources.export
        ToolTipTitleItem16.Appearance.Options.UseImage = True
        ToolTipTitleItem16.Image = My.Resources.Resources.export
        ToolTipTitleItem16.LeftIndent = 6
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.BarButton_Rei_export.SuperTip = SuperToolTip8
        Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'Bar_Stammdaten
        '
        Me.Bar_Stammdaten.Caption = "&Stammdaten"
        Me.Bar_Stammdaten.Id = 12
        Me.Bar_Stammdaten.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMitarbeiterMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_kfz), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_beleg), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_zahlung), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_startorte, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_zielorte), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_entfernung), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_Fremdwa, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_stamm_Kurse)})
        Me.Bar_Stammdaten.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.Bar_Stammdaten.Name = "Bar_Stammdaten"
        Me.Bar_Stammdaten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiMitarbeiterMenu
        '
        Me.bbiMitarbeiterMenu.Caption = "Reisende"
        Me.bbiMitarbeiterMenu.Glyph = My.Resources.Resources.Users216
        Me.bbiMitarbeiterMenu.Id = 88
        Me.bbiMitarbeiterMenu.Name = "bbiMitarbeiterMenu"
        '
        'BarButton_stamm_kfz
        '
        Me.BarButton_stamm_kfz.Caption = "Fahrzeuge"
        Me.BarButton_stamm_kfz.Glyph = My.Resources.Resources.Car_Sports
        Me.BarButton_stamm_kfz.Id = 25
        Me.BarButton_stamm_kfz.Name = "BarButton_stamm_kfz"
        '
        'BarButton_stamm_beleg
        '
        Me.BarButton_stamm_beleg.Caption = "Belegarten"
        Me.BarButton_stamm_beleg.Glyph = My.Resources.Resources.Columns2
        Me.BarButton_stamm_beleg.Id = 26
        Me.BarButton_stamm_beleg.Name = "BarButton_stamm_beleg"
        '
        'BarButton_stamm_zahlung
        '
        Me.BarButton_stamm_zahlung.Caption = "Zahlungsarten"
        Me.BarButton_stamm_zahlung.Glyph = My.Resources.Resources.currency
        Me.BarButton_stamm_zahlung.Id = 27
        Me.BarButton_stamm_zahlung.Name = "BarButton_stamm_zahlung"
        '
        'BarButton_stamm_startorte
        '
        Me.BarButton_stamm_startorte.Caption = "Startorte"
        Me.BarButton_stamm_startorte.Glyph = My.Resources.Resources.start
        Me.BarButton_stamm_startorte.Id = 105
        Me.BarButton_stamm_startorte.Name = "BarButton_stamm_startorte"
        '
        'BarButton_stamm_zielorte
        '
        Me.BarButton_stamm_zielorte.Caption = "Zielorte"
        Me.BarButton_stamm_zielorte.Glyph = My.Resources.Resources.ziel
        Me.BarButton_stamm_zielorte.Id = 73
        Me.BarButton_stamm_zielorte.Name = "BarButton_stamm_zielorte"
        '
        'BarButton_stamm_entfernung
        '
        Me.BarButton_stamm_entfernung.Caption = "Entfernungen"
        Me.BarButton_stamm_entfernung.Glyph = My.Resources.Resources.book_search
        Me.BarButton_stamm_entfernung.Id = 106
        Me.BarButton_stamm_entfernung.Name = "BarButton_stamm_entfernung"
        '
        'BarButton_stamm_Fremdwa
        '
        Me.BarButton_stamm_Fremdwa.Caption = "Währungen"
        Me.BarButton_stamm_Fremdwa.Glyph = My.Resources.Resources.Format_Currency
        Me.BarButton_stamm_Fremdwa.Id = 42
        Me.BarButton_stamm_Fremdwa.Name = "BarButton_stamm_Fremdwa"
        '
        'BarButton_stamm_Kurse
        '
        Me.BarButton_stamm_Kurse.Caption = "Kurse"
        Me.BarButton_stamm_Kurse.Glyph = My.Resources.Resources.Kurse
        Me.BarButton_stamm_Kurse.Id = 43
        Me.BarButton_stamm_Kurse.Name = "BarButton_stamm_Kurse"
        '
        'BarButton_stamm_mitarb
        '
        Me.BarButton_stamm_mitarb.Caption = "Reisende verwalten"
        Me.BarButton_stamm_mitarb.Description = "Reisende"
        Me.BarButton_stamm_mitarb.Glyph = My.Resources.Resources.Users216
        Me.BarButton_stamm_mitarb.Id = 24
        Me.BarButton_stamm_mitarb.LargeGlyph = My.Resources.Resources.Users232
        Me.BarButton_stamm_mitarb.Name = "BarButton_stamm_mitarb"
        '
        'Bar_Extras
        '
        Me.Bar_Extras.Caption = "E&xtras"
        Me.Bar_Extras.Id = 13
        Me.Bar_Extras.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Extras_ueber)})
        Me.Bar_Extras.Name = "Bar_Extras"
        '
        'BarSub_Online
        '
        Me.BarSub_Online.Caption = "&Online"
        Me.BarSub_Online.Id = 110
        Me.BarSub_Online.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_Import), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Rei_export), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_rei_exportftp), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_ftp_einstellungen), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_ftp_browser, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_updates, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_hilfe_updates_auto)})
        Me.BarSub_Online.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.BarSub_Online.Name = "BarSub_Online"
        Me.BarSub_Online.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.BarSub_Online.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_rei_exportftp
        '
        Me.BarButton_rei_exportftp.Caption = "Datenupload"
        Me.BarButton_rei_exportftp.Glyph = My.Resources.Resources.Upload_ASCII
        Me.BarButton_rei_exportftp.Id = 109
        Me.BarButton_rei_exportftp.Name = "BarButton_rei_exportftp"
        ToolTipTitleItem17.Text = "Daten übertragen..."
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Daten zum Rechenzentrum übertragen."
        ToolTipTitleItem18.Appearance.Image = My.Resources.Resources.Upload_ASCII
        ToolTipTitleItem18.Appearance.Options.UseImage = True
        ToolTipTitleItem18.Image = My.Resources.Resources.Upload_ASCII
        ToolTipTitleItem18.LeftIndent = 6
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.BarButton_rei_exportftp.SuperTip = SuperToolTip9
        '
        'BarButton_ftp_einstellungen
        '
        Me.BarButton_ftp_einstellungen.Caption = "Einstellungsdownload"
        Me.BarButton_ftp_einstellungen.Glyph = My.Resources.Resources.Download_ASCII
        Me.BarButton_ftp_einstellungen.Id = 112
        Me.BarButton_ftp_einstellungen.Name = "BarButton_ftp_einstellungen"
        ToolTipTitleItem19.Text = "Einstellungen importieren..."
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Einstellungen vom Rechenzentrum importieren"
        ToolTipTitleItem20.Appearance.Image = My.Resources.Resources.Download_ASCII
        ToolTipTitleItem20.Appearance.Options.UseImage = True
        ToolTipTitleItem20.Image = My.Resources.Resources.Download_ASCII
        ToolTipTitleItem20.LeftIndent = 6
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.BarButton_ftp_einstellungen.SuperTip = SuperToolTip10
        '
        'BarButton_ftp_browser
        '
        Me.BarButton_ftp_browser.Caption = "RZ-Explorer"
        Me.BarButton_ftp_browser.Glyph = My.Resources.Resources.Server_Web
        Me.BarButton_ftp_browser.Id = 111
        Me.BarButton_ftp_browser.Name = "BarButton_ftp_browser"
        ToolTipTitleItem21.Text = "Einstellungen..."
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Verbindungedaten und Einstellungen Rechenzentrum"
        ToolTipTitleItem22.Appearance.Image = My.Resources.Resources.Server_Web
        ToolTipTitleItem22.Appearance.Options.UseImage = True
        ToolTipTitleItem22.Image = My.Resources.Resources.Server_Web
        ToolTipTitleItem22.LeftIndent = 6
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.BarButton_ftp_browser.SuperTip = SuperToolTip11
        '
        'BarButton_hilfe_updates
        '
        Me.BarButton_hilfe_updates.Caption = "Update prüfen"
        Me.BarButton_hilfe_updates.Glyph = My.Resources.Resources.Import_HTML16
        Me.BarButton_hilfe_updates.Id = 84
        Me.BarButton_hilfe_updates.LargeGlyph = My.Resources.Resources.Import_HTML32
        Me.BarButton_hilfe_updates.Name = "BarButton_hilfe_updates"
        ToolTipTitleItem23.Text = "Update prüfen"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Auf neue Updates prüfen..."
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.BarButton_hilfe_updates.SuperTip = SuperToolTip12
        '
        'BarButton_hilfe_updates_auto
        '
        Me.BarButton_hilfe_updates_auto.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.BarButton_hilfe_updates_auto.Caption = "Automatisch prüfen"
        Me.BarButton_hilfe_updates_auto.CloseSubMenuOnClick = False
        Me.BarButton_hilfe_updates_auto.Glyph = My.Resources.Resources.Tip16
        Me.BarButton_hilfe_updates_auto.Id = 85
        Me.BarButton_hilfe_updates_auto.LargeGlyph = My.Resources.Resources.Tip
        Me.BarButton_hilfe_updates_auto.Name = "BarButton_hilfe_updates_auto"
        '
        'Bar_Kontierung
        '
        Me.Bar_Kontierung.Caption = "&Buchhaltung"
        Me.Bar_Kontierung.Id = 54
        Me.Bar_Kontierung.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Kont_kont), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Kont_bearbeiten), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_psch_fahrtkosten, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_psch_verpflegung), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_psch_übernacht), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_psch_sachbezuege), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_import, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_Einstell_export), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiBenutzerverwaltungMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_einstell_repair), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_einstell_path), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButton_einstell_backup)})
        Me.Bar_Kontierung.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.Bar_Kontierung.Name = "Bar_Kontierung"
        Me.Bar_Kontierung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_Kont_kont
        '
        Me.BarButton_Kont_kont.Caption = "Kontierung"
        Me.BarButton_Kont_kont.Glyph = My.Resources.Resources.dbTableWizard16
        Me.BarButton_Kont_kont.Id = 55
        Me.BarButton_Kont_kont.LargeGlyph = My.Resources.Resources.dbTableWizard32
        Me.BarButton_Kont_kont.Name = "BarButton_Kont_kont"
        '
        'BarButton_Kont_bearbeiten
        '
        Me.BarButton_Kont_bearbeiten.Caption = "Kontierungsdaten"
        Me.BarButton_Kont_bearbeiten.Glyph = My.Resources.Resources.dbTableOptions16
        Me.BarButton_Kont_bearbeiten.Id = 57
        Me.BarButton_Kont_bearbeiten.LargeGlyph = My.Resources.Resources.dbTableOptions32
        Me.BarButton_Kont_bearbeiten.Name = "BarButton_Kont_bearbeiten"
        '
        'BarButton_psch_fahrtkosten
        '
        Me.BarButton_psch_fahrtkosten.Caption = "Fahrtkosten"
        Me.BarButton_psch_fahrtkosten.Id = 38
        Me.BarButton_psch_fahrtkosten.Name = "BarButton_psch_fahrtkosten"
        '
        'BarButton_psch_verpflegung
        '
        Me.BarButton_psch_verpflegung.Caption = "Verpflegung"
        Me.BarButton_psch_verpflegung.Id = 39
        Me.BarButton_psch_verpflegung.Name = "BarButton_psch_verpflegung"
        '
        'BarButton_psch_übernacht
        '
        Me.BarButton_psch_übernacht.Caption = "Übernachtung"
        Me.BarButton_psch_übernacht.Id = 40
        Me.BarButton_psch_übernacht.Name = "BarButton_psch_übernacht"
        '
        'BarButton_psch_sachbezuege
        '
        Me.BarButton_psch_sachbezuege.Caption = "Sachbezüge"
        Me.BarButton_psch_sachbezuege.Id = 41
        Me.BarButton_psch_sachbezuege.Name = "BarButton_psch_sachbezuege"
        '
        'BarButton_Einstell_import
        '
        Me.BarButton_Einstell_import.Caption = "Import"
        Me.BarButton_Einstell_import.Glyph = My.Resources.Resources.Import16
        Me.BarButton_Einstell_import.Id = 35
        Me.BarButton_Einstell_import.Name = "BarButton_Einstell_import"
        ToolTipTitleItem24.Text = "Import..."
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Einstellungen importieren."
        ToolTipTitleItem25.Appearance.Image = My.Resources.Resources.Import16
        ToolTipTitleItem25.Appearance.Options.UseImage = True
        ToolTipTitleItem25.Image = My.Resources.Resources.Import16
        ToolTipTitleItem25.LeftIndent = 6
        SuperToolTip13.Items.Add(ToolTipTitleItem24)
        SuperToolTip13.Items.Add(ToolTipItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        Me.BarButton_Einstell_import.SuperTip = SuperToolTip13
        Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_Einstell_export
        '
        Me.BarButton_Einstell_export.Caption = "Export"
        Me.BarButton_Einstell_export.Glyph = My.Resources.Resources.Export16
        Me.BarButton_Einstell_export.Id = 36
        Me.BarButton_Einstell_export.Name = "BarButton_Einstell_export"
        ToolTipTitleItem26.Text = "Export..."
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Einstellungen exportieren."
        ToolTipTitleItem27.Appearance.Image = My.Resources.Resources.Export16
        ToolTipTitleItem27.Appearance.Options.UseImage = True
        ToolTipTitleItem27.Image = My.Resources.Resources.Export16
        ToolTipTitleItem27.LeftIndent = 6
        SuperToolTip14.Items.Add(ToolTipTitleItem26)
        SuperToolTip14.Items.Add(ToolTipItem14)
        SuperToolTip14.Items.Add(ToolTipTitleItem27)
        Me.BarButton_Einstell_export.SuperTip = SuperToolTip14
        Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bbiBenutzerverwaltungMenu
        '
        Me.bbiBenutzerverwaltungMenu.Caption = "Benutzerverwaltung"
        Me.bbiBenutzerverwaltungMenu.Glyph = My.Resources.Resources.ManGreenPassword16
        Me.bbiBenutzerverwaltungMenu.Id = 89
        Me.bbiBenutzerverwaltungMenu.Name = "bbiBenutzerverwaltungMenu"
        '
        'BarButton_einstell_repair
        '
        Me.BarButton_einstell_repair.Caption = "Datenbank komprimieren"
        Me.BarButton_einstell_repair.Glyph = My.Resources.Resources.Compress16
        Me.BarButton_einstell_repair.Id = 78
        Me.BarButton_einstell_repair.Name = "BarButton_einstell_repair"
        Me.BarButton_einstell_repair.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        ToolTipTitleItem28.Text = "Datenbank komprimieren"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Komprimieren und reparieren der Datenbank."
        ToolTipTitleItem29.Appearance.Image = My.Resources.Resources.Database_Tools16
        ToolTipTitleItem29.Appearance.Options.UseImage = True
        ToolTipTitleItem29.Image = My.Resources.Resources.Database_Tools16
        ToolTipTitleItem29.LeftIndent = 6
        SuperToolTip15.Items.Add(ToolTipTitleItem28)
        SuperToolTip15.Items.Add(ToolTipItem15)
        SuperToolTip15.Items.Add(ToolTipTitleItem29)
        Me.BarButton_einstell_repair.SuperTip = SuperToolTip15
        '
        'BarButton_einstell_path
        '
        Me.BarButton_einstell_path.Caption = "Datenpfad einstellen"
        Me.BarButton_einstell_path.Glyph = My.Resources.Resources.FolderSearch16
        Me.BarButton_einstell_path.Id = 79
        Me.BarButton_einstell_path.Name = "BarButton_einstell_path"
        Me.BarButton_einstell_path.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        ToolTipTitleItem30.Text = "Datenpfad einstellen..."
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Legt den Pfad zur Datenbank fest."
        ToolTipTitleItem31.Appearance.Image = My.Resources.Resources.Database_New16
        ToolTipTitleItem31.Appearance.Options.UseImage = True
        ToolTipTitleItem31.Image = My.Resources.Resources.Database_New16
        ToolTipTitleItem31.LeftIndent = 6
        SuperToolTip16.Items.Add(ToolTipTitleItem30)
        SuperToolTip16.Items.Add(ToolTipItem16)
        SuperToolTip16.Items.Add(ToolTipTitleItem31)
        Me.BarButton_einstell_path.SuperTip = SuperToolTip16
        Me.BarButton_einstell_path.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButton_einstell_backup
        '
        Me.BarButton_einstell_backup.Caption = "Automatisches Backup"
        Me.BarButton_einstell_backup.Glyph = My.Resources.Resources.Database_Save16
        Me.BarButton_einstell_backup.Id = 77
        Me.BarButton_einstell_backup.Name = "BarButton_einstell_backup"
    End Sub

End Class
