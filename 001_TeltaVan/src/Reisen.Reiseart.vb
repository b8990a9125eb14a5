' Handles the editor events of the Reisen form for travel type, destination, dates and times,
' booking month, start place, kilometres and the read-only sum fields. Changing ReiseArt or
' closing the destination lookup reads Zielorte, takes the LandID of the chosen destination and
' warns when it conflicts with the travel type or the pauschalen. Types 1 and 4 are limited to
' destinations with LandID 1, and type 4 also pins the end date to the day after the start. Shared
' form fields steer the handlers: bInMove suppresses the prompts, _rindex holds the type restored
' on refusal, _abg is the closed booking month and _vorkm seeds the business kilometres. The save
' buttons only forward to the form's save routines.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Drawing.Imaging
Imports System.Drawing
Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Deklaration"

#End Region

#Region "Reiseart verändert"
    ''' <summary>
    ''' Runs three steps in a fixed order: a country check that can reset the type and leave early,
    ''' a pauschalen check that only warns, and then the reload of the destination lookup plus the
    ''' type 4 date handling.
    ''' </summary>
    Private Sub ReiseArt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReiseArt.SelectedIndexChanged
        Try

            If (ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4) And Not ZielortLookUp.EditValue Is Nothing Then
                Dim tempds5 As New DataSet
                tempds5 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte")

                Dim zahl As Integer = 0
                Dim landid6 As Integer = 1
                ' The name is put into a DataTable.Select filter with single quotes doubled, so
                ' L'Aquila becomes 'L''Aquila'. zahl counts the matching rows and landid6 ends
                ' with the LandID of the last match, or stays 1 when nothing matches.
                For Each ltr6 As DataRow In tempds5.Tables(0).Select("Zielort = '" & ZielortLookUp.EditValue.ToString.Replace("'", "''") & "'")
                    zahl += 1
                    landid6 = ltr6("Landid")
                Next
                ' zahl > 0 is needed because landid6 keeps its default of 1 when there is no
                ' match, so an unknown name never raises this warning.
                If zahl > 0 And Not landid6 = 1 AndAlso Not bInMove Then
                    XtraMessageBox.Show(Me, "Sie haben als Zielort einen Ort im Ausland stehen." & vbNewLine & "Bitte ändern Sie erst den Zielort!")
                    ' Switches to type 2, whose lookup lists every country, and exits, so the
                    ' reload and the date steps below are skipped in this call.
                    ReiseArt.EditValue = 2
                    Exit Sub
                End If
            End If
            With PauschalenGridView
                ' Only the LandID in the first pauschalen row is compared. If the destination is
                ' not found, landid6 is 1, so any first row with another LandID triggers the
                ' warning. Nothing is changed here.
                If .RowCount > 0 AndAlso ZielortLookUp.EditValue IsNot Nothing Then
                    Dim tempds6 As New DataSet
                    tempds6 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte")

                    Dim zahl As Integer = 0
                    Dim landid6 As Integer = 1
                    For Each ltr6 As DataRow In tempds6.Tables(0).Select("Zielort = '" & ZielortLookUp.EditValue.ToString.Replace("'", "''") & "'")
                        zahl += 1
                        landid6 = ltr6("Landid")
                    Next
                    If .GetRowCellValue(0, .Columns("LandID")) <> landid6 Then
                        XtraMessageBox.Show(Me, "Ihre Pauschalen stimmen nicht mit dem Land des Zielortes überein." & vbNewLine & "Bitte überprüfen Sie Ihre Pauschalen!")
                    End If
                End If
            End With
            ' Types 1 and 4 bind the lookup to LandID 1 destinations sorted by name. Every other
            ' type gets all destinations sorted by LandID and then by name, after LandFilter has
            ' processed the table.
            If ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4 Then
                Dim temds4 As New DataSet
                temds4 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte where LandID = 1 Order By Zielort")

                ZielortLookUp.Properties.DataSource = temds4.Tables(0)
            Else
                Dim temds4 As New DataSet
                temds4 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte Order By LandID, Zielort")
                LandFilter(temds4.Tables(0))
                ZielortLookUp.Properties.DataSource = temds4.Tables(0)
            End If

            ' For type 4 the end date is always disabled. The prompt appears only when a start
            ' date exists and bInMove is false.
            If ReiseArt.EditValue = 4 Then
                EndeDatum.Enabled = False
                If BeginnDatum.EditValue IsNot Nothing Then
                    If (bInMove = False) Then
                        If XtraMessageBox.Show(Me, "Möchten Sie die Reise wirklich auf eine 2tägige Reise ändern?" & _
                                               vbNewLine & _
                                               "Sie müssen anschließend alle Pauschalen neu berechnen lassen!", _
                                               "Aktion ausführen?", _
                                               MessageBoxButtons.YesNo _
                                               ) = DialogResult.Yes Then
                            ' The end date becomes the start plus one day. Only the time part of
                            ' each formatted value matters, because ShortTime drops the date taken
                            ' from DateTime.Now.
                            EndeDatum.EditValue = CDate(BeginnDatum.EditValue).AddDays(1)
                            EndeDatum.Enabled = False
                            ' Example: a start on 10.05.2013 gives 16:01 to 07:59, and a start on
                            ' 02.01.2014 gives 00:01 to 23:59.
                            If CDate(BeginnDatum.EditValue).Year < 2014 Then
                                BeginnUhrzeit.EditValue = FormatDateTime(DateTime.Now.ToShortDateString & " 16:01:00", DateFormat.ShortTime)
                                EndeUhrzeit.EditValue = FormatDateTime(DateTime.Now.ToShortDateString & " 07:59:00", DateFormat.ShortTime)
                            Else
                                BeginnUhrzeit.EditValue = FormatDateTime(DateTime.Now.ToShortDateString & " 00:01:00", DateFormat.ShortTime)
                                EndeUhrzeit.EditValue = FormatDateTime(DateTime.Now.ToShortDateString & " 23:59:00", DateFormat.ShortTime)
                            End If
                        Else
                            ' When the user answers No, ReiseArt goes back to the value held in
                            ' _rindex.
                            ReiseArt.EditValue = _rindex
                        End If
                    End If
                End If
            Else
                EndeDatum.Enabled = True
            End If
        Catch ex As Exception
            ' Any failure in the steps above is shown with the full exception text and the
            ' exception source as the caption.
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region

#Region "EndeDatum"
    ''' <summary>
    ''' Compares the parsed texts, so an equal start and end date passes. Text that cannot be parsed
    ''' goes to the Catch, which shows a message but leaves e.Cancel false, so focus can still leave
    ''' the editor.
    ''' </summary>
    Private Sub EndeDatum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EndeDatum.Validating
        Try
            If CDate(EndeDatum.Text) < CDate(BeginnDatum.Text) Then
                e.Cancel = True
                XtraMessageBox.Show("Das Enddatum kann nicht kleiner als das Startdatum sein!")
            End If
        Catch
            XtraMessageBox.Show("Das Enddatum kann nicht vor dem Startdatum gesetzt werden!")
        End Try
    End Sub
