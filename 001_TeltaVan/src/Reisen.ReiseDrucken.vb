' Saves the open trip's data and then builds up to four trip reports: the expense statement, the
' itemised list, the wage-tax report and the activity report. Each report is filled from the
' form's controls, from the trip row ExistRow and from SQL sums over the trip's child tables. The
' itemised list and the wage-tax report first rebuild the scratch tables tmpAbrechnungDruck and
' tmpLohnsteuerDruck. All built reports are then placed as subreports in one combined
' ReportGesamtausdruck, which goes to preview or to the print dialog. A Ladebalken progress window
' is advanced once per report and once more at the end, and it is closed before any preview or
' dialog appears.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb.OleDbDataAdapter
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports System.Threading
Imports TeltaVan.BelegArt
Imports TeltaVan.Vorschüsse
Imports TeltaVan.Zahlungsart
Imports TeltaVan.Waehrung_art
Imports TeltaVan.Reisekosten
Imports DevExpress.DXperience
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraReports.Parameters
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Builds the selected reports into one combined document and shows it in preview or hands it
    ''' to the print dialog. Returns False when no report is selected, when progress.action is
    ''' False, or on an error while saving or building.
    ''' </summary>
    Private Function reiseDrucken(Optional ByRef Abrechnung As Boolean = True, Optional ByRef Einzeldarstellung As Boolean = False, Optional ByRef Lohnsteuerbericht As Boolean = False, Optional ByRef Tätigkeitsbericht As Boolean = False, Optional ByRef Druckvorschau As Boolean = False, Optional ByRef bReiseSpeichern As Boolean = True) As Boolean

        ' The draft hint appears only while the status caption reads "angelegt" and the user has
        ' not turned it off. Answering No returns True straight away, so nothing is saved or
        ' printed.
        If Not UserLog.KeinEntwHinw AndAlso Status.Caption.ToString = "angelegt" Then
            Dim ubs = New ReiseDruckenEntwurfMsg
            If ubs.ShowDialog = Windows.Forms.DialogResult.No Then
                Return True
            End If
        End If

        ' The progress window is created before the save block but is shown only once reports are
        ' built. An early return from a save error therefore leaves it unshown.
        Dim progress = New Ladebalken

        ' A save error is shown and nothing is printed. One
        ' failing save skips every save after it in this block. The activity report is saved
        ' before the trip itself.
        Try
            ' This save runs before the program-variant check below. With gl_programmVariante = 0,
            ' the activity report is still saved even though it is later dropped from printing.
            If Tätigkeitsbericht Then
                TätigkeitsberichtSpeichern()
            End If

            ' The caller can skip the trip save with bReiseSpeichern = False. The five child-table
            ' saves that follow run every time.
            If bReiseSpeichern Then
                ReiseSpeichern(False)
            End If
            PauschalenSpeichern()
            BeköstigungSpeichern()
            BelegeSpeichern()
            VorschüsseSpeichern()
            AuszahlungSpeichern()

        Catch ex As Exception
            ' The full exception text is shown with its source as the caption, and False tells the
            ' caller nothing was printed.
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return False
        End Try



        Try
            ' If all four flags are False, nothing below runs and the function returns its default
            ' value, False.
            If Abrechnung Or Einzeldarstellung Or Lohnsteuerbericht Or Tätigkeitsbericht Then
                Dim anzahlReporte As Integer = 0            'Anzahl der Reporte, die gedruckt werden sollen
                If Abrechnung = True Then anzahlReporte += 1
                If Einzeldarstellung = True Then anzahlReporte += 1
                If Lohnsteuerbericht = True And Not gl_programmVariante = 0 Then anzahlReporte += 1
                If gl_programmVariante = 0 Then Lohnsteuerbericht = False
                If Tätigkeitsbericht = True And Not gl_programmVariante = 0 Then anzahlReporte += 1
                If gl_programmVariante = 0 Then Tätigkeitsbericht = False
                progress.PB1.Properties.Maximum = anzahlReporte + 1
                progress.PB1.Position = 0
                progress.Label1.Text = "Die Reporte werden erstellt..."
                progress.Show()
                Application.DoEvents()
                ' If progress.action is False, no report is built and the function falls through
                ' with its default result, False.
                If progress.action Then
                    Dim ds As DataSet
                    Dim dt As DataTable

                    'Daten für den Gesamtreport schreiben
                    ds = New DataSet
                    ' tmpMainReport is expected to hold a single row carrying the flags for the
                    ' combined report. A missing row is reported to the user as a damaged table.
                    ds = CreateDA(ConnReisen, "SELECT * FROM tmpMainReport", "MainRep")
                    dt = ds.Tables(0)
                    If dt.Rows.Count = 0 Then
                        XtraMessageBox.Show(Me, "Fehler in der Datenbank. Bitte benachrichtigen Sie den Support." & vbNewLine & vbNewLine & "tmpMainReport defekt.")
                    End If
                    ' Only three flags are written back. The activity-report flag is not stored in
                    ' tmpMainReport.
                    dt.Rows(0)("Reisekostenabrechung") = Abrechnung
                    dt.Rows(0)("Einzeldarstellung") = Einzeldarstellung
                    dt.Rows(0)("Lohnsteuerbericht") = Lohnsteuerbericht
                    ' The change is written through the class-level adapter da, and the
                    ' class-level connection Da_Conn is then closed and disposed.
                    da.Update(ds, "MainRep")
                    dt.AcceptChanges()
                    Da_Conn.Close()
                    Da_Conn.Dispose()
                    dt = Nothing

                    Dim Lohnsteuerinfos As Boolean = False

                    '---------------- Rohdaten für Gesamtreport -----------------
                    If Abrechnung = True Then
                        Dim dsMitfahrer As New DataSet

                        Dim noMitfahrer As Boolean = False
                        ' The same WHERE text is reused as the Abrechnung report's own select
                        ' command. The count taken here decides whether the companion sections are
                        ' shown.
                        Dim sql As String = "SELECT * FROM ReisenMitfahrer WHERE Reiseid = " & ReiseID
                        dsMitfahrer = CreateDS(ConnReisen, sql)

                        If dsMitfahrer.Tables(0).Rows.Count = 0 Then noMitfahrer = True


                        If Not rptAbrechnung Is Nothing Then rptAbrechnung.Dispose()
                        rptAbrechnung = New ReportAbrechnung
                        With rptAbrechnung
                            .OleDbSelectCommand1.CommandText = sql
                            ' With no companion rows, both companion tables, their label, the
                            ' Detail band and group header gh1 are hidden. Otherwise Detail and
                            ' gh1 are shown explicitly.
                            If noMitfahrer Then
                                CType(.FindControl("MitfahrerTable", True), XRTable).Visible = False
                                CType(.FindControl("lbMitfahrer", True), XRLabel).Visible = False
                                CType(.FindControl("TabMitfData", True), XRTable).Visible = False
                                .Detail.Visible = False
                                .gh1.Visible = False
                            Else
                                .Detail.Visible = True
                                .gh1.Visible = True
                            End If

                            CType(.FindControl("Reisender", True), XRLabel).Text = CStr(Reisender.EditValue)
                            CType(.FindControl("PersNr", True), XRLabel).Text = toStr(Reisender.GetColumnValue("PersNr"))
                            ' ReiseArt 1 or 4 prints "Inland" and 2 prints "In- und Ausland".
                            ' Every other value, for example 3, prints "nur Belege".
                            CType(.FindControl("Art", True), XRLabel).Text = IIf(ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4, "Inland", IIf(ReiseArt.EditValue = 2, "In- und Ausland", "nur Belege"))

                            CType(.FindControl("Belegnummer", True), XRLabel).Text = BelegnummerDATEV.Text
                            CType(.FindControl("Reisebeginn", True), XRLabel).Text = BeginnDatum.EditValue & "  " & BeginnUhrzeit.Text & " Uhr"
                            CType(.FindControl("Reiseende", True), XRLabel).Text = EndeDatum.EditValue & "  " & EndeUhrzeit.Text & " Uhr"
                            CType(.FindControl("Abfahrtsort", True), XRLabel).Text = Startort.Text
                            CType(.FindControl("Zielort", True), XRLabel).Text = ZielortLookUp.EditValue.ToString
                            CType(.FindControl("TaetBeginn", True), XRLabel).Text = Format(CDate(TaetBeginn.EditValue), "dd.MM.yyyy")
                            CType(.FindControl("Reiseanlass", True), XRLabel).Text = Zweck.Text

                            ' The vehicle block is blanked and its captions hidden only when there
                            ' is no licence plate and the total distance is 0. Either one alone
                            ' keeps the block visible.
                            If Kennzeichen.EditValue.ToString = "" And toDec(kmGesamt.Text) = 0 Then
                                CType(.FindControl("FahrzeugArt", True), XRLabel).Text = ""
                                CType(.FindControl("Fahrzeug", True), XRLabel).Text = ""
                                CType(.FindControl("KMGesamt", True), XRLabel).Text = ""
                                CType(.FindControl("lbFahrzeugArt", True), XRLabel).Visible = False
                                CType(.FindControl("lbFahrzeug", True), XRLabel).Visible = False
                                CType(.FindControl("lbGefKM", True), XRLabel).Visible = False
                            Else
                                CType(.FindControl("FahrzeugArt", True), XRLabel).Text = Fahrzeugart.Text
                                CType(.FindControl("Fahrzeug", True), XRLabel).Text = Kennzeichen.EditValue.ToString
                                CType(.FindControl("KMGesamt", True), XRLabel).Text = kmGesamt.Text
                            End If


                            ' Mileage has the same gross and net figure, because both labels take
                            ' the same total from the form.
                            CType(.FindControl("kmBrutto", True), XRLabel).Text = Format(AuswertungKilometer.Text, "Currency")
                            CType(.FindControl("kmNetto", True), XRLabel).Text = Format(AuswertungKilometer.Text, "Currency")

                            ' For trips from 2014 on, the meal figure is computed afresh as
                            ' allowance minus reduction, for example 24.00 − 4.80 = 19.20. Older
                            ' trips use the form's meal total as it stands.
                            If Not bVor2014 Then
                                Dim verpfl As Decimal = berechneVerpflegung(ReiseID, False)
                                Dim verpflKuerz As Decimal = berechneVerpflKuerzung(ReiseID, bVor2014)
                                Dim verpflegung As Decimal = verpfl - verpflKuerz
                                CType(.FindControl("VerpflegungBrutto", True), XRLabel).Text = Format(verpflegung, "Currency")
                                CType(.FindControl("VerpflegungNetto", True), XRLabel).Text = Format(verpflegung, "Currency")
                            Else
                                CType(.FindControl("VerpflegungBrutto", True), XRLabel).Text = Format(AuswertungVerpflegung.Text, "Currency")
                                CType(.FindControl("VerpflegungNetto", True), XRLabel).Text = Format(AuswertungVerpflegung.Text, "Currency")
                            End If


                            CType(.FindControl("ÜbernachtungBrutto", True), XRLabel).Text = Format(AuswertungÜbernachtung.Text, "Currency")
                            CType(.FindControl("ÜbernachtungNetto", True), XRLabel).Text = Format(AuswertungÜbernachtung.Text, "Currency")
                            CType(.FindControl("BelegeBrutto", True), XRLabel).Text = Format(AuswertungBelege.Text, "Currency")
                            ' Update 6.1.16.0
                            Dim sReisender As String = Reisender.Text
                            ' The filter is a DataTable.Select expression over the loaded trip
                            ' list. It matches other trips of the same traveller that share the
                            ' start date or the end date, and it doubles apostrophes so names like
                            ' O'Brien stay valid.
                            sql = "ReiseID <> " & ReiseID
                            sql &= " AND Reisender = '" & Replace(sReisender, "'", "''") & "'"
                            sql &= " AND (BeginnDatum = '" & BeginnDatum.EditValue & "' OR EndeDatum = '" & EndeDatum.EditValue & "')"
                            Dim foundDupes() As DataRow
                            foundDupes = DSReisen.Tables(0).Select(sql)
                            If foundDupes.Length > 0 Then
                                ' The duplicate hint is only switched on here. The report is
                                ' created new on each run, so otherwise it keeps its design-time
                                ' visibility.
                                CType(.FindControl("Hinweis_mehrfach", True), XRLabel).Visible = True
                            End If


                            Dim dsBelege As New DataSet
                            ' Net amounts are taken out of gross at each receipt's own rate:
                            ' 119.00 at 19 % gives 119 / 1.19 = 100.00. Aggregates without GROUP
                            ' BY return one row even for a trip with no receipts, with NULL sums
                            ' that the code below treats as 0.
                            dsBelege = CreateDS(ConnReisen, "SELECT Sum(Vorsteuer) AS ReisekostenVorsteuer, " & _
                                                            "Sum(BetragBrutto/(1+VorsteuerProzent/100)) AS BelegeNetto, " & _
                                                            "Sum(AbzugFrühstück) AS FrühstückBrutto, Sum(AbzugFrühstück/(1+VorsteuerProzent/100)) AS FrühstückNetto, " & _
                                                            "Sum(AbzugSonstiges) AS AbzügeBrutto, Sum(AbzugSonstiges/(1+VorsteuerProzent/100)) AS AbzügeNetto " & _
                                                            "FROM [ReisenBelege] where ReiseID = " & ReiseID)
                            If dsBelege.Tables(0).Rows.Count > 0 Then
                                ' Receipt input tax is the trip's receipts total from ExistRow
                                ' minus the net sum. Example: 119.00 − 100.00 = 19.00. Any NULL on
                                ' either side counts as 0.
                                CType(.FindControl("BelegeVorsteuer", True), XRLabel).Text = Format(IIf(IsDBNull(ExistRow("Belege")), 0, ExistRow("Belege")) - IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("BelegeNetto")), 0, dsBelege.Tables(0).Rows(0)("BelegeNetto")), "Currency")
                                CType(.FindControl("BelegeNetto", True), XRLabel).Text = Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("BelegeNetto")), 0, dsBelege.Tables(0).Rows(0)("BelegeNetto")), "Currency")

                                ' Deductions are printed with a leading "- " in front of the
                                ' formatted positive amount.
                                CType(.FindControl("FrühstückBrutto", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückBrutto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückBrutto")), "Currency")
                                CType(.FindControl("FrühstückVorsteuer", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückBrutto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückBrutto")) - IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückNetto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückNetto")), "Currency")
                                ' Update 6.1.16.0
                                CType(.FindControl("VerpflegungVorsteuer", True), XRLabel).Text = Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückBrutto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückBrutto")) - IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückNetto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückNetto")), "Currency")
                                CType(.FindControl("VerpflegungNetto", True), XRLabel).Text = Format(toDec(CType(.FindControl("VerpflegungBrutto", True), XRLabel).Text) - toDec(CType(.FindControl("VerpflegungVorsteuer", True), XRLabel).Text), "Currency")
                                CType(.FindControl("FrühstückNetto", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("FrühstückNetto")), 0, dsBelege.Tables(0).Rows(0)("FrühstückNetto")), "Currency")
                                CType(.FindControl("AbzügeBrutto", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("AbzügeBrutto")), 0, dsBelege.Tables(0).Rows(0)("AbzügeBrutto")), "Currency")
                                CType(.FindControl("AbzügeVorsteuer", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("AbzügeBrutto")), 0, dsBelege.Tables(0).Rows(0)("AbzügeBrutto")) - IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("AbzügeNetto")), 0, dsBelege.Tables(0).Rows(0)("AbzügeNetto")), "Currency")
                                CType(.FindControl("AbzügeNetto", True), XRLabel).Text = "- " & Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("AbzügeNetto")), 0, dsBelege.Tables(0).Rows(0)("AbzügeNetto")), "Currency")

                                CType(.FindControl("ReisekostenVorsteuer", True), XRLabel).Text = Format(IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("ReisekostenVorsteuer")), 0, dsBelege.Tables(0).Rows(0)("ReisekostenVorsteuer")), "Currency")
                                ' Net travel cost is mileage + meals + lodging + receipts − meal
                                ' reduction − deductions − input tax. Example: 30 + 24 + 20 + 119
                                ' − 4.80 − 0 − 19 = 169.20.
                                CType(.FindControl("ReisekostenNetto", True), XRLabel).Text = Format(IIf(IsDBNull(ExistRow("Kilometergeld")), 0, ExistRow("Kilometergeld")) + _
                                                                                                     IIf(IsDBNull(ExistRow("Verpflegung")), 0, ExistRow("Verpflegung")) + _
                                                                                                     IIf(IsDBNull(ExistRow("Übernachtung")), 0, ExistRow("Übernachtung")) + _
                                                                                                     IIf(IsDBNull(ExistRow("Belege")), 0, ExistRow("Belege")) - _
                                                                                                     IIf(IsDBNull(ExistRow("VerpflPauschKuerzung")), 0, ExistRow("VerpflPauschKuerzung")) - _
                                                                                                     IIf(IsDBNull(ExistRow("Abzüge")), 0, ExistRow("Abzüge")) - _
                                                                                                     IIf(IsDBNull(dsBelege.Tables(0).Rows(0)("ReisekostenVorsteuer")), 0, dsBelege.Tables(0).Rows(0)("ReisekostenVorsteuer")), "Currency")
                            End If

                            ' The gross total, advances, direct payments, benefits in kind and
                            ' payout amount all come unchanged from the form's evaluation fields.
                            CType(.FindControl("ReisekostenBrutto", True), XRLabel).Text = Format(AuswertungReisekosten.Text, "Currency")
                            CType(.FindControl("Vorschüsse", True), XRLabel).Text = Format(AuswertungVorschuss.Text, "Currency")
                            CType(.FindControl("Direktzahlungen", True), XRLabel).Text = Format(AuswertungDienstlich.Text, "Currency")
                            CType(.FindControl("Sachbezüge", True), XRLabel).Text = Format(AuswertungSachbezüge.Text, "Currency")
                            CType(.FindControl("Auszahlungsbetrag", True), XRLabel).Text = Format(AuswertungAuszahlungsbetrag.Text, "Currency")

                            Dim dsBeköstigung As New DataSet
                            ' Only meals not yet settled (verrechnet=False) are summed. Any
                            ' positive total makes the wage-tax block visible.
                            dsBeköstigung = CreateDS(ConnReisen, "SELECT Sum(Frühstück+Mittagessen+Abendessen) AS Beköstigung FROM [ReisenBeköstigung] WHERE verrechnet=False and ReiseID = " & ReiseID)
                            If dsBeköstigung.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(dsBeköstigung.Tables(0).Rows(0)("Beköstigung")) Then
                                    If dsBeköstigung.Tables(0).Rows(0)("Beköstigung") > 0 Then
                                        Lohnsteuerinfos = True
                                    End If
                                End If
                                CType(.FindControl("Beköstigung", True), XRLabel).Text = Format(IIf(IsDBNull(dsBeköstigung.Tables(0).Rows(0)("Beköstigung")), 0, dsBeköstigung.Tables(0).Rows(0)("Beköstigung")), "Currency")
                            End If

                            ' Each part is the excess of the paid amount over the official amount,
                            ' or 0 if either value is NULL. Example: Kilometergeld 60 with
                            ' official 45 gives 15. Only positive excesses are added below.
                            Dim kmBez As Object = If(IsDBNull(ExistRow("Kilometergeld")) OrElse IsDBNull(ExistRow("KilometergeldOffiziell")), 0, ExistRow("Kilometergeld") - ExistRow("KilometergeldOffiziell"))
                            Dim übBez As Object = If(IsDBNull(ExistRow("Übernachtung")) OrElse IsDBNull(ExistRow("übernachtungOffiziell")), 0, ExistRow("Übernachtung") - ExistRow("übernachtungOffiziell"))
                            CType(.FindControl("Direktbesteuerung", True), XRLabel).Text = Format(IIf(IsDBNull(ExistRow("VerpflegungDirektbesteuert")), 0, ExistRow("VerpflegungDirektbesteuert")) + _
                                                                                                  IIf(kmBez > 0 And Not IsDBNull(kmBez), kmBez, 0) + _
                                                                                                  IIf(übBez > 0 And Not IsDBNull(übBez), übBez, 0), "Currency")

                            ' The same sum as the label above is recomputed to decide visibility.
                            ' Any positive directly taxed part turns the wage-tax block on.
                            If IIf(IsDBNull(ExistRow("VerpflegungDirektbesteuert")), 0, ExistRow("VerpflegungDirektbesteuert")) + _
                               IIf(kmBez > 0 And Not IsDBNull(kmBez), kmBez, 0) + _
                               IIf(übBez > 0 And Not IsDBNull(übBez), übBez, 0) > 0 Then
                                Lohnsteuerinfos = True
                            End If


                            CType(.FindControl("Pauschalbesteuerung", True), XRLabel).Text = Format(IIf(IsDBNull(ExistRow("verpflegungPauschalbesteuert")), 0, ExistRow("verpflegungPauschalbesteuert")), "Currency")
                            If Not IsDBNull(ExistRow("verpflegungPauschalbesteuert")) AndAlso ExistRow("verpflegungPauschalbesteuert") > 0 Then
                                Lohnsteuerinfos = True
                            End If

                            ' All seven wage-tax captions and values share the one flag. It is set
                            ' by unsettled meals, directly taxed amounts or flat-taxed meals.
                            CType(.FindControl("TitelLohnsteuerinfos", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("Beköstigung", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("TitelLohnsteuer1", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("Direktbesteuerung", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("TitelLohnsteuer2", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("Pauschalbesteuerung", True), XRLabel).Visible = Lohnsteuerinfos
                            CType(.FindControl("TitelLohnsteuer3", True), XRLabel).Visible = Lohnsteuerinfos

                        End With

                        progress.PB1.Position += 1
                        progress.Label1.Text = "Die Reisekostenabrechnung wird erstellt..."
                        Application.DoEvents()

                    End If
                    If Einzeldarstellung = True Then
                        If Not rptEinzeldarstellung Is Nothing Then rptEinzeldarstellung.Dispose()
                        rptEinzeldarstellung = New ReportEinzelaufstellung
                        Application.DoEvents()
                        ' tmpAbrechnungDruck is a scratch table for this report, so it is emptied
                        ' first. Everything below rebuilds it from the trip's allowances, receipts
                        ' and mileage.
                        Import.sqlExecute("DELETE * FROM tmpAbrechnungDruck", ConnReisen)
                        ' Both branches insert the daily meal allowance rows. Only trips from 2014
                        ' on also get the allowance reduction as a negated row, for example 4.80
                        ' stored as −4.80.
                        If bVor2014 Then ' Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto
                            ' Verpflegungspauschale
                            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) " & _
                                       "SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale, 'P', Null,Null,VPGegenkonto " & _
                                       "FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)

                        Else
                            ' Verpflegungspauschale
                            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) " & _
                                       "SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale, 'P', Null,Null,VPGegenkonto " & _
                                       "FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)
                            Application.DoEvents()
                            ' Kürzung Verpflegungspauschale
                            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) " & _
                                       "SELECT Datum, LandID, 'Kürzung Verpfl. Pausch.', VerpflPauschKuerzung * -1, 'P', NULL, NULL, VPGegenkonto " & _
                                       "FROM [ReisenPauschalen] where VerpflPauschKuerzung > 0 AND ReiseID = " & ReiseID, ConnReisen)

                        End If
                        Application.DoEvents()
                        ' Übernachtungspauschale
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT Datum, LandID, 'Übernachtung', Übernachtungspauschale, 'P', Null,Null,ÜPGegenkonto " & _
                                   "FROM [ReisenPauschalen] WHERE inaktiv=False AND Übernachtungspauschale>0 and ReiseID = " & ReiseID, ConnReisen)
                        Application.DoEvents()
                        ' Belege
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung) " & _
                                   "SELECT Datum, LandID, Art, Bemerkung, BetragBrutto, Belegnummer, " & _
                                   "IIf(dienstlich=True,'F','P'), VorsteuerProzent, Gegenkonto, AbzugSonstiges+AbzugFrühstück FROM Zahlungsarten RIGHT JOIN [ReisenBelege] ON Zahlungsarten.Zahlungsart = [ReisenBelege].Zahlung where [ReisenBelege].ReiseID = " & ReiseID, ConnReisen)
                        Application.DoEvents()
                        'Abzüge
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT Datum, LandID, 'Kürzung', Null, (AbzugSonstiges)*-1, Belegnummer, Null, VorsteuerProzent, Gegenkonto FROM [ReisenBelege] WHERE reiseid = " & ReiseID & " and (AbzugSonstiges>0)", ConnReisen)
                        Application.DoEvents()
                        'Abzüge Frühstück
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT Datum, LandID, 'Verpflegung - Kürzung Pauschale', Null, (AbzugFrühstück)*-1, Belegnummer, Null, 0, Gegenkonto FROM [ReisenBelege] WHERE reiseid = " & ReiseID & " and (AbzugFrühstück>0)", ConnReisen)

                        Application.DoEvents()

                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT Datum, LandID, Art + ' - Kürzung', Null, (AbzugFrühstück)*-1, " & _
                                   "Belegnummer, Null, VorsteuerProzent, Gegenkonto FROM [ReisenBelege] WHERE reiseid = " & ReiseID & " and (AbzugFrühstück>0)", ConnReisen)
                        Application.DoEvents()

                        ' Update 6.1.15.0a - Belegart anlegen nach Frühstück kürzen
                        ' Neue Art, nicht echte Belegart!!
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT Datum, LandID, 'Verpflegung - Belegnachweis', Null, (AbzugFrühstück), " & _
                                   "Belegnummer, Null, iif(VorsteuerProzent IS NULL,VorsteuerProzent,VorsteuerProzentAbzug), Gegenkonto FROM [ReisenBelege] WHERE reiseid = " & ReiseID & " and (AbzugFrühstück>0)", ConnReisen)
                        Application.DoEvents()

                        ' Kilometergeld
                        Dim dsMitfahrer As New DataSet, Mitfahrer As String
                        dsMitfahrer = CreateDS(ConnReisen, "SELECT * FROM [ReisenMitfahrer] where reiseid = " & ReiseID)
                        ' Each companion row adds a fragment with a leading comma. Rows (1
                        ' companion, 30 km) and (2, 10) give ", 1 Mitfahrer 30 km, 2 Mitfahrer 10
                        ' km". An uninitialised string concatenates as empty.
                        For Each Row As DataRow In dsMitfahrer.Tables(0).Rows
                            Mitfahrer = Mitfahrer & ", " & Row("AnzahlMitfahrer") & " Mitfahrer " & Row("AnzahlKM") & " km"
                        Next
                        ' The companion text is embedded in the SQL literal, giving a note like
                        ' "(120 km, 1 Mitfahrer 30 km)". The mileage row is dated on the trip's
                        ' end date and appears only if Kilometergeld is positive.
                        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) " & _
                                   "SELECT EndeDatum, Null, 'Fahrtkosten', '(' & kmDienstlich & ' km" & Mitfahrer & ")', Kilometergeld, 'P', Null, Null, Gegenkonto " & _
                                   "FROM Reisen WHERE Kilometergeld > 0 and reiseid = " & ReiseID, ConnReisen)
                        Application.DoEvents()

                        ' The table is re-sorted physically. All rows are copied in Datum, ID
                        ' order so the copies get IDs above maxId, and then every row up to maxId
                        ' is deleted. Example: IDs 1–5 are copied as 6–10, then IDs 1–5 go.
                        Dim dsMaxId As New DataSet
                        dsMaxId = CreateDS(ConnReisen, "SELECT Max(ID) AS maxID FROM tmpAbrechnungDruck")
                        Dim maxId As Integer
                        If dsMaxId.Tables(0).Rows.Count > 0 Then
                            ' An empty table yields a NULL maximum, taken as 0. The copy and the
                            ' delete then affect no rows.
                            maxId = IIf(IsDBNull(dsMaxId.Tables(0).Rows(0)("maxID")), 0, dsMaxId.Tables(0).Rows(0)("maxID"))
                            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung) " & _
                                             "SELECT Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung FROM tmpAbrechnungDruck " & _
                                             "ORDER BY Datum, ID", ConnReisen)
                            Application.DoEvents()
                            sqlExecute("DELETE * FROM tmpAbrechnungDruck WHERE ID<=" & maxId, ConnReisen)
                            Application.DoEvents()
                        End If


                        With rptEinzeldarstellung
                            ' This total is gross, before input tax: mileage + meals − meal
                            ' reduction + lodging + receipts − deductions. FirmenIntern shows the
                            ' business-paid receipts separately.
                            CType(.FindControl("SummeReisekosten", True), XRTableCell).Text = Format(IIf(IsDBNull(ExistRow("Kilometergeld")), 0, ExistRow("Kilometergeld")) + _
                                                                                                  IIf(IsDBNull(ExistRow("Verpflegung")), 0, ExistRow("Verpflegung")) - _
                                                                                                  IIf(IsDBNull(ExistRow("VerpflPauschKuerzung")), 0, ExistRow("VerpflPauschKuerzung")) + _
                                                                                                  IIf(IsDBNull(ExistRow("Übernachtung")), 0, ExistRow("Übernachtung")) + _
                                                                                                  IIf(IsDBNull(ExistRow("Belege")), 0, ExistRow("Belege")) - _
                                                                                                  IIf(IsDBNull(ExistRow("Abzüge")), 0, ExistRow("Abzüge")), "Currency")
                            CType(.FindControl("FirmenIntern", True), XRTableCell).Text = Format(IIf(IsDBNull(ExistRow("belegeDienstlich")), 0, ExistRow("belegeDienstlich")), "Currency")
                        End With

                        progress.PB1.Position += 1
                        progress.Label1.Text = "Die Einzeldarstellung wird erstellt..."
                        Application.DoEvents()
                    End If
                    If Lohnsteuerbericht = True And Not gl_programmVariante = 0 Then
                        If Not rptLohnsteuerbericht Is Nothing Then rptLohnsteuerbericht.Dispose()
                        rptLohnsteuerbericht = New ReportLohnsteuerbericht
                        With rptLohnsteuerbericht
                            CType(.FindControl("Reisender", True), XRLabel).Text = CStr(Reisender.EditValue)
                            CType(.FindControl("Art", True), XRLabel).Text = IIf(ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4, "Inland", IIf(ReiseArt.EditValue = 2, "In- und Ausland", "nur Belege"))

                            CType(.FindControl("Belegnummer", True), XRLabel).Text = BelegnummerDATEV.Text
                            CType(.FindControl("Reisebeginn", True), XRLabel).Text = BeginnDatum.EditValue & "  " & BeginnUhrzeit.Text & " Uhr"
                            CType(.FindControl("Reiseende", True), XRLabel).Text = EndeDatum.EditValue & "  " & EndeUhrzeit.Text & " Uhr"
                            CType(.FindControl("Abfahrtsort", True), XRLabel).Text = Startort.Text
                            CType(.FindControl("Zielort", True), XRLabel).Text = ZielortLookUp.EditValue.ToString
                            CType(.FindControl("Reiseanlass", True), XRLabel).Text = Zweck.Text

                            ' tmpLohnsteuerDruck is emptied and refilled each run. Every row is
                            ' tagged with its cost type so the report can split amounts into
                            ' tax-free, wage and flat-taxed parts.
                            Sqlexecute("DELETE * FROM tmpLohnsteuerDruck", ConnReisen)
                            ' Tax-free equals the allowance minus its flat-taxed and directly
                            ' taxed parts. From 2014 on the reduction comes off first: 24.00 −
                            ' 4.80 = 19.20, tax-free 19.20 when nothing is taxed.
                            If bVor2014 Then
                                sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, LandID, Kostenart, Betrag, Steuerfrei, Arbeitslohn, Pauschal) " & _
                                           "SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale, Verpflegungspauschale-VerpflegungPauschalbesteuert-VerpflegungDirektbesteuert, " & _
                                            "VerpflegungDirektbesteuert, VerpflegungPauschalbesteuert " & _
                                            "FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)
                            Else
                                sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, LandID, Kostenart, Betrag, Steuerfrei, Arbeitslohn, Pauschal) " & _
                                           "SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale-VerpflPauschKuerzung, " & _
                                           "Verpflegungspauschale-VerpflPauschKuerzung-VerpflegungPauschalbesteuert-VerpflegungDirektbesteuert, " & _
                                            "VerpflegungDirektbesteuert, VerpflegungPauschalbesteuert " & _
                                            "FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)
                            End If

                            ' Lodging is tax-free up to the official allowance. Any excess goes to
                            ' Arbeitslohn, otherwise NULL. Example: 30 paid against 20 official
                            ' gives 10.
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, LandID, Kostenart, Betrag, Steuerfrei, Arbeitslohn) " & _
                                       "SELECT Datum, LandID, 'Übernachtung', Übernachtungspauschale, ÜbernachtungspauschaleOffiziell, IIf(ÜbernachtungspauschaleOffiziell < Übernachtungspauschale, Übernachtungspauschale-ÜbernachtungspauschaleOffiziell, Null) " & _
                                       "FROM [ReisenPauschalen] WHERE inaktiv=False AND Übernachtungspauschale>0 and ReiseID = " & ReiseID, ConnReisen)
                            ' Receipts count as fully tax-free. Their combined deductions are
                            ' added as one negated row in both the amount and the tax-free column.
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, LandID, Kostenart, Betrag, Steuerfrei) " & _
                                       "SELECT Datum, LandID, Art, BetragBrutto, BetragBrutto " & _
                                       "FROM [ReisenBelege] where Reiseid = " & ReiseID, ConnReisen)
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, LandID, Kostenart, Betrag, Steuerfrei) " & _
                                       "SELECT Datum, LandID, './. Kürzung', (AbzugSonstiges+AbzugFrühstück)*-1, (AbzugSonstiges+AbzugFrühstück)*-1 " & _
                                       "FROM [ReisenBelege] WHERE (AbzugSonstiges>0 OR AbzugFrühstück>0) and reiseid = " & ReiseID, ConnReisen)
                            ' Each meal type becomes its own benefit-in-kind row with the settled
                            ' flag copied over. The CRLFs in the label make the meal name print on
                            ' its own line.
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, Kostenart, Sachbezug, verrechnet) " & _
                                       "SELECT Datum, 'Beköstigung" & vbCrLf & "(Frühstück)" & vbCrLf & "', Frühstück, verrechnet FROM [ReisenBeköstigung] WHERE Frühstück > 0 and Reiseid = " & ReiseID, ConnReisen)
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, Kostenart, Sachbezug, verrechnet) " & _
                                       "SELECT Datum, 'Beköstigung" & vbCrLf & "(Mittagessen)" & vbCrLf & "', Mittagessen, verrechnet FROM [ReisenBeköstigung] WHERE Mittagessen > 0 and Reiseid = " & ReiseID, ConnReisen)
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, Kostenart, Sachbezug, verrechnet) " & _
                                       "SELECT Datum, 'Beköstigung" & vbCrLf & "(Abendessen)" & vbCrLf & "', Abendessen, verrechnet FROM [ReisenBeköstigung] WHERE Abendessen > 0 and Reiseid = " & ReiseID, ConnReisen)

                            ' Mileage follows the lodging rule: the official rate is tax-free, and
                            ' only an excess over it counts as wage.
                            sqlExecute("INSERT INTO tmpLohnsteuerDruck (Datum, Kostenart, Betrag, Steuerfrei, Arbeitslohn) " & _
                                       "SELECT EndeDatum, 'Fahrtkosten', Kilometergeld, KilometergeldOffiziell, IIf(KilometergeldOffiziell < Kilometergeld, Kilometergeld-KilometergeldOffiziell,Null) " & _
                                       "FROM Reisen WHERE Kilometergeld > 0 and Reiseid = " & ReiseID, ConnReisen)

                            Dim dsLohnsteuer As New DataSet, sachbez As Decimal, maxSachbez As Decimal
                            dsLohnsteuer = CreateDS(ConnReisen, "SELECT * FROM tmpLohnsteuerDruck")
                            ' sachbez totals every benefit-in-kind amount, while maxSachbez totals
                            ' only the settled ones. Example: 10.00 in total with 4.00 settled
                            ' prints 4.00 as the settled sum and 6.00 as taxable.
                            For Each rowLohnsteuer As DataRow In dsLohnsteuer.Tables(0).Rows
                                If rowLohnsteuer("verrechnet") = True Then
                                    maxSachbez += IIf(Not IsDBNull(rowLohnsteuer("sachbezug")), rowLohnsteuer("sachbezug"), 0)
                                End If
                                sachbez += IIf(Not IsDBNull(rowLohnsteuer("sachbezug")), rowLohnsteuer("sachbezug"), 0)
                            Next
                            ' The four benefit-in-kind controls are shown only when some benefit
                            ' in kind exists. Otherwise they keep their design-time state.
                            If IIf(Not IsDBNull(sachbez), sachbez, 0) > 0 Then
                                .FindControl("_s3summe", True).Text = Format(IIf(Not IsDBNull(maxSachbez), maxSachbez, 0), "Currency")
                                .FindControl("_s4steuerpfl", True).Text = Format(sachbez - IIf(Not IsDBNull(maxSachbez), maxSachbez, 0), "Currency")
                                .FindControl("_s1", True).Visible = True
                                .FindControl("_s2", True).Visible = True
                                .FindControl("_s3Summe", True).Visible = True
                                .FindControl("_s4steuerpfl", True).Visible = True
                            End If


                        End With

                        progress.PB1.Position += 1
                        progress.Label1.Text = "Der Lohnsteuerbericht wird erstellt..."
                        Application.DoEvents()
                    End If
                    Dim noTätigkeit As Boolean = False          'ist true, wenn kein Datensatz im Tätigkeitsbericht vorhanden
                    If Tätigkeitsbericht = True Then
                        Dim dsTätigkeitsbericht As New DataSet

                        ' The row count sets noTätigkeit. The report below runs its own sorted
                        ' query, by date and then by from and to time.
                        Dim sql As String = "SELECT * FROM tätigkeitsbericht WHERE Reiseid = " & ReiseID
                        dsTätigkeitsbericht = CreateDS(ConnReisen, sql)

                        If dsTätigkeitsbericht.Tables(0).Rows.Count = 0 Then noTätigkeit = True


                        If Not rptTätigkeitsbericht Is Nothing Then rptTätigkeitsbericht.Dispose()
                        rptTätigkeitsbericht = New ReportTätigkeitsbericht
                        With rptTätigkeitsbericht
                            .OleDbSelectCommand1.CommandText = "SELECT * FROM tätigkeitsbericht WHERE Reiseid = " & ReiseID & " ORDER BY Datum, von, bis"

                            CType(.FindControl("Reisender", True), XRLabel).Text = CStr(Reisender.EditValue)
                            CType(.FindControl("Art", True), XRLabel).Text = IIf(ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4, "Inland", IIf(ReiseArt.EditValue = 2, "In- und Ausland", "nur Belege"))

                            CType(.FindControl("Belegnummer", True), XRLabel).Text = BelegnummerDATEV.Text
                            CType(.FindControl("Reisebeginn", True), XRLabel).Text = BeginnDatum.EditValue & "  " & BeginnUhrzeit.Text & " Uhr"
                            CType(.FindControl("Reiseende", True), XRLabel).Text = EndeDatum.EditValue & "  " & EndeUhrzeit.Text & " Uhr"
                            CType(.FindControl("Abfahrtsort", True), XRLabel).Text = Startort.Text
                            CType(.FindControl("Zielort", True), XRLabel).Text = ZielortLookUp.EditValue.ToString
                            CType(.FindControl("Reiseanlass", True), XRLabel).Text = Zweck.Text

                        End With

                        progress.PB1.Position += 1
                        progress.Label1.Text = "Der Tätigkeitsbericht wird erstellt..."
                        Application.DoEvents()
                    End If
                    rptGesamtausdruck = New ReportGesamtausdruck
                    With rptGesamtausdruck
                        ' Bitmap laden
                        Try
                            ' The company logo is read as bytes from configuration and decoded
                            ' into the picture box. Any failure here, including a missing control
                            ' or unreadable data, is swallowed and printing goes on.
                            Dim xrBuild As XRPictureBox = .FindControl("Logo", True)

                            ' --------- Logo aus Datenbank
                            Dim imgData As Byte() = getKonfigFirmenDatenLogo("FirmendatenFirmenlogo")
                            Dim ms As New MemoryStream(imgData)
                            ms.Seek(0, SeekOrigin.Begin)
                            xrBuild.Image = Image.FromStream(ms)
                        Catch
                        End Try

                        ' ----------------- Logo fuss --------------
                        Dim PrintLogo As String = Setup.PrintLogo
                        ' The footer image is set by path, and only when that file exists on disk.
                        If File.Exists(PrintLogo) Then
                            Dim xrBuild2 As XRPictureBox = .FindControl("LogoFuß", True)
                            xrBuild2.ImageUrl = PrintLogo
                        End If

                        CType(.FindControl("lbVersion", True), XRLabel).Text = Setup.ProgName & ", Version " & Application.ProductVersion.ToString

                        ' Subreports are stacked vertically in the order Abrechnung,
                        ' Einzelaufstellung, Lohnsteuerbericht, Tätigkeitsbericht. Each earlier
                        ' visible one moves the next down by about 32 units: 0, 33, 65, 97.
                        If Abrechnung Then
                            .AbrechnungSubreport.Location = New Point(0, 0)
                            .AbrechnungSubreport.Visible = True
                            .AbrechnungSubreport.ReportSource = rptAbrechnung
                        Else
                            .AbrechnungSubreport.Visible = False
                        End If

                        If Einzeldarstellung Then
                            If Abrechnung Then
                                .EinzelaufstellungSubreport.Location = New Point(0, 33)
                                ' When the itemised list follows the statement, the statement's
                                ' own page break is switched on so the list starts on a new page.
                                CType(rptAbrechnung.FindControl("Umbruch", True), XRPageBreak).Visible = True
                            Else
                                .EinzelaufstellungSubreport.Location = New Point(0, 0)
                            End If
                            .EinzelaufstellungSubreport.Visible = True
                            .EinzelaufstellungSubreport.ReportSource = rptEinzeldarstellung
                            ' A following wage-tax report triggers _BlendBreak(True) on the
                            ' itemised report. If neither the wage-tax nor the activity report
                            ' follows, the combined report's break XrPageBreak1 is hidden.
                            If Lohnsteuerbericht Then
                                Dim au As ReportEinzelaufstellung = .EinzelaufstellungSubreport.ReportSource
                                au._BlendBreak(True)
                            ElseIf Not Tätigkeitsbericht Then
                                CType(rptGesamtausdruck.FindControl("XrPageBreak1", False), XRPageBreak).Visible = False
                            End If
                        Else
                            .EinzelaufstellungSubreport.Visible = False
                        End If


                        ' Example: with Abrechnung on and Einzeldarstellung off, the wage-tax
                        ' report sits at 33. With both on, it sits at 65.
                        If Lohnsteuerbericht Then
                            If Abrechnung = False And Einzeldarstellung = False Then
                                .LohnsteuerberichtSubreport.Location = New Point(0, 0)
                            ElseIf Abrechnung = True And Einzeldarstellung = False Then
                                .LohnsteuerberichtSubreport.Location = New Point(0, 33)
                            ElseIf Abrechnung = True And Einzeldarstellung = True Then
                                .LohnsteuerberichtSubreport.Location = New Point(0, 65)
                            ElseIf Abrechnung = False And Einzeldarstellung = True Then
                                .LohnsteuerberichtSubreport.Location = New Point(0, 33)
                            End If
                            .LohnsteuerberichtSubreport.Visible = True
                            .LohnsteuerberichtSubreport.ReportSource = rptLohnsteuerbericht
                            If Tätigkeitsbericht Then
                                ' The wage-tax report's own page break is turned on only when the
                                ' activity report follows it.
                                CType(rptLohnsteuerbericht.FindControl("Umbruch", True), XRPageBreak).Visible = True
                            End If
                        Else
                            .LohnsteuerberichtSubreport.Visible = False
                        End If

                        ' Each case counts the visible earlier subreports: none gives 0, one gives
                        ' 33, two give 65 and three give 97. Example: Abrechnung plus
                        ' Lohnsteuerbericht places the activity report at 65.
                        If Tätigkeitsbericht Then
                            If Abrechnung = False And Einzeldarstellung = False And Lohnsteuerbericht = False Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 0)
                            ElseIf Abrechnung = True And Einzeldarstellung = False And Lohnsteuerbericht = False Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 33)
                            ElseIf Abrechnung = True And Einzeldarstellung = True And Lohnsteuerbericht = False Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 65)
                            ElseIf Abrechnung = True And Einzeldarstellung = True And Lohnsteuerbericht = True Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 97)
                            ElseIf Abrechnung = False And Einzeldarstellung = True And Lohnsteuerbericht = True Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 65)
                            ElseIf Abrechnung = False And Einzeldarstellung = False And Lohnsteuerbericht = True Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 33)
                            ElseIf Abrechnung = False And Einzeldarstellung = True And Lohnsteuerbericht = False Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 33)
                            ElseIf Abrechnung = True And Einzeldarstellung = False And Lohnsteuerbericht = True Then
                                .TätigkeitsberichtSubreport.Location = New Point(0, 65)
                            End If
                            .TätigkeitsberichtSubreport.Visible = True
                            .TätigkeitsberichtSubreport.ReportSource = rptTätigkeitsbericht
                        Else
                            .TätigkeitsberichtSubreport.Visible = False
                        End If

                        progress.PB1.Position += 1

                        If Druckvorschau Then
                            progress.Label1.Text = "Die Reporte werden in der Vorschau angezeigt..."
                        Else
                            progress.Label1.Text = "Die Reporte werden an das Druckmenü übergeben..."
                        End If

                        Application.DoEvents()
                        ' The short pause keeps the last progress text on screen before the window
                        ' is closed. Preview and print dialog then open without it.
                        Thread.Sleep(150)
                        progress.Close()

                        ' The company line is built as "company, place" from the client's
                        ' configuration.
                        .FindControl("lab_firma", True).Text = getKonfigMandant("FirmendatenFirma") & ", " & getKonfigMandant("FirmendatenOrt")

                        If Druckvorschau Then
                            .PaperKind = PaperKind.A4
                            .Margins.Left = 80
                            .Margins.Right = 60
                            .Margins.Top = 42
                            .Margins.Bottom = 42

                            ' A faint bold "ENTWURF" watermark, at transparency 230 of 255 and
                            ' behind the content, marks reports of trips still in status
                            ' "angelegt". The print branch applies the same layout and watermark.
                            If Status.Caption.ToString = "angelegt" Then
                                .Watermark.Text = "ENTWURF"
                                .Watermark.Font = New Font("Arial", 120, FontStyle.Bold)
                                .Watermark.TextTransparency = 230
                                .Watermark.ShowBehind = True
                            End If

                            ' The preview branch passes the report's printing system to
                            ' PrintPreview and to a new ribbon preview form, then hands the
                            ' combined report to PDFReport.
                            PrintPreview.SetPrintPreview(.PrintingSystem)
                            Dim ppRibbonFormEx As New PrintPreviewRibbonFormEx()
                            ppRibbonFormEx.PrintingSystem = .PrintingSystem

                            PDFReport(rptGesamtausdruck)

                        Else
                            .PaperKind = PaperKind.A4
                            .Margins.Left = 80
                            .Margins.Right = 60
                            .Margins.Top = 42
                            .Margins.Bottom = 42
                            If Status.Caption.ToString = "angelegt" Then
                                .Watermark.Text = "ENTWURF"
                                .Watermark.Font = New Font("Arial", 120, FontStyle.Bold)
                                .Watermark.TextTransparency = 230
                                .Watermark.ShowBehind = True
                            End If

                            PrintPreview.SetPrintPreview(.PrintingSystem)
                            ' The margins warning is turned off before the standard print dialog
                            ' opens for the combined report.
                            .PrintingSystem.ShowMarginsWarning = False
                            .PrintDialog()


                        End If
                    End With
                    ' True is returned only after the combined report has reached preview or the
                    ' print dialog.
                    reiseDrucken = True

                End If
            End If
        Catch ex As Exception
            ' Any error while building closes the progress window first, so it does not stay open
            ' over the error message, and then returns False.
            progress.Close()
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            reiseDrucken = False
        End Try
    End Function


End Class
