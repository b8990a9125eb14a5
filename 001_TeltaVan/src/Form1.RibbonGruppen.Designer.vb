Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip39 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip40 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip41 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip42 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip43 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip44 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem51 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem44 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip45 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem52 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem45 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem53 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip46 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem54 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem46 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem55 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip47 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem56 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem47 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem57 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip48 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem58 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem48 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem59 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip49 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem60 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem49 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip50 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem61 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem50 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem62 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip51 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem63 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem51 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem64 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip52 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem65 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem52 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem66 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip53 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem67 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem53 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem68 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip54 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem69 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem54 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem70 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip55 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem71 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem55 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem72 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip56 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem73 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem56 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem74 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()

        Me.BarButton_Login2.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.BarButton_monatminus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButton_monatminus.Caption = "Monat zurück"
        Me.BarButton_monatminus.Glyph = Global.TeltaVan.My.Resources.Resources.back
        Me.BarButton_monatminus.Id = 97
        Me.BarButton_monatminus.Name = "BarButton_monatminus"
        Me.BarButton_heute.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButton_heute.Caption = "Heute"
        Me.BarButton_heute.Id = 98
        Me.BarButton_heute.Name = "BarButton_heute"
        Me.BarEdit_datum.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarEdit_datum.Edit = Me.RepDateEdit1
        Me.BarEdit_datum.Id = 99
        Me.BarEdit_datum.Name = "BarEdit_datum"
        Me.BarEdit_datum.Width = 60
        Me.BarButton_monatplus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButton_monatplus.Caption = "Monat vor"
        Me.BarButton_monatplus.Glyph = Global.TeltaVan.My.Resources.Resources.forward
        Me.BarButton_monatplus.Id = 100
        Me.BarButton_monatplus.Name = "BarButton_monatplus"
        Me.BarButton_allemonate.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarButton_allemonate.Caption = "Alle Monate"
        Me.BarButton_allemonate.Glyph = Global.TeltaVan.My.Resources.Resources.undo_16
        Me.BarButton_allemonate.Hint = "Alle Monate"
        Me.BarButton_allemonate.Id = 101
        Me.BarButton_allemonate.Name = "BarButton_allemonate"
        Me.BarButton_hilfe_firmasenden.Caption = "Datenbankversand"
        Me.BarButton_hilfe_firmasenden.Glyph = Global.TeltaVan.My.Resources.Resources.MoveTo16
        Me.BarButton_hilfe_firmasenden.Id = 114
        Me.BarButton_hilfe_firmasenden.LargeGlyph = Global.TeltaVan.My.Resources.Resources.MoveTo32
        Me.BarButton_hilfe_firmasenden.Name = "BarButton_hilfe_firmasenden"
        ToolTipTitleItem37.Text = "Datenbankversand"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Datenbank an Musterfirma Rechenzentrum senden"
        SuperToolTip37.Items.Add(ToolTipTitleItem37)
        SuperToolTip37.Items.Add(ToolTipItem37)
        Me.BarButton_hilfe_firmasenden.SuperTip = SuperToolTip37
        Me.BarLargeButton_Copy.Caption = "Kopieren"
        Me.BarLargeButton_Copy.CaptionAlignment = DevExpress.XtraBars.BarItemCaptionAlignment.Right
        Me.BarLargeButton_Copy.Description = "Kopieren"
        Me.BarLargeButton_Copy.Glyph = Global.TeltaVan.My.Resources.Resources.Copy_To
        Me.BarLargeButton_Copy.Hint = "Reise kopieren und öffnen"
        Me.BarLargeButton_Copy.Id = 117
        Me.BarLargeButton_Copy.Name = "BarLargeButton_Copy"
        Me.BarLargeButton_Copy.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.BarButtonDirektDruck.Caption = "Drucken"
        Me.BarButtonDirektDruck.Glyph = Global.TeltaVan.My.Resources.Resources.print_2
        Me.BarButtonDirektDruck.Id = 54
        Me.BarButtonDirektDruck.Name = "BarButtonDirektDruck"
        ToolTipTitleItem38.Text = "Reisekostenabrechnung drucken"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Direkter Druck der Reisekostenabrechnung ohne Vorschau."
        ToolTipTitleItem39.Appearance.Image = Global.TeltaVan.My.Resources.Resources.print_2
        ToolTipTitleItem39.Appearance.Options.UseImage = True
        ToolTipTitleItem39.Image = Global.TeltaVan.My.Resources.Resources.print_2
        ToolTipTitleItem39.LeftIndent = 6
        ToolTipTitleItem39.Text = "Strg+P"
        SuperToolTip38.Items.Add(ToolTipTitleItem38)
        SuperToolTip38.Items.Add(ToolTipItem38)
        SuperToolTip38.Items.Add(ToolTipTitleItem39)
        Me.BarButtonDirektDruck.SuperTip = SuperToolTip38
        Me.AbschlussText.Caption = "Abgeschlossen bis "
        Me.AbschlussText.Id = 55
        Me.AbschlussText.Name = "AbschlussText"
        Me.AbschlussText.TextAlignment = System.Drawing.StringAlignment.Near
        Me.bbiReisendeAusw.ActAsDropDown = True
        Me.bbiReisendeAusw.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiReisendeAusw.Caption = "alle"
        Me.bbiReisendeAusw.DropDownControl = Me.PopupMenuReisende
        Me.bbiReisendeAusw.Glyph = Global.TeltaVan.My.Resources.Resources.Users216
        Me.bbiReisendeAusw.Id = 78
        Me.bbiReisendeAusw.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Users232
        Me.bbiReisendeAusw.Name = "bbiReisendeAusw"
        Me.bbiReisendeAusw.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        ToolTipTitleItem40.Text = "Reisende"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "alle Reisende anzeigen oder einen bestimmten auswählen"
        ToolTipTitleItem41.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Users232
        ToolTipTitleItem41.Appearance.Options.UseImage = True
        ToolTipTitleItem41.Image = Global.TeltaVan.My.Resources.Resources.Users232
        ToolTipTitleItem41.LeftIndent = 6
        SuperToolTip39.Items.Add(ToolTipTitleItem40)
        SuperToolTip39.Items.Add(ToolTipItem39)
        SuperToolTip39.Items.Add(ToolTipTitleItem41)
        Me.bbiReisendeAusw.SuperTip = SuperToolTip39
        Me.PopupMenuReisende.Name = "PopupMenuReisende"
        Me.PopupMenuReisende.Ribbon = Me.RibbonControl1
        Me.bbiCopyrightMenu.Caption = "Copyright"
        Me.bbiCopyrightMenu.Glyph = Global.TeltaVan.My.Resources.Resources.Information16
        Me.bbiCopyrightMenu.Id = 91
        Me.bbiCopyrightMenu.Name = "bbiCopyrightMenu"
        Me.bbiProgrammfreiMenu.Caption = "Programmfreischaltung"
        Me.bbiProgrammfreiMenu.Glyph = Global.TeltaVan.My.Resources.Resources.unlock
        Me.bbiProgrammfreiMenu.Id = 92
        Me.bbiProgrammfreiMenu.Name = "bbiProgrammfreiMenu"
        Me.bbiHomepage.Caption = "Homepage"
        Me.bbiHomepage.Glyph = Global.TeltaVan.My.Resources.Resources.Home16
        Me.bbiHomepage.Id = 93
        Me.bbiHomepage.Name = "bbiHomepage"
        Me.bbiZahlStatus.ActAsDropDown = True
        Me.bbiZahlStatus.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiZahlStatus.Caption = "alle"
        Me.bbiZahlStatus.DropDownControl = Me.PopupMenuZahlstatus
        Me.bbiZahlStatus.Glyph = Global.TeltaVan.My.Resources.Resources.Format_Currency
        Me.bbiZahlStatus.Id = 116
        Me.bbiZahlStatus.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Format_Currency32
        Me.bbiZahlStatus.Name = "bbiZahlStatus"
        ToolTipTitleItem42.Text = "Zahlstatus"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Auswahl der Reisen nach Zahlstatus:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bezahlt: Reise ist volls" & _
    "tändig ausgezahlt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "offen: Reise hat noch einen nicht ausgezahlten Restbetrag"
        ToolTipTitleItem43.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Format_Currency
        ToolTipTitleItem43.Appearance.Options.UseImage = True
        ToolTipTitleItem43.Image = Global.TeltaVan.My.Resources.Resources.Format_Currency
        ToolTipTitleItem43.LeftIndent = 6
        SuperToolTip40.Items.Add(ToolTipTitleItem42)
        SuperToolTip40.Items.Add(ToolTipItem40)
        SuperToolTip40.Items.Add(ToolTipTitleItem43)
        Me.bbiZahlStatus.SuperTip = SuperToolTip40
        Me.PopupMenuZahlstatus.ItemLinks.Add(Me.bbiAlle)
        Me.PopupMenuZahlstatus.ItemLinks.Add(Me.bbiBezahlt)
        Me.PopupMenuZahlstatus.ItemLinks.Add(Me.bbiOffen)
        Me.PopupMenuZahlstatus.Name = "PopupMenuZahlstatus"
        Me.PopupMenuZahlstatus.Ribbon = Me.RibbonControl1
        Me.bbiAlle.Caption = "alle"
        Me.bbiAlle.Id = 118
        Me.bbiAlle.Name = "bbiAlle"
        Me.bbiBezahlt.Caption = "bezahlt"
        Me.bbiBezahlt.Id = 119
        Me.bbiBezahlt.Name = "bbiBezahlt"
        Me.bbiOffen.Caption = "offen"
        Me.bbiOffen.Id = 120
        Me.bbiOffen.Name = "bbiOffen"
        Me.bbiKostenstelle1.Caption = "Kost1"
        Me.bbiKostenstelle1.Glyph = Global.TeltaVan.My.Resources.Resources.KostSt16
        Me.bbiKostenstelle1.Id = 146
        Me.bbiKostenstelle1.Name = "bbiKostenstelle1"
        ToolTipTitleItem44.Text = "Kostenstellen 1"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Stammdaten Kostenstellen 1 bearbeiten"
        ToolTipTitleItem45.Appearance.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem45.Appearance.Options.UseImage = True
        ToolTipTitleItem45.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem45.LeftIndent = 6
        SuperToolTip41.Items.Add(ToolTipTitleItem44)
        SuperToolTip41.Items.Add(ToolTipItem41)
        SuperToolTip41.Items.Add(ToolTipTitleItem45)
        Me.bbiKostenstelle1.SuperTip = SuperToolTip41
        Me.bbiKostenstelle2.Caption = "Kost2"
        Me.bbiKostenstelle2.Glyph = Global.TeltaVan.My.Resources.Resources.KostSt16
        Me.bbiKostenstelle2.Id = 147
        Me.bbiKostenstelle2.Name = "bbiKostenstelle2"
        ToolTipTitleItem46.Text = "Kostenstellen 2"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Stammdaten Kostenstellen 2 bearbeiten"
        ToolTipTitleItem47.Appearance.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem47.Appearance.Options.UseImage = True
        ToolTipTitleItem47.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem47.LeftIndent = 6
        SuperToolTip42.Items.Add(ToolTipTitleItem46)
        SuperToolTip42.Items.Add(ToolTipItem42)
        SuperToolTip42.Items.Add(ToolTipTitleItem47)
        Me.bbiKostenstelle2.SuperTip = SuperToolTip42
        Me.bbiVersInfo.Caption = "Versionsinformationen anzeigen"
        Me.bbiVersInfo.Glyph = Global.TeltaVan.My.Resources.Resources.HTML_Page1
        Me.bbiVersInfo.Id = 153
        Me.bbiVersInfo.LargeGlyph = Global.TeltaVan.My.Resources.Resources.HTML_Page
        Me.bbiVersInfo.Name = "bbiVersInfo"
        ToolTipTitleItem48.Text = "Versionsinformationen anzeigen"
        ToolTipItem43.LeftIndent = 6
        ToolTipItem43.Text = "Öffnet die Versionshistorie zu diesem Programm (Internetverbindung erforderlich)"
        ToolTipTitleItem49.Appearance.Image = Global.TeltaVan.My.Resources.Resources.HTML_Page1
        ToolTipTitleItem49.Appearance.Options.UseImage = True
        ToolTipTitleItem49.Image = Global.TeltaVan.My.Resources.Resources.HTML_Page1
        ToolTipTitleItem49.LeftIndent = 6
        SuperToolTip43.Items.Add(ToolTipTitleItem48)
        SuperToolTip43.Items.Add(ToolTipItem43)
        SuperToolTip43.Items.Add(ToolTipTitleItem49)
        Me.bbiVersInfo.SuperTip = SuperToolTip43
        Me.bbiUpdate.Caption = "Lizenz verlängern"
        Me.bbiUpdate.Glyph = Global.TeltaVan.My.Resources.Resources.ShoppingCart16
        Me.bbiUpdate.Id = 156
        Me.bbiUpdate.LargeGlyph = Global.TeltaVan.My.Resources.Resources.ShoppingCart32
        Me.bbiUpdate.Name = "bbiUpdate"
        ToolTipTitleItem51.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Import_HTML32
        ToolTipTitleItem51.Appearance.Options.UseImage = True
        ToolTipTitleItem51.Image = Global.TeltaVan.My.Resources.Resources.Import_HTML32
        ToolTipTitleItem51.Text = "Lizenz verlängern"
        ToolTipItem44.LeftIndent = 6
        ToolTipItem44.Text = resources.GetString("ToolTipItem40.Text")
        SuperToolTip44.Items.Add(ToolTipTitleItem51)
        SuperToolTip44.Items.Add(ToolTipItem44)
        Me.bbiUpdate.SuperTip = SuperToolTip44
        Me.bbiDatenbankExport.Caption = "Export"
        Me.bbiDatenbankExport.Glyph = Global.TeltaVan.My.Resources.Resources.Database_Backup1
        Me.bbiDatenbankExport.Id = 180
        Me.bbiDatenbankExport.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Database_Backup
        Me.bbiDatenbankExport.Name = "bbiDatenbankExport"
        Me.bbiDatenbankExport.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.bbiDatenbankImport.Caption = "Import"
        Me.bbiDatenbankImport.Glyph = Global.TeltaVan.My.Resources.Resources.Database_Restore
        Me.bbiDatenbankImport.Id = 181
        Me.bbiDatenbankImport.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Database_Restore1
        Me.bbiDatenbankImport.Name = "bbiDatenbankImport"
        Me.bbiDatenbankImport.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        Me.bbiAutoNummer.Caption = "Automatische Nummerierung"
        Me.bbiAutoNummer.Glyph = Global.TeltaVan.My.Resources.Resources.Numbering16
        Me.bbiAutoNummer.Id = 198
        Me.bbiAutoNummer.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Numbering32
        Me.bbiAutoNummer.Name = "bbiAutoNummer"
        Me.bbiExportVMA.Caption = "Export VMA"
        Me.bbiExportVMA.Glyph = Global.TeltaVan.My.Resources.Resources.ExportCSV16
        Me.bbiExportVMA.Id = 215
        Me.bbiExportVMA.LargeGlyph = Global.TeltaVan.My.Resources.Resources.ExportCSV32
        Me.bbiExportVMA.Name = "bbiExportVMA"
        Me.bbiExportVMA.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.bbiExportCloud.Caption = "Stammdaten-Export in Cloud"
        Me.bbiExportCloud.Glyph = Global.TeltaVan.My.Resources.Resources.Export_HTML_16
        Me.bbiExportCloud.Id = 229
        Me.bbiExportCloud.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Export_HTML
        Me.bbiExportCloud.Name = "bbiExportCloud"
        Me.bbiCloudInfos.Caption = "Mehr Infos"
        Me.bbiCloudInfos.Glyph = Global.TeltaVan.My.Resources.Resources.Internet_Link_16
        Me.bbiCloudInfos.Id = 234
        Me.bbiCloudInfos.LargeGlyph = Global.TeltaVan.My.Resources.Resources.Internet_Link
        Me.bbiCloudInfos.Name = "bbiCloudInfos"
        Me.RibbonPage_Start.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgUpdateLiz, Me.RibbonPageGroup_Reise, Me.RibbonPageGroup_Drucken, Me.RibbonPageGroup_Monatsuebersicht, Me.RibbonPageGroup_Abschluss, Me.RibbonPageGroup_Auswahl, Me.RibbonPageGroup_ReisendeAusw, Me.RibbonPageGroup_Zahlstatus, Me.RibbonPageGroup_Ende})
        Me.RibbonPage_Start.Name = "RibbonPage_Start"
        Me.RibbonPage_Start.Text = "Start"
        Me.rpgUpdateLiz.AllowTextClipping = False
        Me.rpgUpdateLiz.ItemLinks.Add(Me.bbiUpdate)
        Me.rpgUpdateLiz.ItemLinks.Add(Me.BarButton_hilfe_freischalten)
        Me.rpgUpdateLiz.Name = "rpgUpdateLiz"
        Me.rpgUpdateLiz.ShowCaptionButton = False
        Me.rpgUpdateLiz.Text = "Lizenz"
        Me.rpgUpdateLiz.Visible = False
        Me.RibbonPageGroup_Reise.Glyph = Global.TeltaVan.My.Resources.Resources.edit
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.BarLargeButton_neuereise2)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.BarLargeButton_Open2)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.BarLargeButton_Copy2)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.BarLargeButton_delete2)
        Me.RibbonPageGroup_Reise.Name = "RibbonPageGroup_Reise"
        Me.RibbonPageGroup_Reise.ShowCaptionButton = False
        ToolTipTitleItem52.Text = "Reise"
        ToolTipItem45.LeftIndent = 6
        ToolTipItem45.Text = "Reise öffnen"
        ToolTipTitleItem53.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Open32
        ToolTipTitleItem53.Appearance.Options.UseImage = True
        ToolTipTitleItem53.Image = Global.TeltaVan.My.Resources.Resources.Open32
        ToolTipTitleItem53.LeftIndent = 6
        SuperToolTip45.Items.Add(ToolTipTitleItem52)
        SuperToolTip45.Items.Add(ToolTipItem45)
        SuperToolTip45.Items.Add(ToolTipTitleItem53)
        Me.RibbonPageGroup_Reise.SuperTip = SuperToolTip45
        Me.RibbonPageGroup_Reise.Text = "Reise"
        Me.RibbonPageGroup_Drucken.ItemLinks.Add(Me.BarButtonDirektDruck)
        Me.RibbonPageGroup_Drucken.ItemLinks.Add(Me.BarLargeButton_PrintAll2)
        Me.RibbonPageGroup_Drucken.ItemLinks.Add(Me.BarLargeButton_print2)
        Me.RibbonPageGroup_Drucken.Name = "RibbonPageGroup_Drucken"
        Me.RibbonPageGroup_Drucken.ShowCaptionButton = False
        ToolTipTitleItem54.Text = "Drucken"
        ToolTipItem46.LeftIndent = 6
        ToolTipItem46.Text = "Direkter Druck der Reisekostenabrechnung ohne Vorschau."
        ToolTipTitleItem55.Appearance.Image = Global.TeltaVan.My.Resources.Resources.print_224
        ToolTipTitleItem55.Appearance.Options.UseImage = True
        ToolTipTitleItem55.Image = Global.TeltaVan.My.Resources.Resources.print_224
        ToolTipTitleItem55.LeftIndent = 6
        SuperToolTip46.Items.Add(ToolTipTitleItem54)
        SuperToolTip46.Items.Add(ToolTipItem46)
        SuperToolTip46.Items.Add(ToolTipTitleItem55)
        Me.RibbonPageGroup_Drucken.SuperTip = SuperToolTip46
        Me.RibbonPageGroup_Drucken.Text = "Drucken"
        Me.RibbonPageGroup_Monatsuebersicht.ItemLinks.Add(Me.BarButton_Extras_ueber)
        Me.RibbonPageGroup_Monatsuebersicht.ItemLinks.Add(Me.bbiExportVMA, True)
        Me.RibbonPageGroup_Monatsuebersicht.Name = "RibbonPageGroup_Monatsuebersicht"
        Me.RibbonPageGroup_Monatsuebersicht.ShowCaptionButton = False
        ToolTipTitleItem56.Text = "Übersicht drucken" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipItem47.LeftIndent = 6
        ToolTipItem47.Text = "Reisekostenübersicht definieren und drucken."
        ToolTipTitleItem57.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Uebersicht32
        ToolTipTitleItem57.Appearance.Options.UseImage = True
        ToolTipTitleItem57.Image = Global.TeltaVan.My.Resources.Resources.Uebersicht32
        ToolTipTitleItem57.LeftIndent = 6
        SuperToolTip47.Items.Add(ToolTipTitleItem56)
        SuperToolTip47.Items.Add(ToolTipItem47)
        SuperToolTip47.Items.Add(ToolTipTitleItem57)
        Me.RibbonPageGroup_Monatsuebersicht.SuperTip = SuperToolTip47
        Me.RibbonPageGroup_Monatsuebersicht.Text = "Extras"
        Me.RibbonPageGroup_Abschluss.ItemLinks.Add(Me.BarButton_Mo_ausführen)
        Me.RibbonPageGroup_Abschluss.ItemLinks.Add(Me.BarButton_Mo_zurücksetzen)
        Me.RibbonPageGroup_Abschluss.ItemLinks.Add(Me.AbschlussText)
        Me.RibbonPageGroup_Abschluss.Name = "RibbonPageGroup_Abschluss"
        Me.RibbonPageGroup_Abschluss.ShowCaptionButton = False
        ToolTipTitleItem58.Text = "Abschluss"
        ToolTipItem48.LeftIndent = 6
        ToolTipItem48.Text = "Monatsabschluss durchführen bis..."
        ToolTipTitleItem59.Appearance.Image = Global.TeltaVan.My.Resources.Resources.lock
        ToolTipTitleItem59.Appearance.Options.UseImage = True
        ToolTipTitleItem59.Image = Global.TeltaVan.My.Resources.Resources.lock
        ToolTipTitleItem59.LeftIndent = 6
        SuperToolTip48.Items.Add(ToolTipTitleItem58)
        SuperToolTip48.Items.Add(ToolTipItem48)
        SuperToolTip48.Items.Add(ToolTipTitleItem59)
        Me.RibbonPageGroup_Abschluss.SuperTip = SuperToolTip48
        Me.RibbonPageGroup_Abschluss.Text = "Monatsabschluss"
        Me.RibbonPageGroup_Auswahl.AllowTextClipping = False
        Me.RibbonPageGroup_Auswahl.ItemLinks.Add(Me.AuswahlMonatMinus1, False, "", "", True)
        Me.RibbonPageGroup_Auswahl.ItemLinks.Add(Me.AuswahlHeute1, False, "", "", True)
        Me.RibbonPageGroup_Auswahl.ItemLinks.Add(Me.AuswahlDatum1, False, "", "", True)
        Me.RibbonPageGroup_Auswahl.ItemLinks.Add(Me.AuswahlMonatPlus, False, "", "", True)
        Me.RibbonPageGroup_Auswahl.ItemLinks.Add(Me.AuswahlAlleMonate1, False, "", "", True)
        Me.RibbonPageGroup_Auswahl.Name = "RibbonPageGroup_Auswahl"
        Me.RibbonPageGroup_Auswahl.ShowCaptionButton = False
        ToolTipTitleItem60.Text = "Zeitauswahl"
        ToolTipItem49.LeftIndent = 6
        ToolTipItem49.Text = "Zeitraum der angezeigten Reisen eingrenzen."
        SuperToolTip49.Items.Add(ToolTipTitleItem60)
        SuperToolTip49.Items.Add(ToolTipItem49)
        Me.RibbonPageGroup_Auswahl.SuperTip = SuperToolTip49
        Me.RibbonPageGroup_Auswahl.Text = "Zeitauswahl"
        Me.RibbonPageGroup_ReisendeAusw.ItemLinks.Add(Me.bbiReisendeAusw)
        Me.RibbonPageGroup_ReisendeAusw.Name = "RibbonPageGroup_ReisendeAusw"
        Me.RibbonPageGroup_ReisendeAusw.ShowCaptionButton = False
        ToolTipTitleItem61.Text = "Reisende"
        ToolTipItem50.LeftIndent = 6
        ToolTipItem50.Text = "Angezeigten Reisenden oder alle anzeigen."
        ToolTipTitleItem62.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Users216
        ToolTipTitleItem62.Appearance.Options.UseImage = True
        ToolTipTitleItem62.Image = Global.TeltaVan.My.Resources.Resources.Users216
        ToolTipTitleItem62.LeftIndent = 6
        SuperToolTip50.Items.Add(ToolTipTitleItem61)
        SuperToolTip50.Items.Add(ToolTipItem50)
        SuperToolTip50.Items.Add(ToolTipTitleItem62)
        Me.RibbonPageGroup_ReisendeAusw.SuperTip = SuperToolTip50
        Me.RibbonPageGroup_ReisendeAusw.Text = "Reisende"
        Me.RibbonPageGroup_Zahlstatus.ItemLinks.Add(Me.bbiZahlStatus)
        Me.RibbonPageGroup_Zahlstatus.Name = "RibbonPageGroup_Zahlstatus"
        Me.RibbonPageGroup_Zahlstatus.ShowCaptionButton = False
        ToolTipTitleItem63.Text = "Zahlstatus"
        ToolTipItem51.LeftIndent = 6
        ToolTipItem51.Text = "Anzeige aller Reisen, nur bereits bezahlter Reisen oder nur offener Reisen mit Re" & _
    "stbetrag"
        ToolTipTitleItem64.Appearance.Image = Global.TeltaVan.My.Resources.Resources.CurrencyNotes
        ToolTipTitleItem64.Appearance.Options.UseImage = True
        ToolTipTitleItem64.Image = Global.TeltaVan.My.Resources.Resources.CurrencyNotes
        ToolTipTitleItem64.LeftIndent = 6
        SuperToolTip51.Items.Add(ToolTipTitleItem63)
        SuperToolTip51.Items.Add(ToolTipItem51)
        SuperToolTip51.Items.Add(ToolTipTitleItem64)
        Me.RibbonPageGroup_Zahlstatus.SuperTip = SuperToolTip51
        Me.RibbonPageGroup_Zahlstatus.Text = "Zahlstatus"
        Me.RibbonPage_Stammdaten.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Reisende, Me.RibbonPageGroup_Sonstiges, Me.RibbonPageGroup_Orte, Me.RibbonPageGroup_Waehrungen, Me.RibbonPageGroup_Kostenstellen})
        Me.RibbonPage_Stammdaten.Name = "RibbonPage_Stammdaten"
        Me.RibbonPage_Stammdaten.Text = "Stammdaten"
        Me.RibbonPageGroup_Reisende.ItemLinks.Add(Me.BarButton_stamm_mitarb)
        Me.RibbonPageGroup_Reisende.Name = "RibbonPageGroup_Reisende"
        Me.RibbonPageGroup_Reisende.ShowCaptionButton = False
        Me.RibbonPageGroup_Reisende.Text = "Reisende"
        Me.RibbonPageGroup_Sonstiges.ItemLinks.Add(Me.BarButton_stamm_kfz)
        Me.RibbonPageGroup_Sonstiges.ItemLinks.Add(Me.BarButton_stamm_beleg)
        Me.RibbonPageGroup_Sonstiges.ItemLinks.Add(Me.BarButton_stamm_zahlung)
        Me.RibbonPageGroup_Sonstiges.Name = "RibbonPageGroup_Sonstiges"
        Me.RibbonPageGroup_Sonstiges.ShowCaptionButton = False
        Me.RibbonPageGroup_Sonstiges.Text = "Sonstiges"
        Me.RibbonPageGroup_Orte.ItemLinks.Add(Me.BarButton_stamm_startorte)
        Me.RibbonPageGroup_Orte.ItemLinks.Add(Me.BarButton_stamm_zielorte)
        Me.RibbonPageGroup_Orte.ItemLinks.Add(Me.BarButton_stamm_entfernung)
        Me.RibbonPageGroup_Orte.Name = "RibbonPageGroup_Orte"
        Me.RibbonPageGroup_Orte.ShowCaptionButton = False
        ToolTipTitleItem65.Text = "Zielorte..."
        ToolTipItem52.LeftIndent = 6
        ToolTipItem52.Text = "Zeilorte für In- und Auslandsreisen bearbeiten."
        ToolTipTitleItem66.Appearance.Image = Global.TeltaVan.My.Resources.Resources.ziel
        ToolTipTitleItem66.Appearance.Options.UseImage = True
        ToolTipTitleItem66.Image = Global.TeltaVan.My.Resources.Resources.ziel
        ToolTipTitleItem66.LeftIndent = 6
        SuperToolTip52.Items.Add(ToolTipTitleItem65)
        SuperToolTip52.Items.Add(ToolTipItem52)
        SuperToolTip52.Items.Add(ToolTipTitleItem66)
        Me.RibbonPageGroup_Orte.SuperTip = SuperToolTip52
        Me.RibbonPageGroup_Orte.Text = "Orte"
        Me.RibbonPageGroup_Waehrungen.ItemLinks.Add(Me.BarButton_stamm_Fremdwa)
        Me.RibbonPageGroup_Waehrungen.ItemLinks.Add(Me.BarButton_stamm_Kurse)
        Me.RibbonPageGroup_Waehrungen.Name = "RibbonPageGroup_Waehrungen"
        Me.RibbonPageGroup_Waehrungen.ShowCaptionButton = False
        ToolTipTitleItem67.Text = "Kurse..."
        ToolTipItem53.LeftIndent = 6
        ToolTipItem53.Text = "Währungskurse aktivierter Währungen bearbeiten."
        ToolTipTitleItem68.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Kurse
        ToolTipTitleItem68.Appearance.Options.UseImage = True
        ToolTipTitleItem68.Image = Global.TeltaVan.My.Resources.Resources.Kurse
        ToolTipTitleItem68.LeftIndent = 6
        SuperToolTip53.Items.Add(ToolTipTitleItem67)
        SuperToolTip53.Items.Add(ToolTipItem53)
        SuperToolTip53.Items.Add(ToolTipTitleItem68)
        Me.RibbonPageGroup_Waehrungen.SuperTip = SuperToolTip53
        Me.RibbonPageGroup_Waehrungen.Text = "Währungen"
        Me.RibbonPageGroup_Kostenstellen.ItemLinks.Add(Me.bbiKostenstelle1)
        Me.RibbonPageGroup_Kostenstellen.ItemLinks.Add(Me.bbiKostenstelle2)
        Me.RibbonPageGroup_Kostenstellen.Name = "RibbonPageGroup_Kostenstellen"
        Me.RibbonPageGroup_Kostenstellen.ShowCaptionButton = False
        ToolTipTitleItem69.Text = "Kostenstellen"
        ToolTipItem54.LeftIndent = 6
        ToolTipItem54.Text = "Stammdaten Kostenstellen 1 und Kostenstellen 2 bearbeiten"
        ToolTipTitleItem70.Appearance.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem70.Appearance.Options.UseImage = True
        ToolTipTitleItem70.Image = Global.TeltaVan.My.Resources.Resources.KostSt32
        ToolTipTitleItem70.LeftIndent = 6
        SuperToolTip54.Items.Add(ToolTipTitleItem69)
        SuperToolTip54.Items.Add(ToolTipItem54)
        SuperToolTip54.Items.Add(ToolTipTitleItem70)
        Me.RibbonPageGroup_Kostenstellen.SuperTip = SuperToolTip54
        Me.RibbonPageGroup_Kostenstellen.Text = "Kostenstellen"
        Me.RibbonPage_Datenaustausch.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Reisekosten, Me.RibbonPageGroup_Einstellungen, Me.RibbonPageGroup_Rechenzentrum, Me.RibbonPageGroup_Datenbank, Me.RibbonPageGroup_Cloud})
        Me.RibbonPage_Datenaustausch.Name = "RibbonPage_Datenaustausch"
        Me.RibbonPage_Datenaustausch.Text = "Datenaustausch"
        Me.RibbonPageGroup_Reisekosten.ItemLinks.Add(Me.BarButton_Rei_Import)
        Me.RibbonPageGroup_Reisekosten.ItemLinks.Add(Me.BarButton_Rei_export)
        Me.RibbonPageGroup_Reisekosten.Name = "RibbonPageGroup_Reisekosten"
        Me.RibbonPageGroup_Reisekosten.ShowCaptionButton = False
        Me.RibbonPageGroup_Reisekosten.Text = "Reisekosten"
        Me.RibbonPageGroup_Einstellungen.ItemLinks.Add(Me.BarButton_Einstell_import)
        Me.RibbonPageGroup_Einstellungen.ItemLinks.Add(Me.BarButton_Einstell_export)
        Me.RibbonPageGroup_Einstellungen.Name = "RibbonPageGroup_Einstellungen"
        Me.RibbonPageGroup_Einstellungen.ShowCaptionButton = False
        Me.RibbonPageGroup_Einstellungen.Text = "Einstellungen"
        Me.RibbonPageGroup_Rechenzentrum.ItemLinks.Add(Me.BarButton_rei_exportftp, True)
        Me.RibbonPageGroup_Rechenzentrum.ItemLinks.Add(Me.BarButton_ftp_einstellungen)
        Me.RibbonPageGroup_Rechenzentrum.ItemLinks.Add(Me.BarButton_ftp_browser)
        Me.RibbonPageGroup_Rechenzentrum.Name = "RibbonPageGroup_Rechenzentrum"
        Me.RibbonPageGroup_Rechenzentrum.ShowCaptionButton = False
        Me.RibbonPageGroup_Rechenzentrum.Text = "Rechenzentrum"
        Me.RibbonPageGroup_Datenbank.ItemLinks.Add(Me.bbiDatenbankImport)
        Me.RibbonPageGroup_Datenbank.ItemLinks.Add(Me.bbiDatenbankExport)
        Me.RibbonPageGroup_Datenbank.Name = "RibbonPageGroup_Datenbank"
        Me.RibbonPageGroup_Datenbank.ShowCaptionButton = False
        Me.RibbonPageGroup_Datenbank.Text = "Datenbanken"
        Me.RibbonPageGroup_Cloud.ItemLinks.Add(Me.bbiExportCloud)
        Me.RibbonPageGroup_Cloud.ItemLinks.Add(Me.bbiCloudInfos)
        Me.RibbonPageGroup_Cloud.Name = "RibbonPageGroup_Cloud"
        Me.RibbonPageGroup_Cloud.ShowCaptionButton = False
        Me.RibbonPageGroup_Cloud.Text = "Muster-Reisekosten Cloud"
        Me.RibbonPage_Verwaltung.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Kontierung, Me.RibbonPageGroup_Pauschalen, Me.RibbonPageGroup_Benutzerverw, Me.RibbonPageGroup_Administration})
        Me.RibbonPage_Verwaltung.Name = "RibbonPage_Verwaltung"
        Me.RibbonPage_Verwaltung.Text = "Verwaltung"
        Me.RibbonPageGroup_Kontierung.ItemLinks.Add(Me.BarButton_Kont_kont)
        Me.RibbonPageGroup_Kontierung.ItemLinks.Add(Me.BarButton_Kont_bearbeiten)
        Me.RibbonPageGroup_Kontierung.Name = "RibbonPageGroup_Kontierung"
        Me.RibbonPageGroup_Kontierung.ShowCaptionButton = False
        ToolTipTitleItem71.Text = "Kontierung..."
        ToolTipItem55.LeftIndent = 6
        ToolTipItem55.Text = "Kontierung durchführen"
        ToolTipTitleItem72.Appearance.Image = Global.TeltaVan.My.Resources.Resources.Database_Wizard32
        ToolTipTitleItem72.Appearance.Options.UseImage = True
        ToolTipTitleItem72.Image = Global.TeltaVan.My.Resources.Resources.Database_Wizard32
        ToolTipTitleItem72.LeftIndent = 6
        SuperToolTip55.Items.Add(ToolTipTitleItem71)
        SuperToolTip55.Items.Add(ToolTipItem55)
        SuperToolTip55.Items.Add(ToolTipTitleItem72)
        Me.RibbonPageGroup_Kontierung.SuperTip = SuperToolTip55
        Me.RibbonPageGroup_Kontierung.Text = "Kontierung"
        Me.RibbonPageGroup_Pauschalen.ItemLinks.Add(Me.BarButton_psch_übernacht)
        Me.RibbonPageGroup_Pauschalen.ItemLinks.Add(Me.BarButton_psch_sachbezuege)
        Me.RibbonPageGroup_Pauschalen.ItemLinks.Add(Me.BarButton_psch_fahrtkosten)
        Me.RibbonPageGroup_Pauschalen.ItemLinks.Add(Me.BarButton_psch_verpflegung)
        Me.RibbonPageGroup_Pauschalen.Name = "RibbonPageGroup_Pauschalen"
        Me.RibbonPageGroup_Pauschalen.ShowCaptionButton = False
        Me.RibbonPageGroup_Pauschalen.Text = "Pauschalenverwaltung"
        Me.RibbonPageGroup_Benutzerverw.ItemLinks.Add(Me.BarButton_Einstell_admin)
        Me.RibbonPageGroup_Benutzerverw.Name = "RibbonPageGroup_Benutzerverw"
        Me.RibbonPageGroup_Benutzerverw.ShowCaptionButton = False
        Me.RibbonPageGroup_Benutzerverw.Text = "BBS-System"
        Me.RibbonPageGroup_Administration.ItemLinks.Add(Me.BarButton_einstell_repair)
        Me.RibbonPageGroup_Administration.ItemLinks.Add(Me.BarButton_einstell_path)
        Me.RibbonPageGroup_Administration.ItemLinks.Add(Me.BarButton_einstell_backup)
        Me.RibbonPageGroup_Administration.ItemLinks.Add(Me.bbiAutoNummer, True)
        Me.RibbonPageGroup_Administration.Name = "RibbonPageGroup_Administration"
        Me.RibbonPageGroup_Administration.ShowCaptionButton = False
        ToolTipTitleItem73.Text = "Benutzerverwaltung..."
        ToolTipItem56.LeftIndent = 6
        ToolTipItem56.Text = "Benutzer bearbeiten und Rechte verwalten."
        ToolTipTitleItem74.Appearance.Image = Global.TeltaVan.My.Resources.Resources.user_security
        ToolTipTitleItem74.Appearance.Options.UseImage = True
        ToolTipTitleItem74.Image = Global.TeltaVan.My.Resources.Resources.user_security
        ToolTipTitleItem74.LeftIndent = 6
        SuperToolTip56.Items.Add(ToolTipTitleItem73)
        SuperToolTip56.Items.Add(ToolTipItem56)
        SuperToolTip56.Items.Add(ToolTipTitleItem74)
        Me.RibbonPageGroup_Administration.SuperTip = SuperToolTip56
        Me.RibbonPageGroup_Administration.Text = "Administration"
        Me.RibbonPage_Hilfe.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Support, Me.RibbonPageGroup_Info, Me.RibbonPageGroup_Update})
        Me.RibbonPage_Hilfe.Name = "RibbonPage_Hilfe"
        Me.RibbonPage_Hilfe.Text = "Hilfe"
        Me.RibbonPageGroup_Support.ItemLinks.Add(Me.BarButton_hilfe_support)
        Me.RibbonPageGroup_Support.ItemLinks.Add(Me.BarButton_hilfe_fernbetreuung)
        Me.RibbonPageGroup_Support.ItemLinks.Add(Me.BarButton_hilfe_firmasenden)
        Me.RibbonPageGroup_Support.Name = "RibbonPageGroup_Support"
        Me.RibbonPageGroup_Support.ShowCaptionButton = False
        Me.RibbonPageGroup_Support.Text = "Support"
        Me.RibbonPageGroup_Info.ItemLinks.Add(Me.BarButton_hilfe_freischalten)
        Me.RibbonPageGroup_Info.ItemLinks.Add(Me.BarButton_hilfe_hilfe)
        Me.RibbonPageGroup_Info.ItemLinks.Add(Me.BarButton_hilfe_fachinfo)
        Me.RibbonPageGroup_Info.ItemLinks.Add(Me.BarButton_hilfe_ueber)
        Me.RibbonPageGroup_Info.ItemLinks.Add(Me.BarButton_hilfe_homepage)
        Me.RibbonPageGroup_Info.Name = "RibbonPageGroup_Info"
        Me.RibbonPageGroup_Info.ShowCaptionButton = False
        Me.RibbonPageGroup_Info.Text = "Info"
        Me.RibbonPageGroup_Update.ItemLinks.Add(Me.BarButton_hilfe_updates)
        Me.RibbonPageGroup_Update.ItemLinks.Add(Me.BarButton_hilfe_updates_auto)
        Me.RibbonPageGroup_Update.ItemLinks.Add(Me.bbiVersInfo, True)
        Me.RibbonPageGroup_Update.Name = "RibbonPageGroup_Update"
        Me.RibbonPageGroup_Update.ShowCaptionButton = False
        Me.RibbonPageGroup_Update.Text = "Update"
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        Me.MitarbeiterBarEditEdit.AutoHeight = False

    End Sub

End Class
