''' <summary>
''' A dialog that shows the breakfast, lunch and dinner allowance amounts in effect on a chosen
''' date. On load, the date dropdown is filled first with the distinct gültigAb dates of the PSCHBEK
''' table, newest first. The amounts are then filled from that table. Changing the date, or pressing
''' the dropdown button captioned "Enter", checks that the date lies in range and refreshes the
''' amounts. Escape and the cancel button both close the dialog with a Cancel result.
''' </summary>
Public Class pschBekoestigung
    Dim pauschalenGridGeändert As Boolean
    Private DTTemp As DataTable

    Private Sub pschBekoestigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            gültigAbDropdownFüllen()
            PauschalenFüllen()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    Private Sub PauschalenFüllen()
        Try
            ' An empty selection falls back to the first dropdown item, which is the newest date.
            ' If the dropdown is empty, Item(0) throws and the error is shown.
            If gültigAb.EditValue = "" Then
                gültigAb.EditValue = gültigAb.Properties.Items.Item(0)
            End If
            ' Round-trips through the short date string to drop any time part before comparing.
            Dim gültigkeitsDatum As Date = CDate(CDate(gültigAb.EditValue).ToShortDateString)
            Dim selectGültigkeiten() As DataRow
            ' Keeps the rows whose gültigAb is on or before the chosen date, newest first, so row
            ' 0 is the one in effect. Example: with rows 01.01.2020 and 01.01.2023, choosing
            ' 15.06.2022 selects the 2020 row.
            selectGültigkeiten = DBDaten.DSPauschalen.Tables("PSCHBEK").Select("'" & gültigkeitsDatum & "' >= gültigAb ", "gültigAb DESC")

            If selectGültigkeiten.Length > 0 Then
                Frühstück.Text = FormatCurrency(selectGültigkeiten(0).Item("Frühstück"))
                Mittagessen.Text = FormatCurrency(selectGültigkeiten(0).Item("Mittagessen"))
                Abendessen.Text = FormatCurrency(selectGültigkeiten(0).Item("Abendessen"))
            Else
                ' No row takes effect yet on this date, so all three amounts show as zero.
                Frühstück.Text = FormatCurrency("0")
                Mittagessen.Text = FormatCurrency("0")
                Abendessen.Text = FormatCurrency("0")
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    Private Sub gültigAb_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles gültigAb.ButtonClick
        If e.Button.Caption = "Enter" Then
            gültigAb_EditValueChanged(Me, EventArgs.Empty)
        End If
    End Sub
    Private Sub gültigAb_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gültigAb.EditValueChanged
        Dim gültigkeitsDatumSeriell As Integer
        Try
            gültigkeitsDatumSeriell = CDate(gültigAb.EditValue).ToOADate

            ' Dates before 01.01.2000 or after 01.01.2030 are rejected without refreshing. Both
            ' boundary dates are accepted.
            If Date.FromOADate(gültigkeitsDatumSeriell) < DateSerial(2000, 1, 1) Or Date.FromOADate(gültigkeitsDatumSeriell) > DateSerial(2030, 1, 1) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Es wurde ein ungültiges Datum eingegeben.")
                Return
            End If

            PauschalenFüllen()

        Catch ex As Exception
            ' Any failure to convert the entered text to a date lands here.
            DevExpress.XtraEditors.XtraMessageBox.Show("Das Datumsformat ist nicht korrekt! Bitte geben Sie das Datum mit dem Format dd.mm.yyyy (Tag.Monat.Jahr) ein.")
        End Try
    End Sub
    Private Sub gültigAbDropdownFüllen()
        Try
            'Dropdown leeren
            gültigAb.Properties.Items.Clear()

            'Distinct Werte im Dropdown füllen
            Dim myDataSetHelper As New DataSetHelper
            Dim DTGültigAb As DataTable = myDataSetHelper.SelectDistinct("DistinctGültigAb", DBDaten.DSPauschalen.Tables("PSCHBEK"), "gültigAb")
            ' Sorting descending puts the newest date first, which PauschalenFüllen uses as its
            ' default.
            Dim selectGültigAb() As DataRow = DTGültigAb.Select("", "gültigAb DESC")

            For Each DRGültigAb As DataRow In selectGültigAb
                gültigAb.Properties.Items.Add(CDate(DRGültigAb.Item("gültigAb")).ToShortDateString)
            Next

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Hides the form immediately before it closes.
        Me.Opacity = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub pschFahrtkosten_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape Then
            btn_cancel_Click(Me, EventArgs.Empty)
        End If
    End Sub
End Class
