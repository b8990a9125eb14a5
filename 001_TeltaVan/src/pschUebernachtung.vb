' Shows a per-country grid of overnight allowances for a chosen effective date and saves the
' company values back. On load, the date dropdown is filled first and then the grid is built.
' Every date change rebuilds the grid: each row gets the newest statutory rate from DSPauschalen
' "PSCH" and the newest company rate from DSÜbernachtung_FI, both dated on or before that date.
' Editing a company value recalculates the taxable part in the same row. OK replaces all company
' rows for the selected date and saves them through DBDaten.Update_DSÜbernachtung_FI.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Drawing.Printing

Public Class pschUebernachtung
    Dim pauschalenGridGeändert As Boolean
    ''' <summary>
    ''' Grid data source, created anew by every PauschalenFüllen call and bound to GridControl1.
    ''' </summary>
    Dim DTTemp As DataTable

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Reset to False at the start of every editor validation.
    ''' </summary>
    Dim ValiErr As Boolean = False
    Private Sub pschUebernachtung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            gültigAbDropdownFüllen()
            PauschalenFüllen()

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub PauschalenFüllen()
        Try
            ' An empty date falls back to the first dropdown entry, which is the newest PSCH date
            ' because gültigAbDropdownFüllen adds those first in descending order.
            If gültigAb.EditValue = "" Then gültigAb.EditValue = gültigAb.Properties.Items.Item(0)
            Dim gültigAbDate As Date = gültigAb.EditValue
            ' Round-tripping through the short date string drops any time part, so the comparisons
            ' in the Select filters work on whole days.
            Dim gültigAbDatum As Date = CDate(gültigAbDate.ToShortDateString)
            Dim hinweisInland As String = ""


            'Übernachtungspauschalen
            AbzugFrühstückInland.Text = "0"
            ' Both deduction fields are reset to "0" so that the loop below can fill each one
            ' again from the first matching row.
            AbzugFrühstückAusland.Text = "0"


            'Tabelle aufbauen
            DTTemp = New DataTable()
            Dim cName As DataColumn = New DataColumn()
            cName.DataType = Type.GetType("System.String")
            cName.ColumnName = "Land"
            DTTemp.Columns.Add(cName)

            Dim cGesetz As DataColumn = New DataColumn()
            cGesetz.DataType = Type.GetType("System.Decimal")
            cGesetz.ColumnName = "Gesetzlich"
            DTTemp.Columns.Add(cGesetz)

            Dim cVerpflegungsmehraufw As DataColumn = New DataColumn()
            cVerpflegungsmehraufw.DataType = Type.GetType("System.String")
            cVerpflegungsmehraufw.ColumnName = "Firma"
            DTTemp.Columns.Add(cVerpflegungsmehraufw)

            Dim cSteuerpfl As DataColumn = New DataColumn()
            cSteuerpfl.DataType = Type.GetType("System.Decimal")
            cSteuerpfl.ColumnName = "Steuerpfl"
            DTTemp.Columns.Add(cSteuerpfl)

            Dim cLandID As DataColumn = New DataColumn()
            cLandID.DataType = Type.GetType("System.Int32")
            cLandID.ColumnName = "LandID"
            DTTemp.Columns.Add(cLandID)

            'Daten übertragen
            Dim PSCHFuehrend() As DataRow
            Dim PSCHReise() As DataRow
            Dim RowDay As DataRow
            Dim Row As DataRow
            Dim Steuerpfl As Decimal
            Dim NewSteuerpfl As Decimal
            Dim Verpflegungsmehraufw As Decimal
            Dim strVerpflegungsmehraufw As String

            For Each Row In DBDaten.DSPauschalen.Tables("LND").Rows
                RowDay = DTTemp.NewRow
                RowDay.Item("LandID") = CInt(Row.Item("LandID"))
                RowDay.Item("Land") = Row.Item("Name").ToString

                'Übernachtungspauschalen
                PSCHReise = DBDaten.DSPauschalen.Tables("PSCH").Select("LandID=" & RowDay.Item("LandID") & " AND '" & gültigAbDatum & "' >= gültigAb ", "gültigAb DESC")
                If PSCHReise.Length > 0 Then
                    Verpflegungsmehraufw = PSCHReise(0).Item("übernachtungspauschale") 'gesetzlich

                    ' The first matching row for land 1 sets the domestic deduction as currency.
                    ' Any other row reached while the foreign field still reads "0" sets the
                    ' foreign deduction to its value times 100, e.g. 0.2 shows as 20.
                    If PSCHReise(0)("landID") = 1 And AbzugFrühstückInland.Text = "0" Then
                        AbzugFrühstückInland.Text = FormatCurrency(PSCHReise(0)("AbzugFrühstück"))
                    ElseIf AbzugFrühstückAusland.Text = "0" Then
                        AbzugFrühstückAusland.Text = PSCHReise(0)("AbzugFrühstück") * 100
                    End If
                Else
                    Verpflegungsmehraufw = 0 'gesetzlich
                End If

                ' Same newest-on-or-before lookup, but in the company table, so the company value
                ' can come from a different date than the statutory one.
                PSCHFuehrend = DBDaten.DSÜbernachtung_FI.Tables(0).Select("LandID=" & RowDay.Item("LandID") & " AND '" & gültigAbDatum & "' >= gültigAb ", "gültigAb DESC")

                If PSCHFuehrend.Length > 0 Then
                    NewSteuerpfl = PSCHFuehrend(0).Item("übernachtungspauschale")
                    strVerpflegungsmehraufw = FormatNumber(PSCHFuehrend(0)("übernachtungspauschale").ToString, 2).ToString()
                Else
                    NewSteuerpfl = 0
                    ' An empty Firma string marks a country with no company rate; btn_ok_Click
                    ' writes no row for it.
                    strVerpflegungsmehraufw = ""
                End If

                ' Taxable part is company rate minus statutory rate, floored at zero. Example:
                ' statutory 20 and company 30 give 10; company 15 gives 0; no company rate gives
                ' 0.
                Steuerpfl = IIf(NewSteuerpfl > IIf(Verpflegungsmehraufw = 0, 0, Verpflegungsmehraufw), IIf(NewSteuerpfl = 0, 0, NewSteuerpfl) - IIf(Verpflegungsmehraufw = 0, 0, Verpflegungsmehraufw), 0)
                If Steuerpfl < 0 Then
                    Steuerpfl = 0
                End If

                RowDay.Item("Gesetzlich") = Verpflegungsmehraufw
                RowDay.Item("Firma") = strVerpflegungsmehraufw
                RowDay.Item("Steuerpfl") = Steuerpfl
                DTTemp.Rows.Add(RowDay)
            Next

            ' With program variant 0 the company column cannot be edited or focused, and the hint
            ' label is shown.
            If gl_programmVariante = 0 Then
                GridView1.Columns.Item("Firma").OptionsColumn.AllowEdit = False
                GridView1.Columns.Item("Firma").OptionsColumn.AllowFocus = False
            End If
            If gl_programmVariante = 0 Then
                Hinweispro.Visible = True
            End If
            GridControl1.DataSource = DTTemp
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    Private Sub gültigAb_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles gültigAb.ButtonClick
        ' The "Enter" button reruns the same date check and grid refill as a changed value.
        If e.Button.Caption = "Enter" Then
            gültigAb_EditValueChanged(Me, EventArgs.Empty)
        End If
    End Sub


    Private Sub gültigAb_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gültigAb.EditValueChanged
        Dim gültigAbDatum As Integer
        Try
            ' CDate throws on text it cannot parse, which lands in the catch below with the format
            ' message. ToOADate cut to an integer keeps only the day.
            gültigAbDatum = CInt(CDate(gültigAb.EditValue).ToOADate)
            ' Dates before 01.01.2000 or after 01.01.2030 are rejected, and the grid is left
            ' unchanged.
            If Date.FromOADate(gültigAbDatum) < DateSerial(2000, 1, 1) Or Date.FromOADate(gültigAbDatum) > DateSerial(2030, 1, 1) Then
                XtraMessageBox.Show("Es wurde ein ungültiges Datum eingegeben.")
                Exit Sub
            End If
            PauschalenFüllen()
        Catch ex As Exception
            XtraMessageBox.Show("Das Datumsformat ist nicht korrekt! Bitte geben Sie das Datum mit dem Format dd.mm.yyyy (Tag.Monat.Jahr) ein.")
            Exit Sub
        End Try
    End Sub

    Private Sub gültigAbDropdownFüllen()
        Try
            ' Clearing first lets this method be called again after saving without duplicating
            ' entries.
            gültigAb.Properties.Items.Clear()
            Dim dsh As New DataSetHelper
            Dim dtDistinctGültigAb As DataTable = dsh.SelectDistinct("DistinctGültigAb", DBDaten.DSPauschalen.Tables("PSCH"), "gültigAb")
            'Füllen der Auswahl mit allen Werten des gültigAb-Feldes der Übernachtung_FI
            Dim dtDistinctGültigAbProHNI As DataTable = dsh.SelectDistinct("DistinctGültigAb1", DBDaten.DSÜbernachtung_FI.Tables(0), "gültigAb")
            ' The list holds the PSCH dates in descending order, followed by any company-table
            ' dates not already present, so the whole list is not one sorted sequence.
            Dim tVData As DataView = New DataView  'Absteigend sortiert nach gültigAb
            tVData = dtDistinctGültigAb.DefaultView
            tVData.Sort = "gültigAb DESC"
            For i As Integer = 0 To tVData.Count - 1
                gültigAb.Properties.Items.Add(CDate(tVData(i)("gültigAb")).ToShortDateString)
            Next
            'Erweiterung der Datumauswahl um die Werte des gültigAb-Feldes der Übernachtung_FI
            tVData = dtDistinctGültigAbProHNI.DefaultView
            tVData.Sort = "gültigAb DESC"
            For i As Integer = 0 To tVData.Count - 1
                ' Duplicates are detected by comparing short date strings, the same form in which
                ' the entries are stored.
                If gültigAb.Properties.Items.Contains(CDate(tVData(i)("gültigAb")).ToShortDateString) = False Then
                    gültigAb.Properties.Items.Add(CDate(tVData(i)("gültigAb")).ToShortDateString)
                End If
            Next
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Setting opacity to zero hides the form at once, before it closes.
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ValiErr = False
        Try
            With View
                ' Only edits in the company column are checked and recalculated.
                If .FocusedColumn.FieldName = "Firma" Then  'diese Spalte hat die Firma geändert
                    Dim Steuerpfl As Decimal
                    Dim newValue As String = ""
                    ' The statutory value is read from the same row and used as the base for the
                    ' taxable calculation.
                    Dim Verpflegungsmehraufw As Decimal = .GetRowCellValue(.FocusedRowHandle, .Columns("Gesetzlich"))   'Wert holen, bevor neuer hinzugefügt wurde
                    Dim NewFirma As Decimal
                    Try
                        ' Text that cannot convert to Decimal throws. Non-empty text is then
                        ' rejected and the editor stays open, while empty text passes with
                        ' NewFirma 0 and newValue "".
                        NewFirma = e.Value
                        'Format der Anzeige wieder einheitlich machen (2.2 -> 2.20)
                        newValue = FormatNumber(e.Value.ToString, 2).ToString()
                    Catch
                        If e.Value.ToString <> "" Then
                            e.Valid = False
                            XtraMessageBox.Show("Bitte geben Sie mindestens eine 0 als Wert des Feldes ein oder lassen Sie das Feld leer!")
                            Exit Sub
                        End If
                    End Try
                    'Steuerpflichtig berechnen: Firmenwert - Verpflegungsmehraufwendungen
                    If NewFirma = 0 Then
                        Steuerpfl = 0
                    Else
                        Steuerpfl = IIf(NewFirma > IIf(Verpflegungsmehraufw = 0, 0, Verpflegungsmehraufw), IIf(NewFirma = 0, 0, NewFirma) - IIf(Verpflegungsmehraufw = 0, 0, Verpflegungsmehraufw), 0)
                        If Steuerpfl < 0 Then
                            Steuerpfl = 0
                        End If
                    End If

                    ' The taxable cell is written directly so the grid shows the new amount before
                    ' the row is posted.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("Steuerpfl"), Steuerpfl)
                    ' Storing the formatted string keeps the Firma cell empty when the input was
                    ' empty.
                    e.Value = newValue
                    pauschalenGridGeändert = True
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim gültigAbDate As Date
        Dim Row As DataRow
        Try
            Dim GridView As GridView = GridView1
            Dim cv As ColumnView = GridControl1.FocusedView
            ' The pending cell edit is committed first, so a value still in the editor is
            ' included. If posting or row validation fails, nothing is saved.
            If Not (cv.PostEditor() And cv.UpdateCurrentRow()) Then Exit Sub

            gültigAbDate = gültigAb.EditValue

            ' Every company row with the selected date is removed first, so saving replaces that
            ' date's whole set instead of adding to it.
            For Each Row In DBDaten.DSÜbernachtung_FI.Tables("Übernachtung_FI").Rows
                If CDate(Row("gültigab")) = gültigAbDate Then Row.Delete()
            Next

            'Übernachtungspauschalen in DataSet bereitstellen
            For i As Integer = 0 To GridView.DataRowCount - 1

                If GridView.IsGroupRow(i) = 0 And GridView.DataRowCount > 0 Then


                    'hier ist bei stornierten Zeilen (vor dieser Update-Aktion) ein Fehler ausgelöst worden, 
                    'nämlich immer dann, wenn eine oder mehrere Zeilen storniert waren
                    'Also muss hier abgefragt werden, ob "Firma" denn auch den Inhalt "" hat.
                    'Wenn das der Fall ist, dann soll garnicht weiter gemacht werden mit dem Eintragen der Pauschale

                    If Not GridView.GetRowCellValue(i, GridView.Columns("Firma")).ToString = "" Then

                        Dim RowSR As DataRow
                        RowSR = DBDaten.DSÜbernachtung_FI.Tables("Übernachtung_FI").NewRow

                        RowSR.Item("LandID") = CInt(GridView.GetRowCellValue(i, GridView.Columns("LandID")))
                        ' The row is stored with the selected date, so it is found and replaced
                        ' the next time the same date is saved.
                        RowSR.Item("gültigAb") = gültigAbDate.ToShortDateString
                        RowSR.Item("Übernachtungspauschale") = CDec(GridView.GetRowCellValue(i, GridView.Columns("Firma")))
                        DBDaten.DSÜbernachtung_FI.Tables("Übernachtung_FI").Rows.Add(RowSR)
                    End If
                End If
            Next

            ' On success the dialog closes with OK. On failure the form reloads from the dataset,
            ' which discards the grid edits.
            If DBDaten.Update_DSÜbernachtung_FI(True) Then
                Me.Opacity = 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                pschUebernachtung_Load(Me, EventArgs.Empty)
            End If
            ' Refills the dropdown so that a newly saved date appears.
            gültigAbDropdownFüllen()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    Private Sub pschFahrtkosten_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves like the cancel button.
        If e.KeyData = Keys.Escape Then
            btn_cancel_Click(Me, EventArgs.Empty)
        End If
    End Sub

End Class
