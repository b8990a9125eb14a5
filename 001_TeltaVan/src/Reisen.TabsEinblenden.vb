' Loads a trip record into the trip form and then decides which tab pages, buttons and controls
' are shown and enabled. ReiseFüllen copies the fields of ExistRow into the editors and sets the
' status bar items. It also picks the destination list by trip kind, then calls CheckKM and
' AnzeigeAktualisieren. CheckKM looks up a known distance for the current start and destination
' pair in DBDaten.DSEntfernung and toggles the km buttons. tabsEinblenden reads form state such as
' ReiseID, the mandatory-field warning, trip kind, status radio, access rights and
' ExistRow("gesperrt"), plus Status.Caption, which ReiseFüllen sets from x_status. The methods
' share ExistRow, _abg and NeueReiseAngelegt, and CheckKM leaves its result in _vorkm and
' _neueentf.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports TaxAble
Imports DevExpress.XtraEditors.Repository
Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tabs Einblenden"

    ''' <summary>
    ''' Works in three cases: no trip ID yet, the mandatory-field warning is visible, or a saved
    ''' trip with its fields complete. Only the last case evaluates trip kind, rights, status and
    ''' the lock flag.
    ''' </summary>
    Private Sub tabsEinblenden()
        Try
            ' An unsaved trip (ID 0) shows only the page named "TabPage1" and hides every other
            ' page by name.
            If ReiseID = 0 Then
                'alle Tabseiten ausblenden
                For Each xTab As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
                    If xTab.Name = "TabPage1" Then
                        xTab.PageVisible = True
                    Else
                        xTab.PageVisible = False
                    End If
                Next
            Else
                ' While the mandatory-field warning is showing, the else branch below hides pages
                ' 2 to 8 instead.
                If Not WarnungPflichtfelder.Visible Then
                    Try
                        If Tätigkeitsbericht.Checked Then
                            TabPage2.PageVisible = True
                        Else
                            TabPage2.PageVisible = False
                        End If

                        ' Trip kind 3 hides transport, allowances and meals. This also forces
                        ' TabPage5 hidden, whatever rgStatus says further down.
                        If ReiseArt.EditValue = 3 Then
                            TabPage3.PageVisible = False
                            TabPage4.PageVisible = False
                            TabPage5.PageVisible = False
                        Else
                            TabPage3.PageVisible = True
                            ' The check runs before TabPage4 is made visible, so the allowances
                            ' for all days are generated only when the page appears for the first
                            ' time on a newly created trip. Swapping the two steps would stop the
                            ' fill from ever firing.
                            If TabPage4.PageVisible = False And NeueReiseAngelegt Then
                                AlleTagePauschalen_Click(False)
                            End If
                            TabPage4.PageVisible = True
                        End If

                        ' The meals fill also runs for trip kind 3, but the page itself stays
                        ' hidden for that kind. Any non-zero status hides the meals page.
                        If rgStatus.EditValue = 0 Then
                            If TabPage5.PageVisible = False And NeueReiseAngelegt Then
                                AlleTageBeköstigung_Click(False)
                            End If
                            If ReiseArt.EditValue <> 3 Then
                                TabPage5.PageVisible = True
                            End If
                        Else
                            TabPage5.PageVisible = False
                        End If

                        TabPage6.PageVisible = True
                        TabPage7.PageVisible = True

                        If DBDaten.CheckZugriff("ReiAbrech") Then
                            TabPage8.PageVisible = True
                        Else
                            TabPage8.PageVisible = False
                        End If
                        ' The advance-payment "next" button follows the visibility of the
                        ' accounting page, which depends on the ReiAbrech right.
                        btn_vorschuesse_weiter.Visible = TabPage8.PageVisible
                        bbiSave.Visibility = BarItemVisibility.Always

                        If Status.Caption.ToString <> "" Then
                            Select Case Status.Caption.ToString
                                Case "angelegt"
                                    PictureBox2.Visible = False
                                    bbiAbschließen.Visibility = BarItemVisibility.Always
                                    bbiZurück.Visibility = BarItemVisibility.Never
                                Case "abgeschlossen"
                                    bbiAbschließen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                    PictureBox2.Visible = False

                                    ' DateDiff in months is positive when the booking month lies
                                    ' in a later calendar month than _abg. For example, _abg
                                    ' 31.03. and booking month 01.04. give 1, and only the reopen
                                    ' rights below are evaluated. A booking month in the same
                                    ' month as _abg or earlier also hides Save.
                                    If _abg <> "" Then
                                        If DateDiff(DateInterval.Month, CDate(_abg), CDate(ExistRow("x_Buchungsmonat"))) > 0 Then
                                            If ConnLog Then
                                                ' Rights are tried in order: ReiZurück, then
                                                ' ReiZurueck24 if x_abgeschlossen is at most 24
                                                ' hours ago, then ReiZurueckCode. For example, a
                                                ' trip closed 20 hours ago gives DateDiff 20 ≤ 24
                                                ' and shows the button. Without ConnLog the button
                                                ' is always shown.
                                                If DBDaten.CheckZugriff("ReiZurück") Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                ElseIf DBDaten.CheckZugriff("ReiZurueck24") AndAlso DateDiff(DateInterval.Hour, CDate(ExistRow("x_abgeschlossen")), Date.Now) <= 24 Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                ElseIf DBDaten.CheckZugriff("ReiZurueckCode") Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                Else
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                                End If
                                            Else
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            End If
                                        Else
                                            bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                            bbiSave.Visibility = BarItemVisibility.Never
                                            If ConnLog Then
                                                If DBDaten.CheckZugriff("ReiZurück") Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                ElseIf DBDaten.CheckZugriff("ReiZurueck24") AndAlso DateDiff(DateInterval.Hour, CDate(ExistRow("x_abgeschlossen")), Date.Now) <= 24 Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                ElseIf DBDaten.CheckZugriff("ReiZurueckCode") Then
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                                Else
                                                    bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                                End If
                                            Else
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            End If
                                        End If
                                    Else
                                        ' With _abg empty there is no booking-month comparison:
                                        ' the same rights chain decides the reopen button and Save
                                        ' stays visible.
                                        If ConnLog Then
                                            If DBDaten.CheckZugriff("ReiZurück") Then
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            ElseIf DBDaten.CheckZugriff("ReiZurueck24") AndAlso DateDiff(DateInterval.Hour, CDate(ExistRow("x_abgeschlossen")), Date.Now) <= 24 Then
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            ElseIf DBDaten.CheckZugriff("ReiZurueckCode") Then
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            Else
                                                bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                            End If
                                        Else
                                            bbiZurück.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        End If
                                    End If
                            End Select
                        End If

                        'Tabpages sperren, wenn verifiziert bzw. in Buchhaltung
                        If CBool(ExistRow("gesperrt")) Then
                            ' Locking works on direct child controls only: every page except
                            ' TabPage8 is disabled, and on TabPage6 the receipts grid stays
                            ' enabled. Child controls nested inside a disabled container are
                            ' disabled along with it, as WinForms does.
                            For Each xTab As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
                                If Not xTab Is TabPage8 Then
                                    If xTab Is TabPage6 Then
                                        For Each ctrlc As Control In xTab.Controls
                                            If ctrlc.Name = gcBelegeGrid.Name Then
                                                'Nichts tun
                                            Else
                                                ctrlc.Enabled = False
                                            End If
                                        Next
                                    Else
                                        For Each ctrlc As Control In xTab.Controls
                                            ctrlc.Enabled = False
                                        Next
                                    End If
                                End If
                            Next
                        Else
                            ' An unlocked trip re-enables the direct children of every page,
                            ' including TabPage8. This undoes an earlier lock when the same form
                            ' shows another record.
                            For Each xTab As DevExpress.XtraTab.XtraTabPage In XtraTabControl1.TabPages
                                For Each ctrlc As Control In xTab.Controls
                                    ctrlc.Enabled = True
                                Next
                            Next
                        End If
                        ' Reset after the first successful pass, so the automatic allowance and
                        ' meals fills above do not run again. An exception skips this reset.
                        NeueReiseAngelegt = False
                    Catch ex As Exception
                        XtraMessageBox.Show(Me, ex.ToString, ex.Source)
                    End Try
                Else
                    ' TabPage1 keeps whatever visibility it had.
                    TabPage2.PageVisible = False    'Bericht
                    TabPage3.PageVisible = False    'Beförderung
                    TabPage4.PageVisible = False    'Pauschalen
                    TabPage5.PageVisible = False    'Beköstigung
                    TabPage6.PageVisible = False    'Belege
                    TabPage7.PageVisible = False    'Angaben
                    TabPage8.PageVisible = False    'Abrechnung! wenn nur rahmendaten eingetragen sind
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Fills the form from ExistRow. Copies (bDoCopy) keep the dates, times and booking month
    ''' already in the editors.
    ''' </summary>
    Private Sub ReiseFüllen()
        Try
            ' The integer ID converts to Boolean, so any non-zero ID sets the status display.
            If (ReiseID) Then
                ' An empty status is treated as closed and is written back into ExistRow, so later
                ' reads of x_status see "abgeschlossen".
                If ExistRow("x_status").ToString = "" Then
                    ExistRow("x_status") = "abgeschlossen"
                End If
                Status.Caption = ExistRow("x_status").ToString
                beiStatus.EditValue = ExistRow("x_status").ToString
                ' Only "angelegt" counts as a draft. Every other status text shows the closed bar
                ' item instead.
                If ExistRow("x_status").ToString = "angelegt" Then
                    bbiStatus.Caption = "ENTWURF"
                    bbiStatus.Visibility = BarItemVisibility.Always
                    bbiStatusAbgeschl.Visibility = BarItemVisibility.Never
                Else
                    bbiStatus.Caption = "fertig"
                    bbiStatus.Visibility = BarItemVisibility.Never
                    bbiStatusAbgeschl.Visibility = BarItemVisibility.Always
                End If
            End If
            Reisender.EditValue = ExistRow("Reisender").ToString
            AuswertungReisender.Text = ExistRow("Reisender").ToString
            Startort.Text = ExistRow("Startort").ToString
            ReiseArt.EditValue = CType(ExistRow("Art"), Integer)

            _rindex = CType(ExistRow("Art"), Integer)


            ' Kinds 1 and 4 list only destinations with LandID 1. All other kinds list every
            ' destination, sorted by LandID and then name.
            If ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4 Then
                Dim ds1 As New DataSet
                ds1 = DBDaten.CreateDS(ConnReisen, "Select * from Zielorte where LandID = 1 Order By Zielort")
                ZielortLookUp.Properties.DataSource = ds1.Tables(0)
            Else
                Dim ds2 As New DataSet
                ds2 = DBDaten.CreateDS(ConnReisen, "Select * from Zielorte Order By  LandID, Zielort")
                ZielortLookUp.Properties.DataSource = ds2.Tables(0)
            End If
            ' Set after the data source is assigned, so the stored destination is matched against
            ' the list chosen above.
            ZielortLookUp.EditValue = ExistRow("Zielort").ToString

            LookUpKoSt1.EditValue = ExistRow("Kost1").ToString
            LookUpKoSt2.EditValue = ExistRow("Kost2").ToString


            BelegnummerDATEV.Text = ExistRow("Belegnummer").ToString
            Zweck.Text = ExistRow("Zweck").ToString
            If bDoCopy = False Then
                ' A start date below the editor's MinValue shows the test-version message and
                ' closes the form without the close check. The rest of this method still runs
                ' after Me.Close().
                If CDate(ExistRow("BeginnDatum")) < BeginnDatum.Properties.MinValue Then
                    XtraMessageBox.Show(Me, "In der Testversion können nur Reisen bearbeitet werden, die nicht älter als 90 Tage sind!", "TESTVERSION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bCheckOnClose = False
                    Me.Close()
                End If
                BeginnDatum.EditValue = CDate(ExistRow("BeginnDatum"))
                ' The integer from ExistRow goes through GetTime, is formatted as short time
                ' (hours and minutes) and is parsed back into a Date for the time editor.
                BeginnUhrzeit.Time = CType(FormatDateTime(GetTime(CInt(ExistRow("BeginnUhrzeit"))), DateFormat.ShortTime), Date)
                EndeDatum.EditValue = CDate(ExistRow("EndeDatum"))
                EndeUhrzeit.Time = CType(FormatDateTime(GetTime(CInt(ExistRow("EndeUhrzeit"))), DateFormat.ShortTime), Date)
            End If
            ' If TaetBeginn is null it falls back to BeginnDatum. If both are null the editor
            ' keeps its previous value.
            If IsDBNull(ExistRow("TaetBeginn")) Then
                If Not IsDBNull(ExistRow("BeginnDatum")) Then
                    TaetBeginn.EditValue = CDate(ExistRow("BeginnDatum"))
                End If
            Else
                TaetBeginn.EditValue = CDate(ExistRow("TaetBeginn"))
            End If

            Tätigkeitsbericht.Checked = ExistRow("Tätigkeitsbericht")
            Fahrzeugart.EditValue = ExistRow("Fahrzeugart").ToString
            Kennzeichen.EditValue = ExistRow("KFZKennzeichen").ToString
            Try
                ' Stored usage 1 selects radio item 0 and any other number selects 1. A null or
                ' non-numeric value makes CInt throw, the empty Catch swallows it, and the radio
                ' group stays unchanged.
                If CInt(ExistRow("Fahrzeugnutzung")) = 1 Then
                    rgFahrzeug.EditValue = 0
                Else
                    rgFahrzeug.EditValue = 1
                End If
            Catch
            End Try
            ' Null km values show as "0", while null odometer readings at 256 and 257 show as
            ' empty text.
            kmDienstlich.Text = CType(IIf(IsDBNull(ExistRow("kmDienstlich")) = False, ExistRow("kmDienstlich").ToString, "0"), String)
            kmPrivat.Text = CType(IIf(IsDBNull(ExistRow("kmPrivat")) = False, ExistRow("kmPrivat").ToString, "0"), String)
            kmGesamt.Text = CType(IIf(IsDBNull(ExistRow("kmgesamt")) = False, ExistRow("kmgesamt").ToString, "0"), String)
            Tachoanfang.Text = CType(IIf(IsDBNull(ExistRow("Tachoanfang")) = False, ExistRow("Tachoanfang").ToString, ""), String)
            Tachoende.Text = CType(IIf(IsDBNull(ExistRow("Tachoende")) = False, ExistRow("Tachoende").ToString, ""), String)
            If Not bDoCopy Then Buchungsmonat.EditValue = CDate(ExistRow("x_Buchungsmonat"))
            ' The booking-close check runs only when _abg is set, the trip is no copy, is not locked and the
            ' form is not printing.
            If _abg <> "" And Not bDoCopy Then
                If CBool(ExistRow("gesperrt")) = False Then
                    If drucken = False Then
                        ÜberprüfeBuchungsabschluss(CDate(ExistRow("x_Buchungsmonat")))
                    End If
                End If

            End If
            ' Trip kind 4 locks the end date, the new-allowance button and the Datum/LandID
            ' columns against editing and focus. The else branch re-enables them, because the form
            ' can be refilled with a different kind.
            If ReiseArt.EditValue = 4 Then
                EndeDatum.Enabled = False
                btn_psch_neu.Enabled = False
                PauschalenGridView.Columns("Datum").OptionsColumn.AllowEdit = False
                PauschalenGridView.Columns("LandID").OptionsColumn.AllowEdit = False
                PauschalenGridView.Columns("Datum").OptionsColumn.AllowFocus = False
                PauschalenGridView.Columns("LandID").OptionsColumn.AllowFocus = False
            Else
                EndeDatum.Enabled = True
                btn_psch_neu.Enabled = True
                PauschalenGridView.Columns("Datum").OptionsColumn.AllowEdit = True
                PauschalenGridView.Columns("LandID").OptionsColumn.AllowEdit = True
                PauschalenGridView.Columns("Datum").OptionsColumn.AllowFocus = True
                PauschalenGridView.Columns("LandID").OptionsColumn.AllowFocus = True
            End If
            ' Called after Startort and ZielortLookUp are filled, so the distance lookup uses the
            ' loaded pair.
            CheckKM()
            AnzeigeAktualisieren()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Sets _vorkm to the known distance, or to an empty string if none is known. Sets _neueentf
    ''' when a new distance could be recorded from the business km.
    ''' </summary>
    Public Sub CheckKM()
        'Anzeige bzw. Änderung KM wenn entfernung bekannt
        Try
            Dim dt As DataTable = DBDaten.DSEntfernung.Tables(0)
            ' Single quotes are doubled so that names containing an apostrophe do not break the
            ' DataTable filter. The filter uses the lookup's display text, not its EditValue.
            Dim drArr As System.Data.DataRow() = dt.Select("Startort = '" & _
                                            Startort.Text.ToString.Replace("'", "''") & "' and " & _
                                            "Zielort = '" & ZielortLookUp.Text.ToString.Replace("'", "''") & "'")
            ' Only the first matching row is used. A KM of 120, for example, shows the button text
            ' "< 120 km" and stores "120" in _vorkm.
            If drArr.Length > 0 Then
                _vorkm = drArr(0)("KM").ToString
                btn_km.Visible = True
                btn_km.Text = "< " & drArr(0)("KM").ToString & " km"
                btn_neueentfernung.Visible = False
                _neueentf = False
            Else
                _vorkm = ""
                btn_km.Visible = False
                btn_km.Text = ""
                Try
                    ' The new-distance button is offered only when business km parse to a value
                    ' above 0. "0" hides it, and empty or non-numeric text makes CDbl throw, which
                    ' the Catch turns into hidden as well.
                    If CDbl(kmDienstlich.Text) > 0 Then
                        btn_neueentfernung.Visible = True
                        _neueentf = True
                    Else
                        btn_neueentfernung.Visible = False
                        _neueentf = False
                    End If
                Catch
                    btn_neueentfernung.Visible = False
                    _neueentf = False
                End Try
            End If

            'Prüfung auf bekannte und unbekannte Entfernung
            If ConnLog Then
                ' Without the Zielorte right the button is hidden, but _neueentf keeps the value
                ' set above.
                If DBDaten.CheckZugriff("Zielorte") = False Then
                    btn_neueentfernung.Visible = False
                End If
            End If
        Catch ex As Exception
            ' Errors go to DBDaten.Alert with the form name, not to a message box like the other
            ' two methods.
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub


End Class
