' Handles the ribbon actions and date/time editors of the travel-request form: rejecting a request
' by e-mail, turning it into a travel report, saving, deleting, and keeping dates and times
' consistent for trip type 4. Rejecting and creating first set Status, NameGenehmigt and
' DatumGenehmigt. Those two handlers and the save button then call ReiseSpeichern, and only when
' it returns True do they refresh the main list through MainForm.ReisenFüllen. The request being
' edited is read from ExistRow, and the current user and rights come from UserLog and DBDaten.
' Most handlers report exceptions through DBDaten.Alert with the form name, while delete shows
' them in a message box.
Imports DevExpress.Skins
Imports DevExpress.XtraBars

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rejects the request and notifies the applicant. The e-mail is sent first, and the status,
    ''' approver and date are written only when SendMail returns True, so a failed send leaves the
    ''' request unchanged and unsaved.
    ''' </summary>
    Private Sub BarLarge_ablehnen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_ablehnen.ItemClick
        Try
            Dim BeantragerMail As String = ""
            ' Single quotes in the name are doubled so the DataTable.Select filter stays valid for
            ' names containing an apostrophe. If several users match, the loop keeps the Email of
            ' the last row.
            Dim BeantragerRows As DataRow() = DBDaten.DSBenutzer.Tables(0).Select("Name = '" & Replace(NameBeantragt.Text.ToString, "'", "''") & "'")
            For Each ZeileBeantrager As DataRow In BeantragerRows
                BeantragerMail = ZeileBeantrager("Email").ToString
            Next
            ' The branch depends only on whether a user row matched, not on whether its Email
            ' field is filled.
            If BeantragerRows.Length > 0 Then
                Dim strBody As String
                Dim strSubject As String
                Dim Signatur As String = ""
                ' The signature is the print name plus the short code when a print name exists,
                ' otherwise the login name.
                If UserLog.DruckName.ToString <> "" Then
                    Signatur = UserLog.DruckName.ToString & " " & UserLog.Kürzel.ToString
                Else
                    Signatur = UserLog.UserName.ToString
                End If
                strSubject = ""
                strBody = ""
                strSubject = "Reisekostenantrag für " & Reisender.EditValue.ToString & " - von " & Startort.Text.ToString & " nach " & Zielort.Text.ToString & " wurde abgelehnt"
                Dim Mailbody As New System.Text.StringBuilder
                ' Chr(13) & Chr(10) is a line break, so the doubled pair leaves an empty line
                ' between paragraphs.
                Mailbody.Append("Guten Tag," & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                Mailbody.Append("Sie haben für die Zeit vom " & CDate(BeginnDatum.EditValue).ToShortDateString & " bis " & CDate(EndeDatum.EditValue).ToShortDateString & " eine Reise von" & Chr(13) & Chr(10))
                ' Line breaks in the purpose text are replaced with spaces so it stays inside one
                ' sentence of the mail.
                Mailbody.Append( _
                    Startort.Text.ToString & " nach " & Zielort.Text.ToString & " wegen " & Replace(Zweck.Text.ToString, Chr(13) & Chr(10), " ") & " beantragt." & Chr(13) & Chr(10))
                ' FormatNumber renders each amount with two decimals, e.g. a cost text of 85
                ' becomes 85 followed by two zero decimals using the current culture's separators.
                Mailbody.Append( _
                    "Die Reisekosten wurden mit insgesamt " & FormatNumber(Kosten.Text.ToString, 2) & " EUR kalkuliert (davon entfallen auf Fahrtkosten " & FormatNumber(Fahrtkosten.Text.ToString, 2) & _
                    " EUR, Verpflegungskosten " & FormatNumber(Verpflegung.Text.ToString, 2) & " EUR, Übernachtung " & FormatNumber(Übernachtung.Text.ToString, 2) & " EUR und Einzelbelege " & FormatNumber(Belege.Text.ToString, 2) & " EUR)." & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                Mailbody.Append("Der Reisekostenantrag wurde ABGELEHNT." & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                ' The reviewer's comment is flattened to one line in the same way as the purpose.
                Mailbody.Append("Hinweise: " & Replace(Kommentar.Text.ToString, Chr(13) & Chr(10), " ") & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                Mailbody.Append(Signatur)
                strBody = Mailbody.ToString
                Dim em As New EmailKlasse(BeantragerMail.ToString, strSubject.ToString, strBody.ToString)
                If em.SendMail Then
                    Status.Text = "abgelehnt"
                    NameGenehmigt.Text = UserLog.UserName.ToString
                    DatumGenehmigt.Text = Date.Now.ToString
                    ' The main list is refreshed only if the save succeeded.
                    If ReiseSpeichern() Then
                        MainForm.ReisenFüllen()
                    End If
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Die Ablehnung kann nicht gespeichert und versendet werden, da für den Beantrager keine Emailadresse im BBS hinterlegt ist!")
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub BarLarge_reiseerstellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_reiseerstellen.ItemClick
        Try
            ' When _antragDruck is set, the user must confirm they hold the signed approval, and
            ' any answer other than Yes aborts before a report form is built.
            If _antragDruck Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Reisekostenabrechnung darf nur erstellt werden, wenn Sie den vom Vorgesetzten genehmigten Antrag schriftlich vorliegen haben." & Chr(13) & Chr(10) _
                                                              & "Bei einem nicht genehmigten Antrag tragen Sie das Risiko der Anerkennung und Auszahlung der Abrechnung." & Chr(13) & Chr(10) & Chr(13) & Chr(10) _
                                                              & "Möchten Sie die Reisekostenabrechnung jetzt erstellen?", "Reisekostenabrechnung erstellen", MessageBoxButtons.YesNo) _
                    <> DialogResult.Yes Then Exit Sub
            End If
            ' Builds a new travel report form in ReiseForm and prefills it from the stored request
            ' row.
            ReiseForm = New Reisen(0, False, False, False)
            ReiseForm._antrag = True
            ' The report is linked back to this request through the request's x_guid.
            ReiseForm._antragReiseID = ExistRow("x_guid").ToString
            ReiseForm.Reisender.EditValue = Me.ExistRow.Item("Reisender").ToString
            ReiseForm.Startort.Text = Me.ExistRow.Item("Startort").ToString
            ReiseForm.ReiseArt.EditValue = CInt(Me.ExistRow.Item("Art"))
            ReiseForm.Zweck.Text = Me.ExistRow.Item("Zweck").ToString
            ReiseForm.BeginnDatum.EditValue = CDate(Me.ExistRow.Item("BeginnDatum"))
            ' Times are stored as integers and turned into a time by Hilfsfunktionen.GetTime. The
            ' round trip through the short time format drops seconds before the value is assigned.
            ReiseForm.BeginnUhrzeit.Time = CDate(FormatDateTime(CDate(Hilfsfunktionen.GetTime(CInt(Me.ExistRow.Item("BeginnUhrzeit")))), DateFormat.ShortTime))
            ReiseForm.EndeDatum.EditValue = CDate(Me.ExistRow.Item("EndeDatum"))
            ReiseForm.EndeUhrzeit.Time = CDate(FormatDateTime(CDate(Hilfsfunktionen.GetTime(CInt(Me.ExistRow.Item("EndeUhrzeit")))), DateFormat.ShortTime))
            ReiseForm.TaetBeginn.EditValue = CDate(Me.ExistRow.Item("BeginnDatum"))
            ' The empty handler lets the report open with an empty destination when the lookup
            ' rejects the stored Zielort value.
            Try
                ReiseForm.ZielortLookUp.EditValue = Me.ExistRow.Item("Zielort").ToString
            Catch ex As Exception
            End Try
            ' The request form is made invisible while the report dialog is shown modally over it.
            Opacity = 0
            If ReiseForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Status.Text = "erstellt"
                NameGenehmigt.Text = UserLog.UserName.ToString
                DatumGenehmigt.Text = Date.Now.ToString
                ' After a confirmed report, the request is saved as "erstellt", and only a
                ' successful save closes the form with DialogResult OK.
                If ReiseSpeichern() Then
                    MainForm.ReisenFüllen()
                    Opacity = 0
                    DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                End If
                ' If saving fails after the report was created, the form stays open and is shown
                ' again.
                Opacity = 1
                Exit Sub
            Else
                ' If the report dialog is not confirmed, this form also closes with DialogResult
                ' OK, without changing or saving the request.
                Opacity = 0
                DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub ReiseArt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ReiseArt.SelectedIndexChanged
        Try
            ' Trip type 4 is the two-day trip named in the prompt. Its end date is computed, so
            ' the end editor is locked.
            If ReiseArt.EditValue = 4 Then
                EndeDatum.Enabled = False
                ' Without a begin date, the end date stays locked and nothing else changes.
                If BeginnDatum.EditValue Is Nothing Then Exit Sub
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie den Reisekostenantrag wirklich auf eine 2tägige Reise ändern?", "Aktion ausführen?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' For example, a begin date of 10.05.2013 gives an end date of 11.05.2013 with
                    ' times 16:01 and 07:59, while a begin date in 2014 or later gives 00:01 and
                    ' 23:59.
                    EndeDatum.EditValue = CDate(BeginnDatum.EditValue).AddDays(1)
                    EndeDatum.Enabled = False
                    If CDate(BeginnDatum.EditValue).Year < 2014 Then
                        ' Today's date only makes the string parseable as a date-time, and just
                        ' the short time part is kept.
                        BeginnUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 16:01:00"), DateFormat.ShortTime)
                        EndeUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 07:59:00"), DateFormat.ShortTime)
                    Else
                        BeginnUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 00:01:00"), DateFormat.ShortTime)
                        EndeUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 23:59:00"), DateFormat.ShortTime)
                    End If
                Else
                    ' Declining restores the previous type from _rindex, which raises this event
                    ' again and re-enables the end date when that type is not 4.
                    ReiseArt.EditValue = _rindex
                End If
            Else
                EndeDatum.Enabled = True
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub

#Region "Events"
    Private Sub BeginnDatum_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeginnDatum.EditValueChanged
        Try
            ' The end date is unlocked first so that every type other than 4 can edit it. Type 4
            ' then recomputes the dates and times without asking, unlike the type change handler.
            EndeDatum.Enabled = True
            If ReiseArt.EditValue = 4 Then
                EndeDatum.EditValue = CDate(BeginnDatum.EditValue).AddDays(1)
                EndeDatum.Enabled = False
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    BeginnUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 16:01:00"), DateFormat.ShortTime)
                    EndeUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 07:59:00"), DateFormat.ShortTime)
                Else
                    BeginnUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 00:01:00"), DateFormat.ShortTime)
                    EndeUhrzeit.EditValue = FormatDateTime(CDate(Date.Now.ToShortDateString & " 23:59:00"), DateFormat.ShortTime)
                End If
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub EndeDatum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles EndeDatum.Validating
        Try
            ' Cancelling keeps focus in the end date editor until it is not before the begin date.
            ' Text that cannot be converted raises an exception, which is reported without
            ' cancelling.
            If CDate(EndeDatum.Text) < CDate(BeginnDatum.Text) Then
                e.Cancel = True
                DevExpress.XtraEditors.XtraMessageBox.Show("Das Enddatum kann nicht kleiner als das Startdatum sein!")
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub BeginnUhrzeit_EditValueChanged(sender As Object, e As EventArgs) Handles BeginnUhrzeit.EditValueChanged
        Try
            ' For type 4, a begin time earlier than the allowed minimum is raised to it: 16:01
            ' before 2014, 00:01 otherwise. The check compares the short-time strings as text.
            ' Setting Time raises this event again, but the clamped value passes the check, so it
            ' stops there.
            If ReiseArt.EditValue = 4 Then
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    If FormatDateTime(BeginnUhrzeit.Time, DateFormat.ShortTime) < FormatDateTime(CDate("16:01:00"), DateFormat.ShortTime) Then
                        BeginnUhrzeit.Time = CDate(FormatDateTime(CDate("16:01:00"), DateFormat.ShortTime))
                    End If
                Else
                    If FormatDateTime(BeginnUhrzeit.Time, DateFormat.ShortTime) < FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime) Then
                        BeginnUhrzeit.Time = CDate(FormatDateTime(CDate("00:01:00"), DateFormat.ShortTime))
                    End If
                End If
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub EndeUhrzeit_EditValueChanged(sender As Object, e As EventArgs) Handles EndeUhrzeit.EditValueChanged
        Try
            ' For type 4, an end time later than the allowed maximum is lowered to it: 07:59
            ' before 2014, 23:59 otherwise. The same text comparison is used, and the same single
            ' re-entry follows.
            If ReiseArt.EditValue = 4 Then
                If CDate(BeginnDatum.EditValue).Year < 2014 Then
                    If FormatDateTime(EndeUhrzeit.Time, DateFormat.ShortTime) > FormatDateTime(CDate("07:59:00"), DateFormat.ShortTime) Then
                        EndeUhrzeit.Time = CDate(FormatDateTime(CDate("07:59:00"), DateFormat.ShortTime))
                    End If
                Else
                    If FormatDateTime(EndeUhrzeit.Time, DateFormat.ShortTime) > FormatDateTime(CDate("23:59:00"), DateFormat.ShortTime) Then
                        EndeUhrzeit.Time = CDate(FormatDateTime(CDate("23:59:00"), DateFormat.ShortTime))
                    End If
                End If
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
#End Region
    '============================================================================================================
    Private Sub bbiSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSave.ItemClick
        Try
            ' Saves without changing the status and refreshes the main list only on success.
            If ReiseSpeichern() Then
                MainForm.ReisenFüllen()
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try
    End Sub
    '============================================================================================================
    Private Sub bbiDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelete.ItemClick
        Try
            '------------------------------------------------------------------------------------
            If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), ExistRow.Item("Reisender").ToString) < 0 Then
                If Not DBDaten.CheckZugriff("ReiGenehmigen") Then
                    If Not (ExistRow.Item("Reisender").ToString = UserLog.Reisender.ToString) Then DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Für diesen Reisekostenantrag haben Sie keine Berechtigung!") : Exit Sub
                End If
            End If
            '------------------------------------------------------------------------------------
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie den Reiseantrag wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                Dim row As DataRow
                ' The ReiseID is inserted without quotes, so it must be numeric. Every request row
                ' with that ID is marked deleted.
                Dim records As DataRow() = DBDaten.DSAntrag.Tables(0).Select("Reiseid = " & ExistRow("ReiseID"))
                For Each row In records
                    row.Delete()
                Next row
                ' Writes the deletions back through DBDaten, then refreshes the main list and
                ' closes the form.
                DBDaten.Update_DSAntrag(True)
                MainForm.ReisenFüllen()
                Close()
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    '============================================================================================================
    Private Sub RibbonPageGroup_Antrag_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles RibbonPageGroup_Antrag.CaptionButtonClick
        ' The group's caption button delegates to AntragSpeichernClose, with no exception handling
        ' of its own.
        AntragSpeichernClose()
    End Sub
    '============================================================================================================

End Class