#End Region

#Region "EndeUhrzeit"
    Private Sub EndeUhrzeit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EndeUhrzeit.Validating
        Try
            ' The times are checked only when both dates are the same day. They are compared as
            ' ToShortTimeString strings, so equal times are refused as well, and the order follows
            ' the characters, for example "09:30" <= "10:00".
            If CDate(EndeDatum.Text) = CDate(BeginnDatum.Text) Then
                If EndeUhrzeit.Time.ToShortTimeString <= BeginnUhrzeit.Time.ToShortTimeString Then
                    e.Cancel = True
                    XtraMessageBox.Show("Die Endzeit kann nicht kleiner oder gleich als das Startzeit sein!")

                End If
            End If
        Catch
            XtraMessageBox.Show("Die Endzeit kann nicht vor der Startzeit gesetzt werden!")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Only button index 1 acts. The current destination text is kept in sTemp before the Zielorte
    ''' dialog opens, because the data source is replaced afterwards.
    ''' </summary>
    Private Sub ZielortLookUp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ZielortLookUp.ButtonClick
        Try
            If Not e.Button.Index = 1 Then Exit Sub

            Dim sTemp As String
            If Not ZielortLookUp.EditValue Is Nothing Then
                sTemp = ZielortLookUp.EditValue.ToString
            Else
                sTemp = ""
            End If

            Dim frmSo As New Zielorte
            If frmSo.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On OK the lookup is rebuilt with the same type rule as the ReiseArt handler.
                ' Then the earlier value is put back, and a failure to do so is ignored.
                If ReiseArt.EditValue = 1 Or ReiseArt.EditValue = 4 Then
                    Dim tempds5 As New DataSet
                    tempds5 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte where LandID = 1 Order By Zielort")
                    ZielortLookUp.Properties.DataSource = tempds5.Tables(0)
                Else
                    Dim tempds5 As New DataSet
                    tempds5 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte Order By LandID, Zielort")
                    LandFilter(tempds5.Tables(0))
                    ZielortLookUp.Properties.DataSource = tempds5.Tables(0)
                End If
                Try
                    ZielortLookUp.EditValue = sTemp
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After the lookup closes, the destination's LandID is found as in the ReiseArt handler. It is
    ''' 1 when the name does not match.
    ''' </summary>
    Private Sub ZielortLookUp_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles ZielortLookUp.Closed
        Try
            Dim tempds5 As New DataSet
            tempds5 = DBDaten.CreateDS(Daten.ConnReisen, "Select * from Zielorte")

            Dim zahl As Integer = 0
            Dim landid6 As Integer = 1
            For Each ltr6 As DataRow In tempds5.Tables(0).Select("Zielort = '" & Convert.ToString(ZielortLookUp.EditValue).Replace("'", "''") & "'")
                zahl += 1
                landid6 = ltr6("Landid")
            Next
            ' For type 2 on a saved trip (ReiseID not 0), a name different from the stored
            ' ExistRow("Zielort") asks for the pauschalen and meals to be redone. AuswahlLand then
            ' takes landid6.
            If ReiseArt.EditValue = 2 Then
                If Not ReiseID = 0 And Not Convert.ToString(ZielortLookUp.EditValue) = ExistRow("Zielort").ToString Then
                    XtraMessageBox.Show("Sie haben den Zielort geändert. Bitt überprüfen und erstellen Sie Ihre Pauschalen und Beköstigung evtl. neu!")
                End If
                AuswahlLand.EditValue = landid6
            Else
                If zahl > 0 And Not landid6 = 1 Then
                    XtraMessageBox.Show("Sie haben eine Inlandsreise, allerdings liegt Ihr Zielort im Ausland! Bitte ändern Sie den Zielort oder die Reiseart.")
                End If
            End If
            ' CheckKM runs after both branches. Any exception in this handler is swallowed without
            ' a message.
            CheckKM()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each of these save buttons calls exactly one save routine. The travel-cost button calls
    ''' ReiseSpeichern with False.
    ''' </summary>
    Private Sub btn_save_vorschüsse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save_vorschüsse1.Click
        VorschüsseSpeichern()
    End Sub

    Private Sub btn_beköst_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beköst_save.Click
        BeköstigungSpeichern()
    End Sub

    Private Sub btn_save_pauschalen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save_pauschalen.Click
        PauschalenSpeichern()
    End Sub

    Private Sub btn_save_fahrtkosten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save_fahrtkosten.Click
        ReiseSpeichern(False)
    End Sub

    Private Sub btn_save_ttb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save_ttb1.Click
        TätigkeitsberichtSpeichern()
    End Sub

    ''' <summary>
    ''' Button 0 moves the booking month back one month with _richtung 1, and button 1 moves it
    ''' forward with _richtung 0. ÜberprüfeBuchungsmonat decides whether the new date is taken.
    ''' </summary>
    Private Sub Buchungsmonat_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Buchungsmonat.ButtonClick
        Try
            Select Case e.Button.Index
                Case 0
                    ÜberprüfeBuchungsmonat(CDate(Buchungsmonat.EditValue).AddMonths(-1), 1)
                Case 1
                    ÜberprüfeBuchungsmonat(CDate(Buchungsmonat.EditValue).AddMonths(1), 0)
                Case Else
            End Select
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the last day of each month from a "day.month.year" string read by CDate. If
    ''' _date1's month is not after the month in _abg, the booking month jumps to _abg plus one
    ''' month.
    ''' </summary>
    Public Sub ÜberprüfeBuchungsabschluss(ByVal _date1 As Date)
        Try
            Dim d1 As Date = _date1
            Dim max1 As Date = CDate(System.DateTime.DaysInMonth(d1.Year, d1.Month) & "." & d1.Month & "." & d1.Year)
            ' Example: _date1 10.02.2024 gives max1 29.02.2024. With _abg 31.03.2024 the check is
            ' true, and the booking month becomes 30.04.2024, because AddMonths clamps the day.
            If max1 <= CDate(System.DateTime.DaysInMonth(CDate(_abg).Year, CDate(_abg).Month) & "." & CDate(_abg).Month & "." & CDate(_abg).Year) Then
                XtraMessageBox.Show(Me, "Der Buchungsmonat wird bei der ausgewählten Reisekostenabrechnung auf den nächsten nicht gesperrten Buchungsmonat umgestellt.")
                Buchungsmonat.EditValue = CDate(_abg).AddMonths(1)
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' An empty _abg means no month is closed, so any date is taken. Otherwise a refused date
    ''' leaves Buchungsmonat unchanged, without any message.
    ''' </summary>
    Public Sub ÜberprüfeBuchungsmonat(ByVal _date1 As Date, ByVal _richtung As Integer)
        Try
            Dim d1 As Date = _date1
            If Not _abg = "" Then
                ' Forward steps must also pass the last day of the closed month. With _abg on 15
                ' March, every March date is refused.
                If _richtung = 0 Then
                    If d1 > CDate(System.DateTime.DaysInMonth(CDate(_abg).Year, CDate(_abg).Month) & "." & CDate(_abg).Month & "." & CDate(_abg).Year) Then
                        Buchungsmonat.EditValue = d1
                    End If
                Else
                    ' Example: with _abg 15.03.2024 and a current value of 15.05.2024, going back
                    ' gives 15.04.2024, which is accepted. Going back again gives 15.03.2024,
                    ' which is refused.
                    Dim max1 As Date = CDate(System.DateTime.DaysInMonth(CDate(_abg).Year, CDate(_abg).Month) & "." & CDate(_abg).Month & "." & CDate(_abg).Year)
                    If d1 > max1 Then
                        Buchungsmonat.EditValue = d1
                    End If
                End If
            Else
                Buchungsmonat.EditValue = d1
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The calendar drop-down is always cancelled, so the month changes only through the side
    ''' buttons or code.
    ''' </summary>
    Private Sub Buchungsmonat_QueryPopUp(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Buchungsmonat.QueryPopUp
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' Button index 1 opens the Startorte dialog. On OK the combo list is cleared and refilled from
    ''' DBDaten.DSStartorte, so entries are not repeated.
    ''' </summary>
    Private Sub Startort_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Startort.ButtonClick
        Try
            If Not e.Button.Index = 1 Then Exit Sub

            Dim frmSO As New Startorte
            If frmSO.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim dt1 As DataTable = DBDaten.DSStartorte.Tables(0)
                Startort.Properties.Items.Clear()
                For Each dr1 As DataRow In dt1.Rows
                    Startort.Properties.Items.Add(dr1("Startort"))
                Next
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Business kilometres always restart from _vorkm. An empty value becomes 0, and a negative
    ''' value becomes its absolute value.
    ''' </summary>
    Private Sub btn_km_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_km.Click
        Try
            kmDienstlich.Text = _vorkm.ToString
            If kmDienstlich.Text = "" Then
                kmDienstlich.Text = 0
            End If
            If CInt(kmDienstlich.Text) < 0 Then
                kmDienstlich.Text = Math.Abs(CDbl(kmDienstlich.Text))
            End If
            If kmPrivat.Text = "" Then
                kmPrivat.Text = 0
            End If

            ' With both odometer readings, kmGesamt is fixed and the other fields are fitted to
            ' it. Example: total 300, private 50, _vorkm 280 gives 330 > 300, so business becomes
            ' 250. With _vorkm 200, private becomes 100 instead. Without both readings the total
            ' is simply business plus private.
            If Not Tachoanfang.Text = "" And Not Tachoende.Text = "" Then
                If CInt(kmDienstlich.Text) + CInt(kmPrivat.Text) > CInt(kmGesamt.Text) Then
                    kmDienstlich.Text = CDbl(kmGesamt.Text) - CDbl(kmPrivat.Text)
                Else
                    kmPrivat.Text = CDbl(kmGesamt.Text) - CDbl(kmDienstlich.Text)
                End If
            Else
                kmGesamt.Text = CInt(kmDienstlich.Text) + CInt(kmPrivat.Text)
            End If
            ' The evaluation is recalculated from the new kilometre values. Text that CInt cannot
            ' convert ends in the Alert.
            auswertungBerechnen()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

#Region "Entfernung"
    ''' <summary>
    ''' Acts only when DSEntfernung holds no distance for this start and destination pair. landid
    ''' comes from the cached DSZielorte and is 0 when the name does not match.
    ''' </summary>
    Private Sub btn_neueentfernung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_neueentfernung.Click
        Try
            If DBDaten.DSEntfernung.Tables(0).Select("Startort = '" & Startort.Text.ToString.Replace("'", "''") & "' and Zielort = '" & ZielortLookUp.Text.ToString.Replace("'", "''") & "'").Length = 0 Then
                Dim landid As Integer = 0
                For Each ltr As DataRow In DBDaten.DSZielorte.Tables(0).Select("Zielort = '" & Convert.ToString(ZielortLookUp.EditValue).Replace("'", "''") & "'")
                    landid = ltr("Landid")
                Next
                Dim Entfernugen As New Entfernungen
                Entfernugen.Show()
                ' The Entfernungen form opens without blocking and is then filled with the pair,
                ' the LandID and the current business kilometres.
                Entfernugen.SetNeuEntfernt(Startort.Text.ToString, Convert.ToString(ZielortLookUp.EditValue), landid, CDbl(kmDienstlich.Text))
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    Private Sub btn_google_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_google.Click
        Try
            ' Opens the route form modally with the start text and the destination value.
            Dim FR As New ReisenRoute(Startort.Text, ZielortLookUp.EditValue)
            FR.ShowDialog()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

    Private Sub btn_saveroute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_saveroute.Click
        Try
            ' The route text is stored as the mandant setting "GoogleMaps". The settings are then
            ' written with Update_DSEinstellungen(True), and the route panel is set to a width of
            ' 635.
            Einstellungen.setKonfigMandant("GoogleMaps", txt_route.Text.ToString)
            DBDaten.Update_DSEinstellungen(True)
            Me.PCRoute.Width = 635
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

#End Region

#Region "Keypress-TextBoxen"
    ''' <summary>
    ''' This handler and the seven like it replace each typed character with a null character and
    ''' mark the key as handled. Typing therefore never changes these sum and total fields.
    ''' </summary>
    Private Sub SummeFrühstück_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeFrühstück.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub SummeFrühstückSachbezug_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeFrühstückSachbezug.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub SummeMittagessen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeMittagessen.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub SummeMittagessenSachbezug_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeMittagessenSachbezug.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub SummeAbendessen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeAbendessen.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub SummeAbendessenSachbezug_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SummeAbendessenSachbezug.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub GesamtZuVerrechnen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GesamtZuVerrechnen.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub

    Private Sub GesamtSachbezüge_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GesamtSachbezüge.KeyPress
        e.KeyChar = ChrW(0)
        e.Handled = True
    End Sub
#End Region

#Region "_Designer"
#End Region

End Class
