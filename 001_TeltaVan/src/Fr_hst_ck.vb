' A dialog that works out a breakfast deduction for the focused row of ReiseForm.BelegeGridView.
' On load it copies the row's flag, arrival and departure dates, country and manual amount into
' the editors, which are bounded by the trip's start and end dates. Changes to the arrival date,
' the country or the flag all end in Abreise_EditValueChanged. That method recalculates the amount
' from the PSCH table in DSPauschalen whenever the flat rate is switched on. OK closes only when
' the dates are valid, and Cancel clears the amount first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Public Class Frühstück

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Recalculates the amount as days times the rate. For example, arrival on the 3rd and
    ''' departure on the 5th with a rate of 5 and a percentage of 0.2 in a country other than 1
    ''' gives 2 × (0.2 × 5) = 2.
    ''' </summary>
    Private Sub Abreise_EditValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Abreise.EditValueChanged

        Try
            Dim Abzugstage As Integer
            Dim Abzug As Decimal
            Dim LandID As Integer
            Dim Prozentsatz As Decimal
            Dim ds As DataSet
            Dim rows() As DataRow
            Dim dt As DataTable


            ' With the flag off the amount is reset to 0, so turning the flag off discards any
            ' calculated value.
            AbzugFrühstück.EditValue = 0.0#
            If AbzugJaNein.Checked = True Then
                ' DateDiff counts calendar-day boundaries, so times of day do not affect the
                ' count.
                Abzugstage = CInt(DateDiff(DateInterval.Day, CDate(Anreise.EditValue), CDate(Abreise.EditValue)))
                ' A departure before arrival leaves the amount at 0 and exits early, which also
                ' skips the MaxValue update below.
                If Abzugstage < 0 Then AbzugFrühstück.EditValue = 0.0# : Exit Sub
                ' A same-day trip still counts as one day.
                If Abzugstage = 0 Then Abzugstage = 1
                ' An empty country selection falls back to country 1.
                If IsNothing(AuswahlLand.EditValue) OrElse AuswahlLand.EditValue.ToString = "" Then AuswahlLand.EditValue = 1
                LandID = AuswahlLand.EditValue
                ds = New DataSet : ds.Clear()

                ' Keeps only rates for this country that are valid from on or before the arrival
                ' date, newest first. Row 0 is then the rate in force on arrival.
                rows = DSPauschalen.Tables("PSCH").Select("LandID=" & LandID & " AND '" & CDate(Anreise.EditValue).ToShortDateString() & "' >= gültigAb", "gültigAb DESC")
                dt = DSPauschalen.Tables("PSCH").Clone()
                Dim row As DataRow
                For Each row In rows
                    dt.ImportRow(row)
                Next
                ds.Tables.Add(dt)

                If ds.Tables(0).Rows.Count > 0 Then
                    Abzug = IIf(IsDBNull(ds.Tables(0).Rows(0).Item("AbzugFrühstück")), 0, ds.Tables(0).Rows(0).Item("AbzugFrühstück"))
                    Abzug = IIf(IsDBNull(Abzug), 0, Abzug)
                    ' Only countries other than 1 have their rate scaled by the
                    ' Verpflegungspauschale3 percentage.
                    If LandID <> 1 Then
                        Prozentsatz = IIf(IsDBNull(ds.Tables(0).Rows(0).Item("Verpflegungspauschale3")), 0, ds.Tables(0).Rows(0).Item("Verpflegungspauschale3"))
                        Prozentsatz = IIf(IsDBNull(Prozentsatz), 0, Prozentsatz)
                        Abzug = Prozentsatz * Abzug
                    End If
                Else
                    ' With no matching rate the deduction is 0.
                    Abzug = 0
                End If

                AbzugFrühstück.EditValue = CDbl(Abzugstage * Abzug)
            End If
            ' Dates at or below OLE Automation day 2 count as unset. A set departure caps the
            ' arrival picker so arrival cannot move past it.
            If CDate(Abreise.EditValue).ToOADate() > 2.0# Then Anreise.Properties.MaxValue = CDate(Abreise.EditValue)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub AbzugJaNein_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AbzugJaNein.CheckedChanged
        ' Recalculates before switching editability, so a manual amount is replaced by the
        ' computed one or reset to 0.
        Abreise_EditValueChanged(Abreise, New EventArgs)
        If AbzugJaNein.Checked = True Then
            AbzugFrühstück.BackColor = SystemColors.Info
            AbzugFrühstück.Properties.ReadOnly = True
        Else
            AbzugFrühstück.BackColor = SystemColors.Window
            AbzugFrühstück.Properties.ReadOnly = False
        End If
    End Sub

    Private Sub Anreise_EditValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Anreise.EditValueChanged
        ' Mirrors the cap on the arrival picker: a set arrival becomes the earliest selectable
        ' departure.
        If CDate(Anreise.EditValue).ToOADate() > 2.0# Then Abreise.Properties.MinValue = CDate(Anreise.EditValue)
        Abreise_EditValueChanged(Abreise, New EventArgs)
    End Sub

    Private Sub AuswahlLand_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuswahlLand.EditValueChanged
        ' Only values above -1 trigger a recalculation.
        If AuswahlLand.EditValue > -1 Then Abreise_EditValueChanged(Abreise, New EventArgs)
    End Sub

    Private Sub Frühstück_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim Gridview As DevExpress.XtraGrid.Views.Grid.GridView = ReiseForm.BelegeGridView
            Dim Anreisedatum As Date
            Dim LandID As Integer
            Dim Ds As DataSet
            Dim Rows() As DataRow
            Dim Row As DataRow

            Try
                ' A missing or unconvertible cell leaves the flag off.
                AbzugJaNein.Checked = Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "PauschaleAbzugFrühstück")
            Catch
                AbzugJaNein.Checked = False
            End Try

            Anreise.Properties.MinValue = CDate(ReiseForm.BeginnDatum.EditValue)
            Anreise.Properties.MaxValue = CDate(ReiseForm.EndeDatum.EditValue)
            Abreise.Properties.MinValue = CDate(ReiseForm.BeginnDatum.EditValue)
            Abreise.Properties.MaxValue = CDate(ReiseForm.EndeDatum.EditValue)
            Try : Anreisedatum = Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "Anreise") : Catch : Anreisedatum = ReiseForm.BeginnDatum.EditValue : End Try
            ' An unset stored arrival falls back to the trip start.
            If Anreisedatum.ToOADate() < 2.0# Then Anreisedatum = ReiseForm.BeginnDatum.EditValue
            Anreise.EditValue = Anreisedatum

            ' A stored departure before day 2 falls back to Belegdatum, and a read failure falls
            ' back to the trip end.
            Try : Abreise.EditValue = IIf(CDate(Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "Abreise")) < Date.FromOADate(2.0#), ReiseForm.Belegdatum.EditValue, CDate(Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "Abreise"))) : Catch : Abreise.EditValue = CDate(ReiseForm.EndeDatum.EditValue) : End Try
            ' An empty LandID cell selects country 1.
            LandID = IIf(Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "LandID").ToString() = "", 1, Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "LandID"))
            AuswahlLand.Properties.DataSource = DSPauschalen.Tables("LND")
            AuswahlLand.EditValue = LandID

            ' For ReiseArt 2 the country comes from the destination in Zielorte instead. If
            ' several rows match, the last one wins, and with no match it stays 1.
            If ReiseForm.ReiseArt.EditValue = 2 Then
                LandID = 1
                Ds = New DataSet
                Ds = CreateDS(ConnReisen, "Select * from Zielorte")
                ' Single quotes are doubled so the destination can sit inside the filter's string
                ' literal.
                Rows = Ds.Tables(0).Select("Zielort = '" & Replace("" & ReiseForm.ZielortLookUp.EditValue, "'", "''") & "'")
                For Each Row In Rows
                    LandID = Row("LandID")
                Next
                AuswahlLand.EditValue = LandID
            End If
            ' A manual amount is read last: setting the country above recalculates it, which
            ' resets it to 0 while the flat rate is off.
            If AbzugJaNein.Checked = False Then AbzugFrühstück.EditValue = CDbl(IIf(Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "AbzugFrühstück").ToString() = "", 0, Gridview.GetRowCellValue(Gridview.FocusedRowHandle, "AbzugFrühstück")))
            Gridview = Nothing

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton_Renamed.Click
        ' Clears the amount so a cancelled dialog leaves no value behind. Opacity 0 hides the form
        ' before it closes.
        AbzugFrühstück.Text = ""
        Me.Opacity = 0 : Me.DialogResult = System.Windows.Forms.DialogResult.Cancel : Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim Anreisedatum As Date = Anreise.EditValue
        ' Both dates must be set and departure must not precede arrival. Otherwise a message is
        ' shown and the dialog stays open.
        If Anreisedatum.ToOADate() > 2.0# And CDate(Abreise.EditValue).ToOADate() > 2.0# And CDate(Abreise.EditValue).ToOADate() >= CDate(Anreise.EditValue).ToOADate() Then
            Me.Opacity = 0 : Me.DialogResult = System.Windows.Forms.DialogResult.OK : Me.Close()
        Else
            XtraMessageBox.Show("Es müssen korrekte An- und Abreisedaten angegeben sein.")
        End If
    End Sub

End Class
