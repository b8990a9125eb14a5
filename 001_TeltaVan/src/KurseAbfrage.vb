' Dialog that asks for the exchange rate of a currency code on a given date, shows the foreign
' amount and the amount divided by the entered rate. On load it looks up an existing daily rate
' for that date and code in the shared DBDaten table and prefills it, and every edit of the rate
' recalculates the result. OK saves the rate through KursSpeichern and closes with DialogResult.OK
' only when saving succeeded; otherwise the dialog stays open.
Imports DevExpress.XtraEditors

Public Class KurseAbfrage
    Private cCode As String
    Private dWBetrag As Decimal
    Private Datum As Date

    ''' <summary>
    ''' Code, amount and date are only stored here; Load, RechneEUR and KursSpeichern read them
    ''' later.
    ''' </summary>
    Public Sub New(ByVal WaeCode As String, ByVal dWaehrungBetrag As Decimal, ByVal WDatum As Date)
        MyBase.New()
        InitializeComponent()

        cCode = WaeCode
        dWBetrag = dWaehrungBetrag

        Datum = WDatum
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If KursSpeichern() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' Resetting to None keeps the form open so the user can correct the rate.
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function KursSpeichern() As Boolean
        Dim dKurs As Decimal = 1
        Dim drTages As DataRow

        Try

            ' Kurswert prüfen
            If IsNumeric(txKurs.EditValue) Then
                dKurs = CType(txKurs.EditValue, Decimal)
            Else
                XtraMessageBox.Show("Geben Sie einen Kurs ein!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Tageskurs anlegen oder aktualisieren
            Dim drGefunden() As DataRow = DBDaten.DSTageskurse.Tables(0).Select("Datum='" & Me.Datum.ToShortDateString & "' AND Code='" & cCode & "'")

            ' With no row for this date and code, a new row is added whose WaeId comes from the
            ' first currency row with the same code.
            If drGefunden.Length <= 0 Then
                drTages = DBDaten.DSTageskurse.Tables(0).NewRow()
                drTages.Item("Datum") = Me.Datum.ToShortDateString
                drTages.Item("Code") = cCode
                drTages.Item("WaeId") = DBDaten.DSWaehrung.Tables(0).Select("Code='" & cCode & "'")(0).Item("Id")
                drTages.Item("Kurs") = dKurs
                DBDaten.DSTageskurse.Tables(0).Rows.Add(drTages)
            ElseIf chkKursAkt.Checked = True Then
                drTages = drGefunden(0)
                drTages.Item("Kurs") = dKurs
            End If

            DBDaten.Update_DSTageskurse(True)

        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
            Return False
        End Try

        Return True
    End Function

    Private Sub KurseAbfrage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lbWCode.Text = cCode
        lbWBetrag.Text = FormatNumber(dWBetrag, 2)

        ' Dates are matched as short date strings, the same form in which KursSpeichern writes
        ' them.
        Dim drGefunden() As DataRow = DBDaten.DSTageskurse.Tables(0).Select("Datum='" & Me.Datum.ToShortDateString & "' AND Code='" & cCode & "'")

        If drGefunden.Length <= 0 Then
            lbHBetrag.Text = ""
        Else
            txKurs.Text = CStr(drGefunden(0).Item("Kurs"))
            RechneEUR()
        End If

    End Sub

    Private Sub RechneEUR()
        Dim dResult As Decimal
        Dim dKurs As Decimal

        If txKurs.EditValue <> "" Then
            dKurs = CType(txKurs.EditValue, Decimal)
        End If

        If IsNumeric(dKurs) Then
            ' A zero rate yields 0 instead of dividing; for example, 100 at rate 1.25 gives 80.00.
            If dKurs = 0 Then
                dResult = 0
            Else
                dResult = dWBetrag / dKurs
            End If
        Else
            dResult = 0
        End If

        lbHBetrag.Text = FormatNumber(dResult, 2)
    End Sub

    Private Sub txKurs_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txKurs.EditValueChanged
        RechneEUR()
    End Sub

End Class
