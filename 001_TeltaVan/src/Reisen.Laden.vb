' Prepares the trip editing form when it opens and checks for unsaved detail data when it closes.
' The load handler picks one of three paths: a new trip, an existing trip, or a copy of an
' existing trip into a new record. ReiseAnlegen resets the form and puts a fresh row into
' ExistRow. The load handler then keeps that row, copies chosen columns of the found trip into it,
' or points ExistRow at the stored row itself. After that it fills every dropdown from the
' module-level datasets and sets ribbon items by access rights and program variant. ExistRow must
' be set before ReiseFüllen runs and before any check reads its "gesperrt", "FibuExport" or
' "x_antragnr" columns.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Microsoft
Imports System.Data
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs after the form has closed. If any of the seven trip detail datasets holds pending
    ''' changes, ReiseSchließen(True) handles them. Each aborted load clears bCheckOnClose, so a
    ''' form closed for missing data skips this check.
    ''' </summary>
    Private Sub Reisen_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If bCheckOnClose = True Then
            ' Or, unlike OrElse, evaluates every HasChanges call; the condition is true when at
            ' least one dataset has changes.
            If DSReisen_Auszahlung.HasChanges Or DSReisen_Beköst.HasChanges Or DSReisen_Belege.HasChanges Or DSReisen_Mitfahrer.HasChanges _
                                                Or DSReisen_Pauschalen.HasChanges Or DSReisen_TtBericht.HasChanges Or DSReisen_Vorschüsse.HasChanges Then
                ReiseSchließen(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The path depends on ReiseID and bDoCopy: 0 means a new trip, nonzero without bDoCopy edits
    ''' that trip, and nonzero with bDoCopy copies it. An exception anywhere is shown in full by the
    ''' outer handler, and the form stays open in whatever state it had reached.
    ''' </summary>
    Private Sub Reisen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Icon errors are swallowed, so a missing or unreadable icon file never stops the
            ' load.
            Try
                'Icon aus Datei laden
                If System.IO.File.Exists(Setup.ProgIcon) Then
                    Dim FormIcon As New System.Drawing.Icon(Setup.ProgIcon)
                    Me.Icon = FormIcon
                End If
            Catch
            End Try

            ' In variant 2 the begin date can go back no further than today minus 90 days.
            If gl_programmVariante = 2 Then
                BeginnDatum.Properties.MinValue = Date.Today.AddDays(-90)
            End If

            'Feldernamen vom Konfig lesen
            lbFibuBeleg.Text = getKonfigMandant("FirmendatenFibuBeleg")

            'Wenn in den Stammdaten Autonummer für die Datevbelegnummer vergeben wird, Feld sperren
            BelegnummerDATEV.Enabled = Not gl_autonummer

            ' A new trip gets a fresh row from ReiseAnlegen, and forward and back navigation are
            ' disabled.
            If ReiseID = 0 Then
                'Datentabellen und Felder initialisieren
                ReiseAnlegen()

                'Vorwärts und Rückwärts deaktivieren
                bbiForward.Enabled = False
                bbiBack.Enabled = False

                RibbonPageGroup_Hinweis.Visible = False
            Else
                ' The save button is shown only for stored trips; ReiseAnlegen hides it again for
                ' copies.
                BarLarge_save.Visibility = BarItemVisibility.Always


                'Reisendenname sperren
                Reisender.Enabled = False

                ' Reise füllen
                Dim val() As DataRow = DSReisen.Tables(0).Select("ReiseID = " & ReiseID)
                ' No row in DSReisen matches ReiseID. The load aborts: bCheckOnClose is cleared to
                ' skip the change check, opacity 0 hides the form, Cancel tells the caller, and
                ' Exit Sub stops all further setup.
                If val.Length = 0 Then
                    XtraMessageBox.Show("Diese Reise kann nicht angezeigt werden, da ich keine Daten gefunden haben!")
                    bCheckOnClose = False
                    Me.Opacity = 0
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                'suchen, ob der Mitarbeiter in den Stammdaten existiert

                Dim valM() As DataRow = DSMitarbeiter.Tables(0).Select("Name = '" & val(0).Item("Reisender").ToString.Replace("'", "''") & "'")
                ' The traveller's name is matched against the employee names with single quotes
                ' doubled, so a name with an apostrophe does not break the Select filter. If
                ' nothing matches, the load aborts the same way.
                If valM.Length = 0 Then

                    ' _text stays empty unless the trip has a plate that is missing from
                    ' DSFahrzeuge. In that case the message also asks the user to create that
                    ' vehicle with the trip's Fahrzeugart.
                    Dim _text As String = ""
                    If Not val(0).Item("KFZKennzeichen").ToString = "" Then
                        Dim valF() As DataRow = DSFahrzeuge.Tables(0).Select("Kennzeichen = '" & val(0).Item("KFZKennzeichen").ToString.Replace("'", "''") & "'")
                        If valF.Length = 0 Then
                            _text = "Legen Sie bitte auch das Fahrzeug '" & val(0).Item("KFZKennzeichen").ToString & "' als '" & val(0).Item("Fahrzeugart").ToString & "' in den Stammdaten neu an."
                        End If
                    End If

                    XtraMessageBox.Show("Der Mitarbeiter konnte nicht gefunden werden. Wahrscheinlich ist diese Reise importiert worden." & _
                                        vbCrLf & "Bitte legen Sie den Mitarbeiter erst in den Stammdaten an!" & vbCrLf & _
                                        _text)
                    bCheckOnClose = False
                    Me.Opacity = 0
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If

                'I. Übergabe der Reisendaten an neuen Datensatz


                If bDoCopy Then
                    'neue Reise anlegen
                    ReiseAnlegen()

                    ' ReiseAnlegen has just replaced ExistRow with a new row, and this loop fills
                    ' it column by column. Column names are compared in lower case, so their
                    ' spelling case does not matter. The ID, the lock and export flags, the
                    ' request fields, the booking month and all begin and end dates and times keep
                    ' the new row's values. The status is reset to "angelegt".
                    With val(0)
                        For Each c As DataColumn In .Table.Columns
                            Select Case c.ColumnName.ToLower
                                'Daten nicht kopieren:
                                Case "reiseid", "gebucht", "gesperrt", "exportiert", "fibuexport", "x_antragnr", "x_antragdatum", "x_ersteller"
                                    'daten nicht kopieren
                                Case "x_buchungsmonat", "x_abgeschlossen", "beginndatum", "beginnuhrzeit", "endedatum", "endeuhrzeit"
                                    'daten nicht kopieren
                                Case "x_status"
                                    ExistRow.Item(c.ColumnName) = "angelegt"
                                Case Else
                                    ExistRow.Item(c.ColumnName) = .Item(c.ColumnName)
                            End Select

                        Next
                    End With
                Else
                    ' ExistRow is the stored row itself, so edits write straight into DSReisen.
                    ' CDate throws if either date is empty, and the outer handler shows that
                    ' error. DSOpen False marks a stored trip; ReiseAnlegen sets it True.
                    ExistRow = val(0)
                    Me.Text = "Aktuelle Reise von: " & ExistRow.Item("Reisender").ToString & " - vom " & CDate(ExistRow.Item("BeginnDatum")).ToShortDateString & " bis " & CDate(ExistRow.Item("EndeDatum")).ToShortDateString
                    DSOpen = False
                End If
            End If

            '
            'Dropdowns futllen
            'Reisender nach Zugriffsrechten
            '-------------------------------
            Dim DTMits As New DataTable
            ' The employee lookup gets two extra columns, filled below with the vehicle plate and
            ' usage of each employee's FahrzeugID.
            DTMits = CreateDT("aktiv = true", "Name", DSMitarbeiter)

            'Zusatzspalten für Fahrzeug und Nutzung aus Kennzeichen anhängen
            DTMits.Columns.Add("Fahrzeug")
            DTMits.Columns.Add("Nutzung")

            If ReiseID = 0 Then
                If ConnLog = True Then


                    ' Filtering only applies to new trips under ConnLog. A name is kept if it
                    ' is one of the names listed in UserLog.Owner, or if it equals UserLog.Reisender.
                    For Each rowMIT As DataRow In DTMits.Rows
                        ' Owner is split on exactly ", ". With Owner "A, B", only A, B and
                        ' UserLog.Reisender survive.
                        If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), rowMIT("Name").ToString) < 0 Then
                            If Not rowMIT("Name").ToString = UserLog.Reisender.ToString Then
                                rowMIT.Delete()
                            End If
                        End If
                    Next
                End If
            End If

            ' Any row whose vehicle lookup throws, for example one without a FahrzeugID, is
            ' skipped by the inner Catch. Its two extra columns are then left unset, and the loop
            ' goes on.
            For Each row As DataRow In DTMits.Rows
                Try
                    Dim rowFZ() As DataRow = DSFahrzeuge.Tables(0).Select("ID = " & row("FahrzeugID"))
                    If rowFZ.Length > 0 Then
                        row("Fahrzeug") = rowFZ(0).Item("Kennzeichen")
                        row("Nutzung") = rowFZ(0).Item("Nutzungsart")
                    Else
                        row("Fahrzeug") = ""
                        row("Nutzung") = ""
                    End If
                Catch ex As Exception

                End Try
            Next

            Reisender.Properties.DataSource = DTMits

            ' A new trip that does not come from a request gets the configured default employee,
            ' if one is set.
            If ReiseID = 0 AndAlso _antrag = False Then
                If getKonfigMandant("MitarbeiterNeu") <> "" Then
                    Reisender.EditValue = getKonfigMandant("MitarbeiterNeu").ToString
                End If
            End If
            '---------------------------------------------------------------------------------------------------------------------------------------------------


            'Startorte
            '-----------
            Dim DShelper As New DataSetHelper

            ' Clearing first keeps a repeated load from duplicating the start locations.
            Dim DTZOrte As DataTable = DSStartorte.Tables(0)
            Startort.Properties.Items.Clear()

            For Each ro As DataRow In DTZOrte.Rows
                Startort.Properties.Items.Add(ro.Item("Startort"))
            Next

            'Zielorte 
            '---------------------------------------------------------------------------------------------------------------------------------------------------
            If ReiseID = 0 Then
                ' The destination lookup is filled only for new trips, with destinations where
                ' LandID = 1, sorted by Zielort. For stored trips its data source is not set here.
                Dim CONZiel As DataSet = New DataSet
                CONZiel = CreateDS(ConnReisen, "Select * from Zielorte where LandID = 1 Order By Zielort")
                ZielortLookUp.Properties.DataSource = CONZiel.Tables(0)
                'alphabetische sortierung
            End If

            'Kostenstelle1 und 2
            '---------------------
            'Wenn nur eine Benutzerdefiniert Auswahl 1 oder Kost1 ist LookUpKoSt1 visible
            'dto bei 2 oder Kost2
            paKoSt.Visible = False
            ' Cost centres appear only in variants 2 and 3 and only with the Kostenstellen right.
            ' Each lookup and its label show only when its dataset has rows, and the panel hides
            ' when neither does.
            If gl_programmVariante = 3 Or gl_programmVariante = 2 Then
                If CheckZugriff("Kostenstellen") = True Then
                    paKoSt.Visible = True
                    If DSKost1.Tables(0).Rows.Count > 0 Then
                        Dim DTKost As New DataTable
                        DTKost = CreateDT("aktiv= true", "Kuerzel", DSKost1)
                        LookUpKoSt1.Properties.DataSource = DTKost
                        LookUpKoSt1.Visible = True
                        lbKoSt1.Visible = True
                    Else
                        LookUpKoSt1.Visible = False
                        lbKoSt1.Visible = False
                    End If
                    If DSKost2.Tables(0).Rows.Count > 0 Then
                        Dim DTKost As New DataTable
                        DTKost = CreateDT("aktiv= true", "Kuerzel", DSKost2)
                        LookUpKoSt2.Properties.DataSource = DTKost
                        LookUpKoSt2.Visible = True
                        lbKoSt2.Visible = True
                    Else
                        LookUpKoSt2.Visible = False
                        lbKoSt2.Visible = False
                    End If

                    If LookUpKoSt1.Visible = True Or LookUpKoSt2.Visible = True Then paKoSt.Visible = True Else paKoSt.Visible = False

                End If

                'Wenn Rechte:Kontierung dann bbiKontierung.visible wenn gesperrt und noch nicht exportiert
                If CheckZugriff("Kontierung") = True And CBool(ExistRow.Item("gesperrt")) = True And CBool(ExistRow.Item("FibuExport")) = False Then
                    ' Reached only with the Kontierung right, a locked trip and no Fibu export
                    ' yet. And evaluates both CBool calls every time. A new trip never gets here,
                    ' because ReiseAnlegen sets gesperrt to False.
                    bbiKontierung.Visibility = BarItemVisibility.Always
                    RibbonPageGroup_Buchhaltung.Visible = True
                Else
                    bbiKontierung.Visibility = BarItemVisibility.Never
                    RibbonPageGroup_Buchhaltung.Visible = False
                End If

            End If


            '-----------------------------------------
            'Fahrzeugart
            '-----------
            Fahrzeugart.Properties.Items.Clear()
            ' Vehicle types come from the "FA" table of DSPauschalen and are rebuilt on each load.
            For Each row As DataRow In DSPauschalen.Tables("FA").Rows
                Fahrzeugart.Properties.Items.Add(row.Item("Fahrzeugart"))
            Next

            'Kennzeichen
            '-------------
            Dim DTFahr As New DataTable
            DTFahr = CreateDT("aktiv = true", "Kennzeichen", DSFahrzeuge)

            Kennzeichen.Properties.DataSource = DTFahr


            'Vorsteuer %
            '-----------
            VorsteuerProzent.Properties.Items.Clear()
            ' The VAT rates are fixed strings that use a comma as the decimal separator.
            VorsteuerProzent.Properties.Items.Add("0,00")
            VorsteuerProzent.Properties.Items.Add("7,00")
            VorsteuerProzent.Properties.Items.Add("9,00")
            VorsteuerProzent.Properties.Items.Add("16,00")
            VorsteuerProzent.Properties.Items.Add("19,00")

            'Belegart
            '-----------
            Belegart.Properties.DataSource = CreateDT("", "Belegart", DSBelegarten)


            'Zahlungsart
            Dim DTZahlart As DataTable = CreateDT("", "Zahlungsart", DSZahlungsarten)
            ' _dienstlich is a display column: "X" for business payment types and empty otherwise.
            DTZahlart.Columns.Add("_dienstlich")
            For Each Zahlrow As DataRow In DTZahlart.Rows
                If Zahlrow.Item("dienstlich") = True Then
                    Zahlrow.Item("_dienstlich") = "X"
                Else
                    Zahlrow.Item("_dienstlich") = ""
                End If

            Next

            Zahlung.Properties.DataSource = DTZahlart

            'Währung
            '-----------
            Waehrung.Properties.Items.Clear()
            ' EUR is always the first currency, followed by each currency code marked Aktiv.
            Waehrung.Properties.Items.Add("EUR")
            For Each row As DataRow In DSWaehrung.Tables(0).Rows
                If CBool(row.Item("Aktiv")) = True Then
                    Waehrung.Properties.Items.Add(row.Item("Code"))
                End If
            Next

            '---------------------------------------------------------------------------------------------

            If _print = True Then drucken = True
            ' drucken is set when either print flag was passed in.
            If _printall = True Then drucken = True
            ' Überprüfungen

            Check2014("")

            ' ReiseFüllen runs for both stored and copied trips. A copy then has ReiseID reset to
            ' 0, so the rest of the form treats it as a new trip.
            If ReiseID <> 0 Then
                ReiseFüllen()
                If bDoCopy Then
                    ReiseID = 0
                    Call tabsEinblenden()
                End If
            Else
                tabsEinblenden()
            End If


            If _print = True Then
                'Formular erst laden, daher Argument: eduDruck verspätet aktivieren
                GetPrint()
            End If

            ' getPrintAll also runs only after ReiseFüllen, so the form holds the trip data by
            ' then.
            If _printall = True Then
                getPrintAll()
            End If

            If _antrag = True Then
                ' A trip opened from a request stores the request's ID in x_antragnr. Copies leave
                ' x_antragnr unset, so bbiAntrag stays hidden for them unless _antrag is set.
                If _antragReiseID.ToString <> "" Then ExistRow.Item("x_antragnr") = _antragReiseID.ToString

            End If

            If ExistRow.Item("x_antragnr").ToString <> "" Then
                bbiAntrag.Visibility = BarItemVisibility.Always
            Else
                bbiAntrag.Visibility = BarItemVisibility.Never
            End If


            If ConnLog = True Then

                If _antrag = True Then
                    ' Buttons(1) is the lookup's second button. These settings apply only under
                    ' ConnLog; otherwise the buttons and bbiDelete keep their designer state.
                    Reisender.Properties.Buttons(1).Enabled = False
                Else
                    'Wenn die Liste der Mitarbeiter sichtbar ist, kann Stammdatenerstellung aufgerufen werden
                    If CheckZugriff("Mitarbeiter") = True Then
                        Reisender.Properties.Buttons(1).Enabled = True
                    Else
                        Reisender.Properties.Buttons(1).Enabled = False
                    End If
                End If

                'Wenn die Liste der Zielorte sichtbar ist, kann Stammdatenerstellung aufgerufen werden

                If CheckZugriff("Zielorte") = True Then
                    ZielortLookUp.Properties.Buttons(1).Enabled = True
                Else
                    ZielortLookUp.Properties.Buttons(1).Enabled = False
                End If

                'Wenn die Liste der Startorte sichtbar ist, kann Stammdatenerstellung aufgerufen werden
                If CheckZugriff("Startorte") = True Then
                    Startort.Properties.Buttons(1).Enabled = True
                Else
                    Startort.Properties.Buttons(1).Enabled = False
                End If

                'Wenn die Liste der Kennzeichen sichtbar ist, kann Stammdatenerstellung aufgerufen werden

                If CheckZugriff("Fahrzeuge") = True Then
                    Kennzeichen.Properties.Buttons(1).Enabled = True
                Else
                    Kennzeichen.Properties.Buttons(1).Enabled = False
                End If

                'Löschen nur mit Berechtigung

                If CheckZugriff("ReiLöschen") = True Then
                    bbiDelete.Visibility = BarItemVisibility.Always
                Else
                    bbiDelete.Visibility = BarItemVisibility.Never
                End If
            End If


            If bDoCopy Then
                ' Dates are not copied, so focus goes to the begin date for the user to enter new
                ' ones.
                BeginnDatum.Select()
                BeginnDatum.Focus()
            End If

            'Tätigkeitsbericht
            If gl_programmVariante = 0 Then
                ' Variant 0 disables the activity report field.
                Tätigkeitsbericht.Enabled = False
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    ''' <summary>
    ''' Resets the title, status captions, save button and booking month for a new trip. It then
    ''' puts a new row from DSReisen's first table into ExistRow. The load handler calls it for new
    ''' trips and before copying, and then fills or keeps that row.
    ''' </summary>
    Private Sub ReiseAnlegen()

        ' Hinweismodul ausblenden
        beiHinweis2.Enabled = False
        beiHinweis2.EditValue = ""
        ' Titelleiste
        Me.Text = "Neue Reise anlegen"

        Status.Caption = "angelegt"
        ' Datentabellen und Felder initialisieren
        beiStatus.EditValue = "angelegt"
        ' Statusmeldung
        bbiStatus.Caption = "ENTWURF"
        bbiStatus.Visibility = BarItemVisibility.Always
        bbiStatusAbgeschl.Visibility = BarItemVisibility.Never

        ' _abg non-empty means the booking month becomes one month after that date. AddMonths
        ' clamps to the month's end, so the 31st followed by a 30-day month gives the 30th.
        If _abg <> "" Then
            'Buchungsmonat um 1 erhöhen
            Buchungsmonat.EditValue = CDate(_abg).AddMonths(1)
        Else
            'Buchungsmonat vorbelegen
            ÜberprüfeBuchungsmonat(Date.Now, 0)
        End If

        ' Hidden here, so a copy loses the save button that the load handler showed.
        BarLarge_save.Visibility = BarItemVisibility.Never

        Reisender.Enabled = True

        'Neue Reisedaten_____________________________________________________________________________________________________
        ExistRow = DSReisen.Tables(0).NewRow

        ' Both flags get real Booleans, so the CBool checks in the load handler do not meet DBNull
        ' on a new row.
        ExistRow.Item("gesperrt") = False
        ExistRow.Item("FibuExport") = False


        DSOpen = True
    End Sub

End Class
