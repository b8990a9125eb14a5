#Region "Imports"

Imports Microsoft.Win32

Imports System
Imports System.IO
Imports System.Xml
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms

Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Serializing

Imports GalraLixFTPClient
Imports System.Web.Mail
Imports DevExpress.XtraBars.Ribbon

#End Region

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Menübuttons zuweisen"

    ''' <summary>
    ''' Sets ribbon groups, menu buttons and context entries from gl_programmVariante, the module
    ''' flags and CheckZugriff. Many items are assigned more than once and the last assignment wins,
    ''' so the order of the blocks is part of the rules.
    ''' </summary>
    Public Sub SetBerechtigungen()

        ' Both variables are given values only in the transfer.xml block at the end of the method,
        ' and sText holds that file's full path.
        Dim xml_doc As XmlDocument
        Dim xml_node As XmlNode

        Dim sText As String


        'Antragsverfahren Ein-/Ausblenden
        If ConnLog = True Then
            ' The panel needs all three conditions: ConnLog, the client setting exactly "1", and
            ' at least one row in GridView2. Any other setting value, or an empty grid, hides it.
            If Einstellungen.getKonfigMandant("RKAntragsverfahren") = "1" Then
                If GridView2.RowCount > 0 Then
                    Me.AntragsPanel.Visible = True
                Else
                    Me.AntragsPanel.Visible = False
                End If
            Else
                Me.AntragsPanel.Visible = False
            End If

        Else
            Me.AntragsPanel.Visible = False
        End If

        ' All four buttons are reset to hidden on every call, before InitRecent runs.
        Me.BarButton_last1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.BarButton_last2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.BarButton_last3.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.BarButton_last4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        'LetzteFirmenm enü transferieren
        InitRecent()

        ' Only 0, 1, 2 and 3 are handled. Any other value skips the switch and leaves those items
        ' as they were, while the block for gl_programmVariante <> 0 still runs.
        Select Case gl_programmVariante
            ' In the basic edition nothing here calls CheckZugriff. The matching fixed buttons are
            ' set in the Else branch further down.
            Case 0
                ' The basic edition hides the month-end and Extras folders and the
                ' monthly-overview items, and shows the data-exchange page with its update group.
                ' Neither the Else branch after the switch nor anything else in this method
                ' touches these items for edition 0, so these values are final there.
                Me.Bar_Monatsabschluss.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.Bar_Extras.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Monatsuebersicht.Visible = False 'Vertreter


                Me.BarButton_Extras_ueber.Visibility = DevExpress.XtraBars.BarItemVisibility.Never 'Nur Chef
                Me.bbiMonatsuebersichtMenu.Visibility = BarItemVisibility.Never

                Me.RibbonPage_Datenaustausch.Visible = True
                Me.RibbonPageGroup_Update.Visible = True

                ' Rechenzentrum is set only here and in the module check of editions 1 and 3. No
                ' rights check changes it later.
                Me.RibbonPageGroup_Reisekosten.Visible = False
                Me.RibbonPageGroup_Rechenzentrum.Visible = False
                Me.RibbonPageGroup_Einstellungen.Visible = False

                ' In edition 0 no right is checked for these trip-export and FTP buttons. The Else
                ' branch below hides the FTP browser and trip export again.
                Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_rei_exportftp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_ftp_einstellungen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


                ' The posting group and its two buttons are hidden. Bar_Kontierung itself is not
                ' set for edition 0 and keeps its previous state.
                Me.RibbonPageGroup_Kontierung.Visible = False


                Me.RibbonPageGroup_Benutzerverw.Visible = False ' BS löschen
                Me.RibbonPageGroup_Einstellungen.Visible = False ' je Invisible

                ' The Administration group stays visible in the basic edition, while its user and
                ' cost-centre groups and buttons are hidden.
                Me.RibbonPageGroup_Administration.Visible = True
                ' RibbonPageGroup_Datenbank is never set for edition 0, so it keeps whatever state
                ' it had.
                Me.RibbonPageGroup_Kostenstellen.Visible = False


                'Benutzerverwaltung und Kostenstellen aus den AdministrationBuutons löschen

                Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                ' Settings export and import are hidden here and again in the Else branch further
                ' down.
                Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                ' Edition 0 skips the BBS check, so the settings button and menu entry for user
                ' administration stay hidden.
                Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Never


                ' Editions 0, 1 and 3 show this button. Edition 2 leaves it as it was.
                Me.BarButton_einstell_repair.Visibility = BarItemVisibility.Always

                'Einstellungen für Einstellungen verstecken:
                Me.bbiAutoNummer.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                ' Every context entry listed here is hidden. ContLine2 is recomputed at the end
                ' from Cont_Export and Cont_FTP, and both are False here, so it stays hidden.
                ' Cont_Copy, Cont_Delete and Cont_Bezahlt are not set for edition 0 anywhere in
                ' this method.
                Me.ContLine2.Visible = False
                Me.Cont_Export.Visible = False
                Me.Cont_FTP.Visible = False
                Me.ContLine3.Visible = False
                Me.Cont_AllExp.Visible = False
                Me.ContLinie4.Visible = False
                Me.Cont_FibuExport.Visible = False
                Me.Cont_Code.Visible = False


            ' Editions 1 and 3 share this branch. Only edition 3 gets posting, cost centres and
            ' database import/export below.
            Case 1, 3
                'Fibus auslassen
                Me.Bar_Monatsabschluss.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                ' Editions 1 and 3 start with the month-end and Extras folders visible. The
                ' Monatsabschluss and MoÜbersicht rights further down can still hide them.
                Me.Bar_Extras.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Monatsuebersicht.Visible = True

                Me.BarButton_Extras_ueber.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.bbiMonatsuebersichtMenu.Visibility = BarItemVisibility.Always

                'Einstellungen
                Me.RibbonPageGroup_Reisekosten.Visible = True


                Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarButton_einstell_repair.Visibility = BarItemVisibility.Always


                ' Cont_FTP is set False here, then decided by MODUL_RECHENZENTRUM just below, and
                ' finally by the FTPUpload right. ContLine3, Cont_AllExp, ContLinie4 and Cont_Code
                ' get no later check, so these values are final for editions 1 and 3.
                Me.ContLine2.Visible = True
                Me.Cont_Export.Visible = True
                Me.ContLine3.Visible = True
                Me.Cont_AllExp.Visible = True
                Me.Cont_FTP.Visible = False
                Me.ContLinie4.Visible = False
                Me.Cont_Code.Visible = False

                'Prüfung, ob Rechenzentrumsmodul oder nicht
                If MODUL_RECHENZENTRUM = True Then
                    ' The Reisekosten group was already shown above. Without the module it is
                    ' hidden again, until ImExpReise decides it once more.
                    ' RibbonPageGroup_Rechenzentrum and BarButton_ftp_einstellungen get no rights
                    ' check, so for them the module flag is final.
                    Me.RibbonPageGroup_Reisekosten.Visible = True
                    Me.RibbonPageGroup_Rechenzentrum.Visible = True

                    Me.BarButton_rei_exportftp.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.BarButton_ftp_einstellungen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                    Me.Cont_FTP.Visible = True
                Else
                    Me.RibbonPageGroup_Reisekosten.Visible = False
                    Me.RibbonPageGroup_Rechenzentrum.Visible = False

                    Me.BarButton_rei_exportftp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.BarButton_ftp_einstellungen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


                    Me.Cont_FTP.Visible = False
                End If

                ' The BBS right checked further down sets BarButton_Einstell_admin and
                ' bbiBenutzerverwaltungMenu again, so this choice only holds until then.
                If MODUL_BENUTZER = True Then
                    Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Always
                Else
                    Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Always
                End If


                'Kontierung muss zuletzt nochmal überarbeitet werden, es liegt im Menü "Extras"
                If gl_programmVariante = 3 Then
                    ' In edition 3 the Kontierung right controls the posting button and the FiBu
                    ' export context entry together.
                    If CheckZugriff("Kontierung") Then

                        Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Always


                        Me.Cont_FibuExport.Visible = True


                    Else
                        Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                        Me.Cont_FibuExport.Visible = False

                    End If
                    ' Kontierungsdaten controls only the button for editing posting data.
                    If CheckZugriff("Kontierungsdaten") Then
                        Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always


                    Else
                        Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


                    End If

                    ' The group is hidden only when both rights are missing. And does not
                    ' short-circuit, so CheckZugriff is always called for both names.
                    If CheckZugriff("Kontierung") = False And CheckZugriff("Kontierungsdaten") = False Then
                        Me.RibbonPageGroup_Kontierung.Visible = False
                    Else
                        Me.RibbonPageGroup_Kontierung.Visible = True
                    End If
                    'Einstellungen sichtbar machen
                    If Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
                        ' Bar_Kontierung is only ever set to Never in this method. For example,
                        ' Kontierung granted and Kontierungsdaten denied gives Always and Never,
                        ' the And is False, and the folder is left as it was.
                        Me.Bar_Kontierung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    End If

                    ' For edition 3 this is overwritten further down by the ImExpEinstell right.
                    Me.RibbonPageGroup_Einstellungen.Visible = True

                    ' Only editions 2 and 3 check the Kostenstellen right. Edition 1 hides the
                    ' group in the Else branch below, and edition 0 hides it in its case.
                    If CheckZugriff("Kostenstellen") = True Then
                        Me.RibbonPageGroup_Kostenstellen.Visible = True
                    Else
                        Me.RibbonPageGroup_Kostenstellen.Visible = False
                    End If
                    ' RibbonPageGroup_Datenbank is set only for editions 2 and 3. Edition 1 leaves
                    ' it unchanged.
                    If CheckZugriff("DatenbImpExp") = True Then
                        Me.RibbonPageGroup_Datenbank.Visible = True
                    Else
                        Me.RibbonPageGroup_Datenbank.Visible = False
                    End If


                Else
                    ' Edition 1 gets no posting, cost-centre or FiBu export items. Cont_FibuExport
                    ' gets no later check, so it stays hidden for edition 1.
                    Me.RibbonPageGroup_Kontierung.Visible = False
                    Me.Bar_Kontierung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never


                    ' The ImExpEinstell right further down sets these two buttons again. A user of
                    ' edition 1 who holds that right still gets settings import and export.
                    Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                    Me.RibbonPageGroup_Einstellungen.Visible = False

                    Me.Cont_FibuExport.Visible = False
                    Me.RibbonPageGroup_Kostenstellen.Visible = False


                End If

                'Einstellung Automatische Nummerierung
                If CheckZugriff("AutoNummer") = True Then
                    ' The same AutoNummer check runs for edition 2. Edition 0 always hides the
                    ' button.
                    Me.bbiAutoNummer.Visibility = BarItemVisibility.Always
                Else
                    Me.bbiAutoNummer.Visibility = BarItemVisibility.Never
                End If

                'Einstellung Export VMA
                If Setup.bExportVMA = True Then
                    ' With Setup.bExportVMA False, bbiExportVMA is not touched here and keeps its
                    ' previous state.
                    If CheckZugriff("ExportVMA") = True Then
                        Me.bbiExportVMA.Visibility = BarItemVisibility.Always
                    Else
                        Me.bbiExportVMA.Visibility = BarItemVisibility.Never

                    End If
                End If

            ' Edition 2 uses no module flags. Its items follow the user's rights only.
            Case 2
                ' Both folders start visible. The Monatsabschluss and MoÜbersicht rights decide
                ' them again further down.
                Me.Bar_Monatsabschluss.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
                Me.Bar_Extras.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner

                'Chef hat alles, nach Zugriffsberechtigung anzeigen
                Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
                Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Always

                ' Edition 2 applies the same posting rules as edition 3, but no module flag is
                ' involved.
                If CheckZugriff("Kontierung") Then
                    Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                    Me.Cont_FibuExport.Visible = True
                Else
                    Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                    Me.Cont_FibuExport.Visible = False
                End If


                If CheckZugriff("Kontierungsdaten") Then
                    Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always


                Else
                    Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                End If

                If CheckZugriff("Kontierung") = False And CheckZugriff("Kontierungsdaten") = False Then
                    Me.RibbonPageGroup_Kontierung.Visible = False
                Else
                    Me.RibbonPageGroup_Kontierung.Visible = True
                End If

                If Me.BarButton_Kont_kont.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_Kont_bearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
                    Me.Bar_Kontierung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End If

                ' The ImExpEinstell right further down replaces this value.
                Me.RibbonPageGroup_Einstellungen.Visible = True

                ' Cost centres and database import/export follow their rights exactly as in
                ' edition 3.
                If CheckZugriff("Kostenstellen") = True Then
                    Me.RibbonPageGroup_Kostenstellen.Visible = True
                Else
                    Me.RibbonPageGroup_Kostenstellen.Visible = False
                End If
                If CheckZugriff("DatenbImpExp") = True Then
                    Me.RibbonPageGroup_Datenbank.Visible = True
                Else
                    Me.RibbonPageGroup_Datenbank.Visible = False
                End If



                'Einstellung Automatische Nummerierung
                If CheckZugriff("AutoNummer") = True Then
                    Me.bbiAutoNummer.Visibility = BarItemVisibility.Always
                Else
                    Me.bbiAutoNummer.Visibility = BarItemVisibility.Never
                End If

                'Einstellung Export VMA
                If CheckZugriff("ExportVMA") = True Then
                    ' Unlike editions 1 and 3, the ExportVMA right is applied here without
                    ' checking Setup.bExportVMA.
                    Me.bbiExportVMA.Visibility = BarItemVisibility.Always
                Else
                    Me.bbiExportVMA.Visibility = BarItemVisibility.Never
                End If


                ' Edition 2 shows every context entry. Only Cont_Export and Cont_FTP are decided
                ' again, by ImExpReise and FTPUpload. The other entries, Cont_Code included, keep
                ' these values.
                Me.ContLine2.Visible = True
                Me.Cont_Export.Visible = True
                Me.ContLine3.Visible = True
                Me.Cont_AllExp.Visible = True
                Me.Cont_FTP.Visible = True
                Me.ContLinie4.Visible = True
                Me.Cont_Code.Visible = True

        End Select

        ' For editions 1, 2 and 3 this block runs after the edition switch. Its rights checks
        ' overwrite several items the switch already set: trip export and import, FTP browser, FTP
        ' upload, the Einstellungen and Reisekosten groups, user administration and the monthly
        ' overview. A right therefore wins over the edition default, and moving this block above
        ' the switch would reverse that.
        If gl_programmVariante <> 0 Then


            ' The login buttons appear in every edition except 0, where the Else branch hides
            ' them.
            Me.BarButton_Login2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Sub
            Me.BarButton_Hilfe_Login.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner

            'Berechtigungsprüfung zur Freischaltung von Menübuttons zur Reiseverwaltung

            If CheckZugriff("FaSaveAs") = True Then
                ' From here on, each right shows its items when granted and hides them otherwise.
                ' Calling the method again after another login therefore updates the menu in both
                ' directions.
                Me.BarButton_Dat_saveas.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Else
                Me.BarButton_Dat_saveas.Visibility = DevExpress.XtraBars.BarItemVisibility.Never 'Ordner
            End If

            If CheckZugriff("FaNeu") = True Then
                Me.BarButton_Dat_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Else
                Me.BarButton_Dat_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Never 'Ordner
            End If

            If CheckZugriff("Firma") = True Then
                Me.BarButton_stamm_firma.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_firma.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If CheckZugriff("Mitarbeiter") = True Then
                ' The Mitarbeiter right also controls the Reisende group and the employee menu
                ' entry, not only the master-data button.
                Me.BarButton_stamm_mitarb.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Reisende.Visible = True

                Me.bbiMitarbeiterMenu.Visibility = BarItemVisibility.Always

            Else
                Me.BarButton_stamm_mitarb.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Reisende.Visible = False

                Me.bbiMitarbeiterMenu.Visibility = BarItemVisibility.Never

            End If

            If CheckZugriff("Fahrzeuge") = True Then
                ' Vehicles, document types and payment types each control one button. Together
                ' they decide the Sonstiges group below.
                Me.BarButton_stamm_kfz.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_kfz.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            If CheckZugriff("Belegarten") = True Then
                Me.BarButton_stamm_beleg.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_beleg.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            If CheckZugriff("Zahlungsarten") = True Then
                Me.BarButton_stamm_zahlung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_zahlung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            ' The Sonstiges group hides only when none of its three rights is granted. Each of
            ' these CheckZugriff names is queried a second time here.
            If CheckZugriff("Fahrzeuge") = False And CheckZugriff("Belegarten") = False And CheckZugriff("Zahlungsarten") = False Then
                Me.RibbonPageGroup_Sonstiges.Visible = False
            Else
                Me.RibbonPageGroup_Sonstiges.Visible = True
            End If
            If CheckZugriff("Zielorte") = True Then
                ' The Zielorte right controls both the destinations and the distances button.
                Me.BarButton_stamm_zielorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarButton_stamm_entfernung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_zielorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_stamm_entfernung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            If CheckZugriff("Startorte") = True Then
                Me.BarButton_stamm_startorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_stamm_startorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            ' For example, with Zielorte denied and Startorte granted, the second comparison is
            ' False, the And is False, and the Orte group stays visible.
            If CheckZugriff("Zielorte") = False And CheckZugriff("Startorte") = False Then
                Me.RibbonPageGroup_Orte.Visible = False
            Else
                Me.RibbonPageGroup_Orte.Visible = True
            End If

            If CheckZugriff("Waehrung") = True Then
                ' The two currency buttons are not part of the Stammdaten folder check below. That
                ' folder can be hidden while these buttons are granted.
                Me.BarButton_stamm_Kurse.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarButton_stamm_Fremdwa.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.RibbonPageGroup_Waehrungen.Visible = True
            Else
                Me.BarButton_stamm_Kurse.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_stamm_Fremdwa.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.RibbonPageGroup_Waehrungen.Visible = False
            End If

            ' This reads the eight master-data buttons just set above, so it must follow those
            ' checks. The folder is hidden only when all eight are hidden, and this method never
            ' shows it again.
            If Me.BarButton_stamm_firma.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_mitarb.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_kfz.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_beleg.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_zahlung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_zielorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_startorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Never And Me.BarButton_stamm_entfernung.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
                Me.Bar_Stammdaten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            ' This also decides RibbonPageGroup_Reisekosten and Cont_Export, replacing the values
            ' from the edition switch and the module check.
            If CheckZugriff("ImExpReise") = True Then
                Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                ' Trip export depends on ImExpReise alone. For example, with ImExpReise granted
                ' and ReiNeu denied, export stays Always, while import is set Always here and then
                ' Never in the ReiNeu branch.
                Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Reisekosten.Visible = True

                Me.Cont_Export.Visible = True
            Else
                Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Reisekosten.Visible = False

                Me.Cont_Export.Visible = False
            End If
            If CheckZugriff("ImExpEinstell") = True Then
                ' For editions 1 to 3 this is the final value of the settings import and export
                ' buttons and of the Einstellungen group.
                Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Einstellungen.Visible = True
            Else
                Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Einstellungen.Visible = False
            End If
            ' This check runs after ImExpReise, so BarButton_Rei_Import also depends on ReiNeu.
            ' It is shown only with both rights and hidden without ReiNeu.
            If CheckZugriff("ReiNeu") = True Then

                ' ReiNeu shows the new-trip and copy actions in every form: the menu button, both
                ' large buttons and the copy context entry.
                Me.BarButton_Rei_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_neuereise.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_neuereise2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.BarButton_Rei_Copy.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_Copy.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_Copy2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.Cont_Copy.Visible = True

                If CheckZugriff("ImExpReise") = True Then Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                ' Without ReiNeu, the copy actions and Cont_Copy stay hidden in every case. The
                ' new-trip buttons can still be shown again by the approval check below.
                Me.BarButton_Rei_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_neuereise.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_neuereise2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.BarButton_Rei_Copy.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_Copy.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_Copy2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.Cont_Copy.Visible = False

                'Die Neue Reise ist freigeschaltet, wenn Antragsverfahren aktiv ist
                If ConnLog = True Then

                    ' This uses the same ConnLog and "1" test as AntragsPanel, but without the
                    ' GridView2 row count. With the setting active, new trips can be created even
                    ' when the grid is empty.
                    If Einstellungen.getKonfigMandant("RKAntragsverfahren") = "1" Then
                        Me.BarButton_Rei_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        Me.BarLargeButton_neuereise.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        Me.BarLargeButton_neuereise2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    End If
                End If


                Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If


            If CheckZugriff("ReiLöschen") = True Then
                ' ReiLöschen controls the delete button, both large delete buttons and the delete
                ' context entry.
                Me.BarButton_Rei_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.BarLargeButton_delete2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.Cont_Delete.Visible = True
            Else
                Me.BarButton_Rei_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.BarLargeButton_delete2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.Cont_Delete.Visible = False
            End If
            If CheckZugriff("ReiAbrech") = True Then
                ' ReiAbrech affects only the Bezahlt context entry.
                Me.Cont_Bezahlt.Visible = True
            Else
                Me.Cont_Bezahlt.Visible = False
            End If

            ' This overrides the Bar_Monatsabschluss value from the edition switch.
            If CheckZugriff("Monatsabschluss") = True Then

                ' RibbonPageGroup_Abschluss is set only here, so edition 0 leaves it in its
                ' previous state.
                Me.Bar_Monatsabschluss.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Abschluss.Visible = True
            Else

                Me.Bar_Monatsabschluss.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Abschluss.Visible = False
            End If


            If CheckZugriff("MoÜbersicht") = True Then
                ' For editions 1 to 3 this is the final value of the monthly-overview button,
                ' group and menu entry.
                Me.BarButton_Extras_ueber.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                Me.RibbonPageGroup_Monatsuebersicht.Visible = True

                Me.bbiMonatsuebersichtMenu.Visibility = BarItemVisibility.Always
            Else
                Me.BarButton_Extras_ueber.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                Me.RibbonPageGroup_Monatsuebersicht.Visible = False

                Me.bbiMonatsuebersichtMenu.Visibility = BarItemVisibility.Never
            End If


            ' This depends on the MoÜbersicht result just above. Both editions 1, 3 and 2 set
            ' Bar_Extras to Always in the switch, so it is restored on each call.
            If Me.BarButton_Extras_ueber.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
                Me.Bar_Extras.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            ' This overrides both the edition 2 default and the MODUL_BENUTZER choice for editions
            ' 1 and 3.
            If CheckZugriff("BBS") = True Then
                ' The user-administration click handler checks the same BBS right after a fresh
                ' login, so showing the entry and opening the dialog follow one right.
                Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.RibbonPageGroup_Benutzerverw.Visible = True
                Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Always

            Else
                Me.BarButton_Einstell_admin.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.RibbonPageGroup_Benutzerverw.Visible = False
                Me.bbiBenutzerverwaltungMenu.Visibility = BarItemVisibility.Never
            End If

            'Pauschalen...
            If CheckZugriff("Pauschalen") Then
                ' The Pauschalen right controls both the submenu and the ribbon group.
                Me.BarSub_Einstell_pauschalen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.RibbonPageGroup_Pauschalen.Visible = True
            Else
                Me.BarSub_Einstell_pauschalen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.RibbonPageGroup_Pauschalen.Visible = False
            End If


            If CheckZugriff("EinstellBackup") Then
                ' Backup and path settings are two independent rights, each with a single button.
                Me.BarButton_einstell_backup.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_einstell_backup.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If CheckZugriff("EinstellPfad") Then
                Me.BarButton_einstell_path.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_einstell_path.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            If CheckZugriff("Freischaltung") Then
                ' Freischaltung controls the help button and the program menu entry for activation
                ' together.
                Me.BarButton_hilfe_freischalten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.bbiProgrammfreiMenu.Visibility = BarItemVisibility.Always
            Else
                Me.BarButton_hilfe_freischalten.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.bbiProgrammfreiMenu.Visibility = BarItemVisibility.Never
            End If
            If CheckZugriff("Updates") Then
                ' Manual and automatic updates are checked separately, so a user can hold one
                ' without the other.
                Me.BarButton_hilfe_updates.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_hilfe_updates.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If CheckZugriff("UpdatesAuto") Then
                Me.BarButton_hilfe_updates_auto.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_hilfe_updates_auto.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If


            If CheckZugriff("FTPExplorer") = True Then
                ' FTPExplorer replaces the module decision for the FTP browser only.
                ' BarButton_ftp_einstellungen is not checked again and keeps the module's value.
                Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If
            ' Cont_FTP follows FTPUpload here, regardless of the module decision above.
            If CheckZugriff("FTPUpload") = True Then
                ' For example, with ImExpReise denied and FTPUpload granted, Cont_Export is False
                ' and Cont_FTP True, so ContLine2 below stays visible.
                Me.BarButton_rei_exportftp.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.Cont_FTP.Visible = True
            Else
                Me.BarButton_rei_exportftp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.Cont_FTP.Visible = False
            End If

        Else
            ' The basic edition gets a fixed button set with no rights checks. Import and export
            ' of trips and settings stay hidden.
            Me.BarButton_ftp_browser.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ' Edition 0 sets this fixed set of buttons without any CheckZugriff call.
            Me.BarButton_Login2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.BarButton_Hilfe_Login.Visibility = DevExpress.XtraBars.BarItemVisibility.Never 'Ordner

            Me.BarButton_Dat_saveas.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Me.BarButton_Dat_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner

            ' All eight master-data buttons are shown. Bar_Stammdaten is not touched in this
            ' branch.
            Me.BarButton_stamm_firma.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_mitarb.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_kfz.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_beleg.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_zahlung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_zielorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_startorte.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_stamm_entfernung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            ' Only the first large new and delete buttons are shown. The second large variants and
            ' the copy buttons are not set for edition 0 and keep their previous state.
            Me.BarButton_Rei_neu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Me.BarLargeButton_neuereise.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Me.BarButton_Rei_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Always 'Ordner
            Me.BarLargeButton_delete.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            ' The Pauschalen submenu is shown, but RibbonPageGroup_Pauschalen is not set in this
            ' branch.
            Me.BarSub_Einstell_pauschalen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            ' bbiProgrammfreiMenu is not set for edition 0, although the matching help button is
            ' shown here.
            Me.BarButton_einstell_backup.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_einstell_path.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            Me.BarButton_hilfe_freischalten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_hilfe_updates.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.BarButton_hilfe_updates_auto.Visibility = DevExpress.XtraBars.BarItemVisibility.Always


            Me.BarButton_Rei_Import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.BarButton_Rei_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.BarButton_Einstell_import.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.BarButton_Einstell_export.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        End If


        ' This is computed last because the rights checks may have changed Cont_Export and
        ' Cont_FTP. The separator shows when either entry is visible. For example, export hidden
        ' and FTP shown keeps the line.
        If Me.Cont_Export.Visible = False And Me.Cont_FTP.Visible = False Then
            Me.ContLine2.Visible = False
        Else
            Me.ContLine2.Visible = True
        End If

        sText = ""


        ' The file is looked for next to the executable. If it is missing, nothing is loaded.
        sText = System.Windows.Forms.Application.StartupPath + "\transfer.xml"

        If System.IO.File.Exists(sText) = True Then

            xml_doc = New System.Xml.XmlDocument

            ' A file that cannot be read or parsed is ignored, and the method finishes normally.
            Try
                ' Load reads and parses the whole file. On success, xml_node refers to its root
                ' element.
                xml_doc.Load(sText)
                xml_node = xml_doc.DocumentElement()
            Catch ex As Exception

            End Try
        End If


    End Sub
#End Region

End Class
