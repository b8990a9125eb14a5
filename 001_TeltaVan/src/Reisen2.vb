' Handlers and helpers for a travel-expense form built on DevExpress controls: they check entered
' dates, keep Netto equal to ZwischensummeEUR minus VorsteuerBetrag, open the linked ReiseAntrag,
' reload the cost-centre lookups after their maintenance dialogs, and step between tab pages.
' CheckDatumChanged and Check2014 both read the stored record in ExistRow; the first compares
' edited dates against it, and the second rearranges summary labels and grid columns by whether
' the stored BeginnDatum lies before 2014. Shared form state (bShowMsg, bInBelChange, binLeave,
' bVor2014, ReiseID) steers whether messages appear and whether recalculation runs. LandFilter
' reduces a destination table to countries listed for the earliest year that has country data.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds focus on TaetBeginn when BeginnDatum is earlier, e.g. BeginnDatum 03.03. with
    ''' TaetBeginn 04.03. cancels, and either field empty skips the check. If a text can't be read
    ''' as a date, the same message appears but e.Cancel stays False.
    ''' </summary>
    Private Sub TaetBeginn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TaetBeginn.Validating
        Try
            If BeginnDatum.Text <> "" And TaetBeginn.Text <> "" Then
                If CDate(BeginnDatum.Text) < CDate(TaetBeginn.Text) Then
                    e.Cancel = True
                    XtraMessageBox.Show("Das Startdatum kann nicht kleiner als der Tätigkeitsbeginn sein!")
                End If
            End If
        Catch
            XtraMessageBox.Show("Das Startdatum kann nicht kleiner als der Tätigkeitsbeginn sein!")
        End Try
    End Sub

    Private Sub ZwischensummeEUR_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZwischensummeEUR.EditValueChanged
        ' While bInBelChange is set, changes made by code don't recalculate Netto.
        If Me.bInBelChange = True Then
            Exit Sub
        End If
        Try
            ' Example: 119.00 minus 19.00 gives 100 and is shown with two decimals in the current
            ' culture. Non-numeric text throws and Netto keeps its old value.
            Netto.EditValue = FormatNumber(CDbl(ZwischensummeEUR.Text) - CDbl(VorsteuerBetrag.Text), 2)
        Catch
        End Try
    End Sub

    Private Sub bbiAntrag_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAntrag.ItemClick
        Try
            ' Matches the application row whose x_guid equals the stored x_antragnr; only the
            ' first match is opened, non-modally and with _saveonclose off.
            Dim rAnt() = DBDaten.DSAntrag.Tables(0).Select("x_guid = '" & ExistRow("x_antragnr").ToString & "'")
            If rAnt.Length > 0 Then
                Dim ReiseAntrag As New ReiseAntrag(CInt(rAnt(0).Item("ReiseID")))
                ReiseAntrag.Status.Text = "erstellt"
                ReiseAntrag.ShowInTaskbar = True
                ReiseAntrag._saveonclose = False
                ReiseAntrag.Show()
            Else
                'Hinweis wenn kein Antrag zur Abrechnung vorhanden
                XtraMessageBox.Show(Me, "Es wurde kein entspr. Reisekostenantrag gefunden.")
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Belegfelder_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Belegfelder.VisibleChanged
        ' Any show or hide of Belegfelder resets binLeave.
        binLeave = False
    End Sub

    Private Sub btn_vorschuesse_weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vorschuesse_weiter.Click
        Dim i As Integer
        ' Tab pages before index 7 are skipped; the first visible page from there on is selected,
        ' and if none is visible the selection stays as it was.
        For i = 7 To Me.XtraTabControl1.TabPages.Count - 1
            If Me.XtraTabControl1.TabPages(i).PageVisible = True Then
                XtraTabControl1.SelectedTabPage = Me.XtraTabControl1.TabPages(i)
                Exit For
            End If
        Next
    End Sub

    Private Sub LookUpKoSt1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LookUpKoSt1.ButtonClick
        Try
            ' Button 1 opens the maintenance dialog and button 2 clears the choice. The current
            ' key is kept so it can be set again after the data source is rebuilt from DSKost1
            ' with the filter aktiv= true; if that key is no longer in the list, the error is
            ' swallowed.
            If e.Button.Index = 1 Then
                Dim cKoSt1 As String
                If Not LookUpKoSt1.EditValue Is Nothing Then
                    cKoSt1 = LookUpKoSt1.EditValue.ToString
                Else
                    cKoSt1 = ""
                End If
                Dim Kostst As New Kostst1
                If Kostst.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim dt As New DataTable
                    dt = DBDaten.CreateDT("aktiv= true", "Kuerzel", DBDaten.DSKost1)
                    LookUpKoSt1.Properties.DataSource = dt
                    Try
                        LookUpKoSt1.EditValue = cKoSt1
                    Catch ex As Exception
                    End Try
                End If
            ElseIf e.Button.Index = 2 Then
                LookUpKoSt1.EditValue = Nothing
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub LookUpKoSt2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LookUpKoSt2.ButtonClick
        Try
            ' Same flow as LookUpKoSt1, using the Kostst2 dialog and DSKost2.
            If e.Button.Index = 1 Then
                Dim cKoSt2 As String
                If Not LookUpKoSt2.EditValue Is Nothing Then
                    cKoSt2 = LookUpKoSt2.EditValue.ToString
                Else
                    cKoSt2 = ""
                End If
                Dim Kostst As New Kostst2
                If Kostst.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim dt As New DataTable
                    dt = DBDaten.CreateDT("aktiv= true", "Kuerzel", DBDaten.DSKost2)
                    LookUpKoSt2.Properties.DataSource = dt
                    Try
                        LookUpKoSt2.EditValue = cKoSt2
                    Catch ex As Exception
                    End Try
                End If
            ElseIf e.Button.Index = 2 Then
                LookUpKoSt2.EditValue = Nothing
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub bbiKontierung_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKontierung.ItemClick
        MainForm.KontierungReise()
    End Sub


  Private Sub TabPage1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Leave
    ' The check runs first, then messages are switched off, so later calls of CheckDatumChanged
    ' stay silent until bShowMsg is set again.
    CheckDatumChanged()
    bShowMsg = False
  End Sub

  Private Sub CheckDatumChanged(Optional ByRef bCancel As Boolean = False)
    Try
      ' An end date in 2014 with a begin date in an earlier year is refused: 30.12.2013 to
      ' 02.01.2014 sets bCancel and skips the later check, while 30.12.2014 to 02.01.2015 passes
      ' this branch.
      If CDate(EndeDatum.EditValue).Year = 2014 Then
        If CDate(BeginnDatum.EditValue).Year < CDate(EndeDatum.EditValue).Year Then
          If bShowMsg Then XtraMessageBox.Show("Wegen Änderung des Systems der Reisekostenvorschriften sind jahresübergreifende Abrechnungen von 2013 und 2014 nicht möglich." & vbCrLf & "Reisetage bis 31.12. und ab 01.01. sind getrennt zu erfassen." & vbCrLf & "Bitte nehmen Sie eine Korrektur der Pauschale für den 01.01. manuell vor!")
          bCancel = True
          Exit Sub
        End If
      End If
      ' A nonzero ReiseID marks a saved trip, and a change to any of the three dates against
      ' ExistRow triggers the warning. Empty values or DBNull fail in CDate, and that error is
      ' swallowed without a message.
      If ReiseID <> 0 And ((CDate(BeginnDatum.EditValue) <> CDate(ExistRow("BeginnDatum"))) Or (CDate(EndeDatum.EditValue) <> CDate(ExistRow("EndeDatum"))) Or (CDate(TaetBeginn.EditValue) <> CDate(ExistRow("TaetBeginn")))) Then
        If bShowMsg Then XtraMessageBox.Show("Sie haben das Datum geändert. Bitte überprüfen und erstellen Sie Ihre Pauschalen und Beköstigung evtl. neu!")
      End If
    Catch
    End Try
  End Sub


  Private Sub Check2014(Optional ByVal cPageName As String = "")
    ' Without a stored BeginnDatum the layout is left unchanged.
    If IsDBNull(ExistRow("BeginnDatum")) Then Exit Sub
    If CDate(ExistRow("BeginnDatum")).Year < 2014 Then bVor2014 = True Else bVor2014 = False
    If bVor2014 = True Then
      ' Before 2014 the summary lines sit one row height apart. From 2014 on they move up by two
      ' rows, leaving room for the Kuerzung line that is shown only then. Label40 and the payout
      ' amount always follow Label1.
      Label33.Top = Label52.Top - Label52.Height
      Label31.Top = Label52.Top
      AuswertungKilometer.Top = AuswertungKuerzung.Top - AuswertungKuerzung.Height
      AuswertungVerpflegung.Top = AuswertungKuerzung.Top
      Label1.Top = Label41.Top + 27
    Else
      Label33.Top = Label52.Top - (Label52.Height * 2)
      Label31.Top = Label52.Top - (Label52.Height)
      AuswertungKilometer.Top = AuswertungKuerzung.Top - (AuswertungKuerzung.Height * 2)
      AuswertungVerpflegung.Top = AuswertungKuerzung.Top - (AuswertungKuerzung.Height)
      Label1.Top = Label41.Top + 10
    End If
    Label40.Top = Label1.Top + 6
    AuswertungAuszahlungsbetrag.Top = Label40.Top

    Label52.Visible = Not bVor2014
    AuswertungKuerzung.Visible = Not bVor2014

    Label41.Visible = bVor2014
    AuswertungSachbezüge.Visible = bVor2014
    Label49.Visible = bVor2014
    geldwerterVorteil.Visible = bVor2014
    PauschalenGridView.Columns("VerpflPauschKuerzung").Visible = Not bVor2014

    Label36.Visible = bVor2014
    Label44.Visible = bVor2014
    Label45.Visible = bVor2014
    Label46.Visible = bVor2014
    SummeFrühstück.Visible = bVor2014
    SummeMittagessen.Visible = bVor2014
    SummeAbendessen.Visible = bVor2014
    SummeFrühstückSachbezug.Visible = bVor2014
    SummeMittagessenSachbezug.Visible = bVor2014
    SummeAbendessenSachbezug.Visible = bVor2014
    GesamtZuVerrechnen.Visible = bVor2014
    GesamtSachbezüge.Visible = bVor2014
    BeköstigungGridView.Columns("verrechnet").Visible = bVor2014
    BeköstigungGridView.Columns("_Zuzahlung").Visible = Not bVor2014
  End Sub

  Private Sub LandFilter(ByRef dtZielorte As DataTable)
    Dim i As Integer = 0
    Dim bGefunden As Boolean
    Dim dtLand As DataTable
    Dim Row As DataRow
    ' The table is reset before filtering, so rows deleted by an earlier run don't carry over.
    Hilfsfunktionen.ResetDT(dtZielorte)
    ' Tries 1 January of the begin year and of up to ten later years. For BeginnDatum 15.06.2013
    ' it asks for 01.01.2013, then 01.01.2014, and so on, and the first year that returns
    ' countries is the only one used. Rows whose LandID is not in that list are deleted. If no
    ' year returns data, the table stays as it was after the reset.
    For i = 0 To 10
      dtLand = New DataTable
      dtLand = Hilfsfunktionen.Laender("01.01." & CDate(Me.BeginnDatum.EditValue).AddYears(i).Year.ToString)
      If dtLand.Rows.Count > 0 Then
        For Each Row In dtZielorte.Rows
          bGefunden = (dtLand.Select("LandID=" & Row("LandID")).Length > 0)
          If bGefunden = False Then
            Row.Delete()
          End If
        Next
        Exit For
      End If
    Next
  End Sub


End Class
