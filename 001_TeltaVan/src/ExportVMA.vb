' Builds a semicolon-separated CSV of meal allowance day counts and amounts for completed trips in
' a chosen date range, one line per trip. The Load handler fills the traveller list and the rows2
' list that later restricts non-admin queries. btnExport_Click filters the Reisen table, loads the
' matching trips into a DataSet with extra count columns, and calls GetLand and then
' BerechnePausch for each row before writing it. BerechnePausch walks a trip day by day, gives
' days shared with other trips of the same traveller to one trip via the Checked column, and
' prices the day counts from the rate table.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress

Public Class ExportVMA

    ''' <summary>
    ''' Comma-terminated list of quoted, quote-escaped traveller names, built in Load and closed
    ''' with '' in btnExport_Click to form an SQL IN list; stays empty for admins or when ConnLog is
    ''' off.
    ''' </summary>
    Private rows2 As String = ""

    Private Sub ExportVMA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsss As New DataSetHelper
        ' One row per distinct traveller across all loaded trips, used as the choices for the
        ' Mitarbeiter field.
        Dim dta As DataTable = dsss.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")
        rows2 = ""
        For Each rrr As DataRow In dta.Rows
            ' Without ConnLog, and for admins, every traveller is offered and rows2 stays empty,
            ' so the export is not restricted by name.
            If ConnLog Then
                If Not UserLog.IstAdmin Then
                    ' Owner is split on ", " so a non-admin sees the travellers listed there;
                    ' otherwise only their own traveller name is offered.
                    If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), rrr("Reisender").ToString) >= 0 Then
                        Mitarbeiter.Properties.Items.Add(rrr("Reisender"))
                        rows2 &= "'" & Replace(rrr("Reisender").ToString, "'", "''") & "',"
                    Else
                        If rrr("Reisender").ToString = UserLog.Reisender.ToString Then
                            Mitarbeiter.Properties.Items.Add(rrr("Reisender"))
                            rows2 &= "'" & Replace(rrr("Reisender").ToString, "'", "''") & "',"
                        End If
                    End If
                Else
                    Mitarbeiter.Properties.Items.Add(rrr("Reisender"))
                End If
            Else
                Mitarbeiter.Properties.Items.Add(rrr("Reisender"))
            End If
        Next
        ' Default range is the whole previous month: the first day of last month through day 0 of
        ' this month, which DateSerial turns into last month's final day.
        Dim vormonat As Date = Now.AddMonths(-1)
        DateEdit1.EditValue = DateSerial(vormonat.Year, vormonat.Month, 1)
        DateEdit2.EditValue = DateSerial(Now.Year, Now.Month, 0)
    End Sub

    Private Sub Mitarbeiter_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Mitarbeiter.ButtonClick
        ' Button index 1 on the editor clears the traveller, so the export covers every allowed
        ' traveller.
        If e.Button.Index = 1 Then
            Mitarbeiter.Text = ""
        End If
    End Sub


    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Both dates must parse and the start must not be after the end; otherwise the export
        ' stops before any file dialog opens.
        If Not IsDate(DateEdit1.EditValue) Or Not IsDate(DateEdit2.EditValue) Then
            XtraMessageBox.Show(Me, "Wählen Sie einen gültigen Zeitraum aus!", "Export VMA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If CDate(DateEdit1.EditValue) > CDate(DateEdit2.EditValue) Then
                XtraMessageBox.Show(Me, "Wählen Sie einen gültigen Zeitraum aus!", "Export VMA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        Dim sFile As String
        Dim sDialog As SaveFileDialog = New SaveFileDialog
        sDialog.AddExtension = True
        sDialog.DefaultExt = "csv"
        sDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' The dialog result is ignored; cancelling leaves FileName empty, which the next check
        ' treats as "do nothing".
        sDialog.ShowDialog()
        sFile = sDialog.FileName

        If sFile <> "" Then
            Try
                Dim daexport As OleDb.OleDbDataAdapter
                Dim anzahlExportierte As Integer
                Dim beginn As Date
                Dim pausch As Decimal
                Dim ende As Date
                Dim ds As DataSet
                Dim dsReisen As DataSet
                Dim cLand As String

                Dim sFilter As String = ""
                Dim sFilterMitarbeiter As String = ""

                ' sFilterMitarbeiter repeats the status, Art and traveller parts without the date
                ' range, but only sFilter is used in the queries below.
                sFilter = "Reisen.x_status = 'abgeschlossen' AND Reisen.Art <> 3 "
                sFilterMitarbeiter = sFilter
                ' A trip is selected if it overlaps the range: it starts before the day after the
                ' end date and ends on or after the start date, so trips crossing either boundary
                ' are included.
                sFilter &= " AND BeginnDatum < " & ToAccDBDate(CDate(DateEdit2.EditValue).AddDays(1))
                sFilter &= " AND EndeDatum >= " & ToAccDBDate(DateEdit1.EditValue.ToString)

                ' filtern nach einem Mitarbeiter im Textfeld
                If Mitarbeiter.Text <> "" Then
                    sFilter &= " AND Reisen.Reisender=" & notIsNull(Mitarbeiter.Text)
                    sFilterMitarbeiter &= " AND Reisen.Reisender=" & notIsNull(Mitarbeiter.Text)
                Else
                    sFilter &= " AND Reisen.Reisender IS NOT NULL "
                    sFilterMitarbeiter &= " AND Reisen.Reisender IS NOT NULL "
                End If

                ' The restriction uses rows2 from Load; the appended '' ends the list after the
                ' trailing comma, so an empty rows2 gives IN ('') and matches no named traveller.
                If ConnLog AndAlso Not UserLog.IstAdmin Then
                    sFilter &= " AND Reisen.Reisender IN (" & rows2 & "'') "
                    sFilterMitarbeiter &= " AND Reisen.Reisender IN (" & rows2 & "'') "
                End If

                Dim cnn As New OleDb.OleDbConnection(ConnReisen)
                ' A count query runs first so an empty selection is reported without creating the
                ' detail DataSets.
                daexport = New OleDb.OleDbDataAdapter("SELECT Count(ReiseID) AS anzahlExportierte FROM Reisen WHERE " & sFilter, cnn)
                ds = New DataSet
                ds.Clear()
                cnn.Open()
                Try
                    daexport.Fill(ds)
                Finally
                    cnn.Close()
                End Try
                If ds.Tables(0).Rows.Count > 0 Then
                    anzahlExportierte = ds.Tables(0).Rows(0)("anzahlExportierte")
                End If
                ds.Clear()
                ds.Dispose()

                If IsDBNull(anzahlExportierte) Or anzahlExportierte = 0 Then
                    XtraMessageBox.Show("Für die getroffene Auswahl wurden keine Reisen gefunden.", "Export VMA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ds = New DataSet()
                ds = DBDaten.CreateDS(ConnReisen, "SELECT * FROM Reisen WHERE " & sFilter & " ORDER BY Reisender, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit")
                ' Columns for counts of days at each allowance level, filled by BerechnePausch;
                ' Checked holds the A, B or E marks that BerechnePausch writes onto trips sharing
                ' a day with another trip.
                ds.Tables(0).Columns.Add("VMA6", GetType(Integer))
                ds.Tables(0).Columns.Add("VMA14", GetType(Integer))
                ds.Tables(0).Columns.Add("VMA24", GetType(Integer))
                ds.Tables(0).Columns.Add("Checked", GetType(String))

                dsReisen = New DataSet()
                dsReisen = DBDaten.CreateDS(ConnReisen, "SELECT * FROM Reisen WHERE " & sFilter & " ORDER BY Reisender, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit")
                ' The file is overwritten (append is False) and written in the system's default
                ' ANSI encoding.
                Using stm As New IO.StreamWriter(sFile, False, System.Text.Encoding.Default)
                Dim Data As String
                Dim Trennzeich As String = ";"
                Dim Land As Integer

                Data = "Reisender" & Trennzeich
                Data &= "Beginn" & Trennzeich
                Data &= "Ende" & Trennzeich
                Data &= "VMA 6 Stunden" & Trennzeich
                Data &= "VMA 14 Stunden" & Trennzeich
                Data &= "VMA 24 Stunden" & Trennzeich
                Data &= "Dauer in Stunden" & Trennzeich
                Data &= "Land" & Trennzeich
                Data &= "Verpflegung" & Trennzeich
                stm.WriteLine(Data)

                ' Rows are ordered by traveller and start, so Checked marks that BerechnePausch
                ' writes onto later rows of the same traveller are already present when those rows
                ' are reached.
                For Each rrrr As DataRow In ds.Tables(0).Rows
                    cLand = GetLand(rrrr("Zielort"), Land)
                    ' Must run before the line is built: it fills VMA6, VMA14 and VMA24 on this
                    ' row, which are read below.
                    pausch = BerechnePausch(ds, rrrr, dsReisen, Land)
                    beginn = CDate(rrrr("BeginnDatum") & " " & GetTime(rrrr("BeginnUhrzeit")))
                    ende = CDate(rrrr("EndeDatum") & " " & GetTime(rrrr("EndeUhrzeit")))

                    Dim TimeSpanDiff As TimeSpan = ende.Subtract(beginn)
                    Data = ""
                    Data &= rrrr("Reisender") & Trennzeich                                  ' Reisender
                    Data &= rrrr("BeginnDatum") & Trennzeich                                ' Beginn
                    Data &= rrrr("EndeDatum") & Trennzeich                                  ' Ende
                    ' A VMA6 value of -1 marks the three-month limit; it is written as 0 here, and
                    ' the last column shows "Dreimonatsfrist erreicht" in place of an amount.
                    Data &= IIf(toDec(rrrr("VMA6")) = -1, 0, toDec(rrrr("VMA6"))) & Trennzeich                      ' VMA6
                    Data &= rrrr("VMA14") & Trennzeich                                      ' VMA14
                    Data &= rrrr("VMA24") & Trennzeich                                      ' VMA24
                    Data &= TimeSpanDiff.TotalHours & Trennzeich                            ' Dauer
                    Data &= cLand & Trennzeich                                              ' Land
                    Data &= IIf(toDec(rrrr("VMA6")) = -1, "Dreimonatsfrist erreicht", FormatNumber(pausch, 2))           ' Verpflegungspauschale
                    stm.WriteLine(Data)

                Next
                stm.Flush()
                End Using

                XtraMessageBox.Show(Me, "Export erfolgreich abgeschlossen!", "Export VMA", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch exp As Exception
                XtraMessageBox.Show(Me, exp.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Looks up the destination in the Zielorte table and returns its country name, passing the
    ''' country id back through Land; an unknown destination or any lookup error falls back to id 1,
    ''' "Deutschland".
    ''' </summary>
    Private Function GetLand(ByRef cZielort As String, ByRef Land As Integer) As String
        Dim drlrzl() As DataRow
        Dim cLand As String
        Try
            drlrzl = DBDaten.DSZielorte.Tables(0).Select("Zielort='" & Replace(cZielort, "'", "''") & "'")
            If drlrzl.Length > 0 Then
                Land = drlrzl(0)("LandID")
                cLand = drlrzl(0)("Name")
            Else
                Land = 1
                cLand = "Deutschland"
            End If
        Catch
            Land = 1
            cLand = "Deutschland"
        End Try
        Return cLand
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts the allowance days of one trip row, writes them into drR's VMA columns and returns
    ''' the amount priced from the Pauschalen table for iLand. For example, a trip from Monday 08:00
    ''' to Wednesday 10:00 with no other trips gives Monday 16 h (VMA14), Tuesday 24 h (VMA24) and
    ''' Wednesday 10 h (VMA6), so the result is rate3 + rate2 + rate1.
    ''' </summary>
    Private Function BerechnePausch(ByRef dsR As DataSet, ByRef drR As DataRow, ByRef dsAlle As DataSet, ByVal iLand As Integer) As Decimal
        Dim StundenGesamt As Double = 0
        Dim VerpflegungTag As Double

        Dim BeginnAktuell As Date
        Dim BeginnAktuell2 As Date
        Dim EndeAktuell As Date
        Dim EndeAktuell2 As Date

        Dim ZeitSpan As TimeSpan

        Dim CheckedA As String
        Dim CheckedE As Integer

        Dim ende As Integer

        ' IDImTag names the trip that owns the current day and starts as this trip; only days it
        ' still names are counted.
        Dim IDImTag As Integer = drR("ReiseId")
        Dim iLand2 As Integer = iLand

        ' "A" means another trip already owns this trip's whole day, so all counts are zero and
        ' the function returns the Decimal default 0.
        Select Case toStr(drR("Checked"))
            Case "A"
                drR("VMA6") = 0
                drR("VMA14") = 0
                drR("VMA24") = 0
            Case Else

                Select Case toStr(drR("Checked"))
                    Case ""
                        BeginnAktuell = CDate(drR("BeginnDatum") & " " & GetTime(drR("BeginnUhrzeit")))
                        EndeAktuell = CDate(drR("EndeDatum") & " " & GetTime(drR("EndeUhrzeit")))
                    Case "B"
                        ' "B": the first day belongs to another trip, so counting starts at
                        ' midnight of the following day.
                        BeginnAktuell = CDate(CDate(drR("BeginnDatum") & " " & GetTime(drR("BeginnUhrzeit"))).AddDays(1).ToShortDateString)
                        EndeAktuell = CDate(drR("EndeDatum") & " " & GetTime(drR("EndeUhrzeit")))
                    Case "E"
                        BeginnAktuell = CDate(drR("BeginnDatum") & " " & GetTime(drR("BeginnUhrzeit")))
                        ' "E": the last day belongs to another trip, so counting ends at 23:59:59
                        ' of the day before.
                        EndeAktuell = CDate(CDate(drR("EndeDatum")).AddDays(-1) & " 23:59:59")
                End Select

                ' Starts one day before the start date because the loop adds a day before each
                ' pass, so the first pass lands on the start date.
                Dim EndeAktuelTemp As Date = CDate(BeginnAktuell.ToShortDateString).AddDays(-1)
                Try
                    Do
                        EndeAktuelTemp = EndeAktuelTemp.AddDays(1)
                        StundenGesamt = 0
                        ' Once a day is three months or more after TaetBeginn, VMA6 is set to -1
                        ' and the other counts to zero; since days only increase, this holds for
                        ' the rest of the loop.
                        If CDate(drR("TaetBeginn")).AddMonths(3) <= EndeAktuelTemp Then
                            drR("VMA6") = -1
                            drR("VMA14") = 0
                            drR("VMA24") = 0
                        Else
                                Dim reisender As String = drR("Reisender")
                                ' Other trips of the same traveller that cover this day, taken
                                ' from the full DSReisen table rather than only the exported rows;
                                ' Art 3 is left out as in the export filter.
                                Dim sFilter As String = "ReiseID <> " & drR("ReiseID")
                                sFilter &= " AND Reisender = '" & Replace(reisender, "'", "''") & "'"
                                sFilter &= " AND BeginnDatum <= '" & EndeAktuelTemp & "' AND EndeDatum >= '" & EndeAktuelTemp & "'"
                                sFilter &= " AND Art <> 3 "
                                Dim drReisenImZeitraum() As DataRow = DBDaten.DSReisen.Tables(0).Select(sFilter)


                                ' The hours of this trip on the current day: the full span for a
                                ' one-day trip, start to midnight on the first day, midnight to
                                ' end on the last day, and 24 for any day in between. ende keeps
                                ' the trip's end time on the last or only day and 84924 otherwise,
                                ' for the comparison with sumTag below.
                                If drR("Art") = 4 And IsNothing(drReisenImZeitraum) And Not BeginnAktuell.ToShortDateString = EndeAktuell.ToShortDateString Then
                                    BeginnAktuell2 = BeginnAktuell
                                    EndeAktuell2 = EndeAktuell
                                    ZeitSpan = EndeAktuell2.Subtract(BeginnAktuell2)
                                    StundenGesamt = ZeitSpan.TotalHours
                                    ende = drR("EndeUhrzeit")

                                ElseIf BeginnAktuell.ToShortDateString = EndeAktuell.ToShortDateString Then
                                    BeginnAktuell2 = BeginnAktuell
                                    EndeAktuell2 = EndeAktuell
                                    ZeitSpan = EndeAktuell2.Subtract(BeginnAktuell2)
                                    StundenGesamt = ZeitSpan.TotalHours
                                    ende = drR("EndeUhrzeit")
                                ElseIf EndeAktuelTemp = CDate(BeginnAktuell.ToShortDateString) Then
                                    BeginnAktuell2 = BeginnAktuell
                                    EndeAktuell2 = CDate(BeginnAktuell.ToShortDateString).AddDays(1)
                                    ZeitSpan = EndeAktuell2.Subtract(BeginnAktuell2)
                                    StundenGesamt = ZeitSpan.TotalHours
                                    ende = 84924
                                ElseIf EndeAktuelTemp = CDate(EndeAktuell.ToShortDateString) Then
                                    BeginnAktuell2 = CDate(EndeAktuell.ToShortDateString)
                                    EndeAktuell2 = EndeAktuell
                                    ZeitSpan = EndeAktuell2.Subtract(BeginnAktuell2)
                                    StundenGesamt = ZeitSpan.TotalHours
                                    ende = drR("EndeUhrzeit")
                                Else
                                    StundenGesamt = 24
                                    ende = 84924
                                End If


                                Dim sumTag As Integer
                                ' Only a day under 24 hours can be shared; the other trips' hours
                                ' on that day are then added.
                                If StundenGesamt < 24 Then
                                    If drReisenImZeitraum.Length > 0 Then
                                        sumTag = 0
                                        Dim rrr As DataRow
                                        For Each rrr In drReisenImZeitraum
                                            VerpflegungTag = 0
                                            ' Each other trip's hours on this day are derived from
                                            ' its times divided by 60 twice, with CheckedA giving
                                            ' how it covers the day: A for a one-day trip, B for
                                            ' its first day, E for its last day.
                                            If CDate(rrr("BeginnDatum")).ToShortDateString = CDate(rrr("EndeDatum")).ToShortDateString Then
                                                ' Endetag und Beginntag gleich
                                                VerpflegungTag = CDbl(SetTime(CDate(GetTime(rrr("EndeUhrzeit"))))) / 60 / 60 - CDbl(SetTime(CDate(GetTime(rrr("BeginnUhrzeit"))))) / 60 / 60
                                                CheckedE = rrr("EndeUhrzeit")
                                                CheckedA = "A"
                                            ElseIf EndeAktuelTemp = CDate(rrr("BeginnDatum")).ToShortDateString Then
                                                ' Beginntag
                                                VerpflegungTag = 24 - CDbl(SetTime(CDate(GetTime(rrr("BeginnUhrzeit"))))) / 60 / 60
                                                CheckedE = 84924
                                                CheckedA = "B"
                                            ElseIf EndeAktuelTemp = CDate(rrr("EndeDatum")).ToShortDateString Then
                                                ' Endetag
                                                VerpflegungTag = CDbl(SetTime(CDate(GetTime(rrr("EndeUhrzeit"))))) / 60 / 60
                                                CheckedE = rrr("EndeUhrzeit")
                                                CheckedA = "E"
                                            End If

                                            ' per IF wird ermittelt, welches Zielort ausschlaggeben für die Höhe der VMA ist
                                            If sumTag < rrr("EndeUhrzeit") Then
                                                ' The trip whose end time exceeds the running sumTag
                                                ' becomes the day's owner in IDImTag, and its
                                                ' destination's country is read into iLand2.
                                                sumTag = CheckedE
                                                IDImTag = rrr("ReiseId")
                                                Try
                                                    iLand2 = DBDaten.DSZielorte.Tables(0).Select("Zielort = '" & Replace(CStr(rrr("Zielort")), "'", "''") & "'")(0)("LandID")
                                                Catch
                                                    iLand2 = iLand
                                                End Try
                                            End If

                                            ' The other trip's hours are added even when this trip
                                            ' keeps the day, so StundenGesamt is the traveller's
                                            ' total time on that date.
                                            StundenGesamt += VerpflegungTag
                                            ' Marks are written only when the other trip is among
                                            ' the exported rows: it gets CheckedA if it owns the
                                            ' day, otherwise this row gets CheckedA and the other
                                            ' is reset to "".
                                            Dim dr() As DataRow = dsR.Tables(0).Select("ReiseID=" & rrr("ReiseID"))
                                            If dr.Length > 0 Then
                                                If drR("ReiseID") <> IDImTag Then
                                                    drR("Checked") = CheckedA
                                                    dsR.Tables(0).Select("ReiseID=" & rrr("ReiseID"))(0)("Checked") = ""
                                                Else
                                                    dsR.Tables(0).Select("ReiseID=" & rrr("ReiseID"))(0)("Checked") = CheckedA
                                                End If
                                            End If
                                        Next
                                        ' If no other trip ends later than this one (sumTag not
                                        ' above ende), the day goes back to this trip and its own
                                        ' country.
                                        If sumTag <= ende Then
                                            IDImTag = drR("ReiseID")
                                            iLand2 = iLand
                                        End If
                                        ' More than 24 hours on one date means overlapping trips;
                                        ' the user is warned but the day is still counted.
                                        If StundenGesamt > 24 Then
                                            XtraMessageBox.Show("Die gesamte Stundenzahl für den Reisenden " & drR("Reisender") & " übersteigt am " & EndeAktuelTemp & " 24 Stunden!", "Verpflegungpauschale", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        End If
                                    End If
                                End If
                                ' A day owned by another trip is not counted here; Continue Do
                                ' still checks the loop condition, so the last day still ends the
                                ' loop.
                                If drR("ReiseID") <> IDImTag Then
                                    Continue Do
                                End If
                                ' Bands by total hours: 24 or more to VMA24, 14 to under 24 to
                                ' VMA14, 8 to under 14 to VMA6; under 8 adds nothing but passes
                                ' each column through toDec.
                                Select Case StundenGesamt
                                    Case Is >= 24
                                        drR("VMA24") = toDec(drR("VMA24")) + 1
                                    Case Is >= 14
                                        drR("VMA14") = toDec(drR("VMA14")) + 1
                                    Case Is >= 8
                                        drR("VMA6") = toDec(drR("VMA6")) + 1
                                    Case Else
                                        drR("VMA6") = toDec(drR("VMA6"))
                                        drR("VMA14") = toDec(drR("VMA14"))
                                        drR("VMA24") = toDec(drR("VMA24"))
                                End Select
                            End If
                    Loop Until EndeAktuelTemp = CDate(EndeAktuell.ToShortDateString)

                    Dim verpfla As Decimal
                    verpfla = 0
                    ' Rate rows valid from on or before the (possibly shifted) start date for
                    ' iLand; the last match in table order is used, and no match makes the index
                    ' -1 throw, which the Catch below reports.
                    Dim pauschalen() As DataRow = DBDaten.DSPauschalen.Tables("PSCH").Select("GültigAb<='" & BeginnAktuell.ToShortDateString & "' AND LandID=" & iLand)

                    If toDec(drR("VMA24")) > 0 Then
                        ' Each count is multiplied by its rate column (24 h by rate 3, 14 h by
                        ' rate 2, 8 h by rate 1); a -1 in VMA6 fails the > 0 test and adds
                        ' nothing.
                        verpfla = drR("VMA24") * pauschalen(pauschalen.Length - 1)("Verpflegungspauschale3")
                    End If
                    If toDec(drR("VMA14")) > 0 Then
                        verpfla += drR("VMA14") * pauschalen(pauschalen.Length - 1)("Verpflegungspauschale2")
                    End If
                    If toDec(drR("VMA6")) > 0 Then
                        verpfla += drR("VMA6") * pauschalen(pauschalen.Length - 1)("Verpflegungspauschale1")
                    End If

                    BerechnePausch = verpfla

                Catch exp As Exception
                    ' Errors are shown and the function returns 0, so the export continues with
                    ' the next trip.
                    XtraMessageBox.Show(Me, exp.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select
    End Function

End Class
