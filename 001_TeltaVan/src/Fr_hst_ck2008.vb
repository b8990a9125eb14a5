' Edits the breakfast deduction for the receipt row focused in ReiseForm.BelegeGridView.
' Frühstück_Load copies that row into the editors while _load is True, then picks the country.
' When the AbzugJaNein box is checked, the amounts come from the rate table:
' Abreise_EditValueChanged sets all three counts from the date span, and berechneAbzüge uses
' whatever counts are in AnzF, AnzM and AnzA. When the box is unchecked, WertF, WertM and WertA
' become amounts the user types in, and only for country 1 (see EnableWert). The date, country and
' checkbox handlers all lead into Abreise_EditValueChanged, while the count and value editors lead
' into berechneAbzüge.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors


Public Class Frühstück2008

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' True only while Frühstück_Load fills the editors from the grid row. While it is set,
    ''' Abreise_EditValueChanged does not replace the stored counts with the date difference and
    ''' only calls berechneAbzüge, which also refreshes the read-only states through EnableWert.
    ''' </summary>
    Public _load As Boolean = False


    ''' <summary>
    ''' Full recalculation, reached directly and through the Anreise, country and checkbox handlers.
    ''' With the deduction checked, all three counts are set to the day span and the amounts are
    ''' priced from the rate valid on the arrival date. Unchecked, the counts are zeroed and the
    ''' manually entered amounts are summed.
    ''' </summary>
    Private Sub Abreise_EditValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Abreise.EditValueChanged
        If _load = True Then
            Call berechneAbzüge()
            Exit Sub
        End If


        Try

            ' Shares of the daily rate for WertF, WertM and WertA. They add up to 1.0, so one day
            ' with all three deducts exactly one rate. Example: rate 24 and 2 days gives 9.60 +
            ' 19.20 + 19.20 = 48.00.
            Dim dez As Decimal = 0.2
            Dim dez2 As Decimal = 0.4
            Dim dez3 As Decimal = 0.4
            Dim abzugsWert As Double = 0
            Dim AnzahlTage As Integer
            Dim VerpflegungsPauschale As Decimal
            Dim Landwahl As Integer

            If AbzugJaNein.Checked = True Then

                ' Date drops the time of day, so the difference counts calendar days. Example:
                ' arrival on the 3rd and departure on the 5th gives 2.
                AnzahlTage = CDate(Abreise.EditValue).Date.Subtract(CDate(Anreise.EditValue).Date).Days

                ' Departure before arrival sets the total to 0 and returns before the counts, the
                ' locks or the date bounds change. A same-day trip is counted as one day.
                If AnzahlTage < 0 Then
                    AbzugFrühstück.EditValue = 0.0
                    Exit Sub
                ElseIf AnzahlTage = 0 Then
                    AnzahlTage = 1
                End If

                AnzF.EditValue = AnzahlTage
                AnzM.EditValue = AnzahlTage
                AnzA.EditValue = AnzahlTage


                ' An empty country selection falls back to country 1. Writing it back to the
                ' editor can fire AuswahlLand_EditValueChanged, which re-enters this handler.
                Landwahl = CType(AuswahlLand.EditValue, Integer)

                If toStr(AuswahlLand.EditValue) = "" Then
                    Landwahl = 1
                    AuswahlLand.EditValue = 1
                End If

                Dim DSTemp As New DataSet
                DSTemp.Clear()

                Dim FilteredRow As DataRow()
                ' Keeps rates for the country whose gültigAb is on or before the arrival date,
                ' sorted newest first, so row 0 of the copied table is the rate in force on
                ' arrival.
                FilteredRow = DSPauschalen.Tables("PSCH").Select("LandID=" & Landwahl & " AND '" & CDate(Anreise.EditValue).ToShortDateString & "' >= gültigAb", "gültigAb DESC")
                Dim newDataTable As DataTable = DSPauschalen.Tables("PSCH").Clone
                Dim Dtrow As DataRow

                For Each Dtrow In FilteredRow
                    newDataTable.ImportRow(Dtrow)

                Next

                DSTemp.Tables.Add(newDataTable)

                ' If no rate applies, the total becomes 0, but WertF, WertM and WertA keep their
                ' previous contents.
                If DSTemp.Tables(0).Rows.Count > 0 Then

                    ' A DBNull rate counts as 0, which makes all three amounts 0.
                    VerpflegungsPauschale = IIf(IsDBNull(DSTemp.Tables(0).Rows(0).Item("Verpflegungspauschale3")), 0, DSTemp.Tables(0).Rows(0).Item("Verpflegungspauschale3"))

                    'Siehe dazu das BMF-Schreiben vom 20.Februar 2006.
                    'IV A 5- S2353-5/06
                    VerpflegungsPauschale = IIf(IsDBNull(VerpflegungsPauschale) = True, 0, VerpflegungsPauschale)


                    ' Each amount has its own Try, so a failure zeroes only that amount.
                    ' FormatNumber returns a two-decimal string, which is converted back to Double
                    ' for the sum.
                    Try
                        WertF.EditValue = FormatNumber(CDbl(AnzahlTage * (Decimal.Multiply(VerpflegungsPauschale, dez))), 2)
                    Catch
                        WertF.EditValue = 0.0
                    End Try

                    Try
                        WertM.EditValue = FormatNumber(CDbl(AnzahlTage * (Decimal.Multiply(VerpflegungsPauschale, dez2))), 2)
                    Catch
                        WertM.EditValue = 0.0
                    End Try
                    Try
                        WertA.EditValue = FormatNumber(CDbl(AnzahlTage * (Decimal.Multiply(VerpflegungsPauschale, dez3))), 2)
                    Catch
                        WertA.EditValue = 0.0
                    End Try

                    abzugsWert = CType(WertF.EditValue, Double) + CType(WertM.EditValue, Double) + CType(WertA.EditValue, Double)
                Else
                    abzugsWert = 0.0
                End If

                AbzugFrühstück.EditValue = FormatNumber(abzugsWert, 2)

            Else
                ' Unchecked: the counts no longer apply. berechneAbzüge then sums the manual
                ' amounts, or leaves 0 if those fields are locked.
                AnzF.EditValue = 0
                AnzM.EditValue = 0
                AnzA.EditValue = 0

                Call berechneAbzüge()

            End If

            ' Read-only states depend on the country and the checkbox, so they are refreshed after
            ' every recalculation.
            EnableWert()

            ' Only a real date (OA value above 2) caps Anreise at the departure date, so arrival
            ' cannot later be moved past departure.
            If CDate(Abreise.EditValue).ToOADate > 2 Then
                Anreise.Properties.MaxValue = Abreise.EditValue
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub


    ''' <summary>
    ''' Manual amounts and the VAT percentage are editable only for country 1 with the deduction
    ''' unchecked. In every other case they are locked and the VAT text is cleared. The "19,00"
    ''' default matches an entry in the list filled in Frühstück_Load.
    ''' </summary>
    Private Sub EnableWert()

        AuswahlLand.Properties.ReadOnly = False

        If AuswahlLand.EditValue = 1 And AbzugJaNein.Checked = False Then
            WertF.Properties.ReadOnly = False
            WertM.Properties.ReadOnly = False
            WertA.Properties.ReadOnly = False
            VorsteuerProzent.Properties.ReadOnly = False
            If toStr(VorsteuerProzent.EditValue) = "" Then
                VorsteuerProzent.EditValue = "19,00"
            End If


        Else
            WertF.Properties.ReadOnly = True
            WertM.Properties.ReadOnly = True
            WertA.Properties.ReadOnly = True
            VorsteuerProzent.Properties.ReadOnly = True
            VorsteuerProzent.EditValue = ""
        End If


    End Sub

    ''' <summary>
    ''' Shared by the three count editors. A locked editor returns at once, so values written by
    ''' code while it is locked cause no recalculation. Any exception is swallowed.
    ''' </summary>
    Private Sub AnzA_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnzA.EditValueChanged, AnzF.EditValueChanged, AnzM.EditValueChanged
        If CType(sender, DevExpress.XtraEditors.TextEdit).Properties.ReadOnly = True Then Exit Sub

        Try
            ' The Integer conversion acts as a check: a value that cannot be converted throws, and
            ' berechneAbzüge is skipped.
            Dim meins As Integer = CType(CType(sender, DevExpress.XtraEditors.TextEdit).EditValue, Integer)
            berechneAbzüge()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Unlike Abreise_EditValueChanged, this prices each amount with its own count, so single items
    ''' can be removed. Example: rate 24 with AnzF 1, AnzM 2 and AnzA 0 gives 4.80 + 19.20 + 0 =
    ''' 24.00. It never changes the counts or the dates.
    ''' </summary>
    Public Sub berechneAbzüge()
        Try
            Dim dez As Decimal = 0.2
            Dim dez2 As Decimal = 0.4
            Dim dez3 As Decimal = 0.4
            Dim abzugsWert As Double = 0
            Dim Landwahl As Integer
            Dim VerpflegungsPauschale As Decimal


            Landwahl = CType(AuswahlLand.EditValue, Integer)

            If Landwahl.ToString = "" Then
                Landwahl = 1
                AuswahlLand.EditValue = 1
            End If

            If AbzugJaNein.Checked = True Then

                Dim DSTemp As New DataSet
                DSTemp.Clear()

                Dim FilteredRow As DataRow()
                ' Same rate lookup as in Abreise_EditValueChanged: the newest gültigAb on or
                ' before arrival for the selected country.
                FilteredRow = DSPauschalen.Tables("PSCH").Select("LandID=" & Landwahl & " AND '" & CDate(Anreise.EditValue).ToShortDateString & "' >= gültigAb", "gültigAb DESC")
                Dim newDataTable As DataTable = DSPauschalen.Tables("PSCH").Clone
                Dim Dtrow As DataRow

                For Each Dtrow In FilteredRow
                    newDataTable.ImportRow(Dtrow)

                Next

                DSTemp.Tables.Add(newDataTable)

                If DSTemp.Tables(0).Rows.Count > 0 Then

                    VerpflegungsPauschale = IIf(IsDBNull(DSTemp.Tables(0).Rows(0).Item("Verpflegungspauschale3")), 0, DSTemp.Tables(0).Rows(0).Item("Verpflegungspauschale3"))

                    'Siehe dazu das BMF-Schreiben vom 20.Februar 2006.
                    'IV A 5- S2353-5/06
                    VerpflegungsPauschale = IIf(IsDBNull(VerpflegungsPauschale) = True, 0, VerpflegungsPauschale)


                    Try
                        ' Under Option Strict Off, the count's EditValue is multiplied late-bound.
                        ' A non-numeric or empty count throws, and that amount becomes 0.
                        WertF.EditValue = FormatNumber(CDbl(AnzF.EditValue * (Decimal.Multiply(VerpflegungsPauschale, dez))), 2)
                    Catch
                        WertF.EditValue = 0.0
                    End Try

                    Try
                        WertM.EditValue = FormatNumber(CDbl(AnzM.EditValue * (Decimal.Multiply(VerpflegungsPauschale, dez2))), 2)
                    Catch
                        WertM.EditValue = 0.0
                    End Try
                    Try
                        WertA.EditValue = FormatNumber(CDbl(AnzA.EditValue * (Decimal.Multiply(VerpflegungsPauschale, dez3))), 2)
                    Catch
                        WertA.EditValue = 0.0
                    End Try

                    abzugsWert = CType(WertF.EditValue, Double) + CType(WertM.EditValue, Double) + CType(WertA.EditValue, Double)
                Else
                    abzugsWert = 0.0
                End If


            Else

                ' During loading, the locks are refreshed first so the ReadOnly test below
                ' reflects the loaded country and checkbox.
                If _load = True Then
                    Call EnableWert()
                End If

                ' If the amounts are locked, abzugsWert stays 0, so the total shows 0.00 even when
                ' the fields hold values.
                If WertF.Properties.ReadOnly = False Then
                    Try
                        ' Rewrites each manual amount with two decimals. A value that cannot be
                        ' converted becomes 0 instead of stopping the sum.
                        WertF.EditValue = FormatNumber(CType(WertF.EditValue, Double), 2)
                    Catch
                        WertF.EditValue = 0.0
                    End Try

                    Try
                        WertM.EditValue = FormatNumber(CType(WertM.EditValue, Double), 2)
                    Catch
                        WertM.EditValue = 0.0
                    End Try
                    Try
                        WertA.EditValue = FormatNumber(CType(WertA.EditValue, Double), 2)
                    Catch
                        WertA.EditValue = 0.0
                    End Try

                    abzugsWert = CType(WertF.EditValue, Double) + CType(WertM.EditValue, Double) + CType(WertA.EditValue, Double)
                End If
            End If

            ' Every path ends with the total as a two-decimal string. Errors are reported through
            ' Alert, not a message box.
            AbzugFrühstück.EditValue = FormatNumber(abzugsWert, 2)

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' A change of the checkbox value only updates the locks. The amounts are recalculated from the
    ''' MouseUp handler.
    ''' </summary>
    Private Sub AbzugJaNein_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbzugJaNein.EditValueChanged
        Call EnableWert()

    End Sub


    ''' <summary>
    ''' A mouse click unlocks the country and the three counts when checked and locks them when
    ''' unchecked. It then runs the full recalculation with the current dates.
    ''' </summary>
    Private Sub AbzugJaNein_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbzugJaNein.MouseUp
        If AbzugJaNein.Checked = True Then
            AuswahlLand.Properties.ReadOnly = False
            AnzF.Properties.ReadOnly = False
            AnzM.Properties.ReadOnly = False
            AnzA.Properties.ReadOnly = False
        Else
            AuswahlLand.Properties.ReadOnly = True
            AnzF.Properties.ReadOnly = True
            AnzM.Properties.ReadOnly = True
            AnzA.Properties.ReadOnly = True
        End If
        Abreise_EditValueChanged(Abreise, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' A real arrival date becomes the lowest allowed departure. The recalculation follows because
    ''' both the day span and the rate lookup depend on arrival.
    ''' </summary>
    Private Sub Anreise_EditValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Anreise.EditValueChanged

        If CDate(Anreise.EditValue).ToOADate > 2 Then
            Abreise.Properties.MinValue = Anreise.EditValue
        End If

        Call Abreise_EditValueChanged(Abreise, New System.EventArgs())
    End Sub

    Private Sub AuswahlLand_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AuswahlLand.EditValueChanged

        ' Only a country value above -1 triggers the recalculation.
        If AuswahlLand.EditValue > -1 Then
            Call Abreise_EditValueChanged(Abreise, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' The order matters. The bounds come from ReiseForm's trip dates, the dates are set, and then
    ''' the stored counts and amounts are set, all under _load. The country is set after its lookup
    ''' source is bound, travel type 2 may override it, and EnableWert runs last before _load is
    ''' cleared.
    ''' </summary>
    Private Sub Frühstück_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            VorsteuerProzent.Properties.Items.Clear()
            VorsteuerProzent.Properties.Items.Add("0,00")
            VorsteuerProzent.Properties.Items.Add("7,00")
            VorsteuerProzent.Properties.Items.Add("9,00")
            VorsteuerProzent.Properties.Items.Add("16,00")
            VorsteuerProzent.Properties.Items.Add("19,00")

            Dim Landwahl As Integer

            With ReiseForm.BelegeGridView


                Try
                    ' A missing or unconvertible cell leaves the deduction unchecked.
                    AbzugJaNein.Checked = .GetRowCellValue(.FocusedRowHandle, "PauschaleAbzugFrühstück")
                Catch
                    AbzugJaNein.Checked = False
                End Try


                Anreise.Properties.MinValue = ReiseForm.BeginnDatum.EditValue
                Anreise.Properties.MaxValue = ReiseForm.EndeDatum.EditValue

                Abreise.Properties.MinValue = ReiseForm.BeginnDatum.EditValue
                Abreise.Properties.MaxValue = ReiseForm.EndeDatum.EditValue

                Dim _AnreiseDatum As DateTime

                Try
                    _AnreiseDatum = .GetRowCellValue(.FocusedRowHandle, "Anreise")
                Catch
                    _AnreiseDatum = ReiseForm.BeginnDatum.EditValue
                End Try

                ' A date at or below OA value 2 counts as unset and is replaced by the trip start.
                If _AnreiseDatum.ToOADate < 2 Then
                    _AnreiseDatum = ReiseForm.BeginnDatum.EditValue
                End If

                ' Set before the date assignments, because these fire the date handlers, which
                ' must not overwrite the stored counts.
                _load = True
                Anreise.EditValue = _AnreiseDatum
                Try
                    ' A departure earlier than 1/1/1900 takes the receipt date. A cell that cannot
                    ' be read takes the trip end.
                    Abreise.EditValue = IIf(CDate(.GetRowCellValue(.FocusedRowHandle, "Abreise")) < #1/1/1900#, ReiseForm.Belegdatum.EditValue, CDate(.GetRowCellValue(.FocusedRowHandle, "Abreise")))

                Catch
                    Abreise.EditValue = CDate(ReiseForm.EndeDatum.EditValue)
                End Try

                ' An empty cell becomes 0 (1 for LandID, 19 for the VAT percentage). The total
                ' read here is replaced below by the sum of the three stored amounts.
                AbzugFrühstück.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AbzugFrühstück")))
                AnzF.EditValue = CInt(IIf(.GetRowCellValue(.FocusedRowHandle, "AnzF").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AnzF")))
                AnzM.EditValue = CInt(IIf(.GetRowCellValue(.FocusedRowHandle, "AnzM").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AnzM")))
                AnzA.EditValue = CInt(IIf(.GetRowCellValue(.FocusedRowHandle, "AnzA").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "AnzA")))
                WertF.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "WertF").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "WertF")))
                WertM.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "WertM").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "WertM")))
                WertA.EditValue = CDbl(IIf(.GetRowCellValue(.FocusedRowHandle, "WertA").ToString = "", 0, .GetRowCellValue(.FocusedRowHandle, "WertA")))

                Landwahl = IIf(.GetRowCellValue(.FocusedRowHandle, "LandID").ToString = "", 1, .GetRowCellValue(.FocusedRowHandle, "LandID"))
                VorsteuerProzent.EditValue = IIf(toStr(.GetRowCellValue(.FocusedRowHandle, "VorsteuerProzentAbzug")) = "", 19, .GetRowCellValue(.FocusedRowHandle, "VorsteuerProzentAbzug"))
                Dim abzugsWert As Double = CType(WertF.EditValue, Double) + CType(WertM.EditValue, Double) + CType(WertA.EditValue, Double)
                AbzugFrühstück.EditValue = FormatNumber(abzugsWert, 2)

            End With


            With AuswahlLand.Properties
                ' The country list must be bound before the country is assigned to the editor.
                .DataSource = DSPauschalen.Tables("LND")
            End With

            AuswahlLand.EditValue = Landwahl

            ' For travel type 2, the country comes from the Zielorte row matching the destination.
            ' Quotes are doubled for the Select filter. If several rows match, the last one wins,
            ' and if none match, country 1 is used.
            If ReiseForm.ReiseArt.EditValue = 2 Then
                Landwahl = 1
                Dim DSTemp As New DataSet
                DSTemp = CreateDS(ConnReisen, "Select * from Zielorte")

                Dim DRowTemp As DataRow()
                DRowTemp = DSTemp.Tables(0).Select("Zielort = '" & ("" & ReiseForm.ZielortLookUp.EditValue).Replace("'", "''") & "'")

                Dim sample As DataRow
                For Each sample In DRowTemp
                    Landwahl = sample("LandID")
                Next

                AuswahlLand.EditValue = Landwahl

            End If

            ' Applies the locks for the final country and checkbox state before loading ends.
            EnableWert()

            ' From here on, date and country changes take the full recalculation path again.
            _load = False

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub


    ''' <summary>
    ''' Clears the total and hides the form before closing, so the caller receives Cancel with an
    ''' empty deduction.
    ''' </summary>
    Private Sub CancelButton_Renamed_Click(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        AbzugFrühstück.Text = ""
        Me.Opacity = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Closes with OK only when both dates are real (OA value above 2) and departure is not before
    ''' arrival. Otherwise a message is shown and the form stays open.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        Dim AnreiseDatum As Date = CDate(Anreise.EditValue)

        If AnreiseDatum.ToOADate > 2 And CDate(Abreise.EditValue).ToOADate > 2 And CDate(Abreise.EditValue).ToOADate >= CDate(Anreise.EditValue).ToOADate Then
            Me.Opacity = 0
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            XtraMessageBox.Show("Es müssen korrekte An- und Abreisedaten angegeben sein.")
        End If
    End Sub

    ''' <summary>
    ''' Keeps focus in AnzA while its value cannot be converted to Integer. AnzF and AnzM below do
    ''' the same.
    ''' </summary>
    Private Sub AnzA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AnzA.Validating
        Try
            Dim meinwert As Integer = 0
            Try
                meinwert = AnzA.EditValue
            Catch ex As Exception
                e.Cancel = True
            End Try

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same conversion check as for AnzA, applied to AnzF.
    ''' </summary>
    Private Sub AnzF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AnzF.Validating
        Try
            Dim meinwert As Integer = 0
            Try
                meinwert = AnzF.EditValue
            Catch ex As Exception
                e.Cancel = True
            End Try

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same conversion check as for AnzA, applied to AnzM.
    ''' </summary>
    Private Sub AnzM_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AnzM.Validating
        Try
            Dim meinwert As Integer = 0
            Try
                meinwert = AnzM.EditValue
            Catch ex As Exception
                e.Cancel = True
            End Try

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reacts only while EnableWert has unlocked the amounts (country 1, deduction unchecked). The
    ''' total is then re-summed by berechneAbzüge, and conversion failures skip it silently.
    ''' </summary>
    Private Sub WertA_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WertA.EditValueChanged
        If CType(sender, DevExpress.XtraEditors.TextEdit).Properties.ReadOnly = True Then Exit Sub

        Try
            Dim meins As Integer = CType(CType(sender, DevExpress.XtraEditors.TextEdit).EditValue, Integer)
            berechneAbzüge()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as WertA_EditValueChanged, for the WertF amount.
    ''' </summary>
    Private Sub WertF_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WertF.EditValueChanged
        If CType(sender, DevExpress.XtraEditors.TextEdit).Properties.ReadOnly = True Then Exit Sub

        Try
            Dim meins As Integer = CType(CType(sender, DevExpress.XtraEditors.TextEdit).EditValue, Integer)
            berechneAbzüge()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as WertA_EditValueChanged, for the WertM amount.
    ''' </summary>
    Private Sub WertM_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WertM.EditValueChanged
        If CType(sender, DevExpress.XtraEditors.TextEdit).Properties.ReadOnly = True Then Exit Sub

        Try
            Dim meins As Integer = CType(CType(sender, DevExpress.XtraEditors.TextEdit).EditValue, Integer)
            berechneAbzüge()

        Catch ex As Exception

        End Try

    End Sub

End Class
