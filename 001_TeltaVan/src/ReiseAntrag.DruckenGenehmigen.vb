' Builds the printed travel-cost request for this form and drives its request and approval
' workflow. reiseDrucken fills a detail report from the form's fields and embeds it as a subreport
' in an overall report with logos, a company line and a version line. It then either opens the
' print dialog or hands the report to the preview/PDF path, with a progress window shown
' meanwhile. The toolbar handlers save the record through ReiseSpeichern and move Status between
' "angelegt", "beantragt", "beantragt/Mail" and "genehmigt". After a successful save they refresh
' the main list through MainForm.ReisenFüllen. The mail handlers build a German plain-text message
' from the same fields, and the status changes only when EmailKlasse.SendMail returns True.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Abrechnung decides whether the detail report is built, and Entwurf adds a draft watermark.
    ''' Druckvorschau picks the output: "Email" selects the mail layout class, "Drucken" opens the
    ''' print dialog and "Vorschau" goes to PDFReport. Returns True once the report is built for any
    ''' Druckvorschau value, and False on an exception. When Abrechnung or ladebalken.action is
    ''' False, the function reaches End Function and returns the default False.
    ''' </summary>
    Private Function reiseDrucken(Optional ByRef Abrechnung As Boolean = True, Optional ByRef Druckvorschau As String = "Drucken", Optional ByVal Entwurf As Boolean = True) As Boolean

        Dim ladebalken As New Ladebalken
        Try

            If Abrechnung Then

                ' Counts the report steps: with Abrechnung True, i becomes 1 and Maximum becomes
                ' 2, matching the two Position increments below.
                Dim i As Integer = 0
                If Abrechnung Then i += 1

                ladebalken.PB1.Properties.Maximum = i + 1
                ladebalken.PB1.Position = 0

                ladebalken.Label1.Text = "Die Reporte werden erstellt..."
                ladebalken.Show()
                ' Lets the progress window paint before the report work blocks the UI thread.
                Application.DoEvents()

                If ladebalken.action Then

                    If Abrechnung Then
                        'Reisekostenabrechnung
                        If rptAbrechnung IsNot Nothing Then rptAbrechnung.Dispose()
                        ' The previous detail report is disposed before being replaced, so each
                        ' call starts from a fresh layout. "Email" gets the mail variant and every
                        ' other value gets the print variant.
                        If Druckvorschau.ToString = "Email" Then
                            rptAbrechnung = New ReportAntragMail()
                        Else
                            rptAbrechnung = New ReportAntrag()
                        End If

                        With rptAbrechnung
                            .FindControl("Reisender", True).Text = CStr(Reisender.EditValue)
                            ' ReiseArt 1 maps to "Inland", 2 to "In- und Ausland", and any other
                            ' value to "nur Belege".
                            .FindControl("Art", True).Text = IIf(ReiseArt.EditValue = 1, "Inland", IIf(ReiseArt.EditValue = 2, "In- und Ausland", "nur Belege"))

                            ' The requester line prefers the logged-in user's print name plus
                            ' Kürzel, and falls back to the stored creator name in ExistRow.
                            If UserLog.DruckName.ToString <> "" Then
                                .FindControl("Antragsteller", True).Text = UserLog.DruckName.ToString & " " & UserLog.Kürzel.ToString
                            Else
                                .FindControl("Antragsteller", True).Text = ExistRow("NameAngelegt").ToString
                            End If
                            .FindControl("Reisebeginn", True).Text = BeginnDatum.EditValue & "  " & BeginnUhrzeit.Text & " Uhr"
                            .FindControl("Reiseende", True).Text = EndeDatum.EditValue & "  " & EndeUhrzeit.Text & " Uhr"

                            .FindControl("Abfahrtsort", True).Text = Startort.Text.ToString
                            .FindControl("Zielort", True).Text = Zielort.Text.ToString
                            .FindControl("Reiseanlass", True).Text = Zweck.Text.ToString

                            ' Amounts are taken from the edit texts and formatted with the named
                            ' "Currency" format.
                            .FindControl("kmBrutto", True).Text = Format(Fahrtkosten.Text, "Currency")
                            .FindControl("VerpflegungBrutto", True).Text = Format(Verpflegung.Text, "Currency")

                            .FindControl("ÜbernachtungBrutto", True).Text = Format(Übernachtung.Text, "Currency")
                            .FindControl("BelegeBrutto", True).Text = Format(Belege.Text, "Currency")

                            .FindControl("Bezeichnung", True).Text = Bezeichnung.Text.ToString

                            .FindControl("ReisekostenBrutto", True).Text = Format(Kosten.Text, "Currency")

                        End With

                        ladebalken.PB1.Position += 1
                        ladebalken.Label1.Text = "Der Reisekostenantrag wird erstellt..."
                        Application.DoEvents()
                    End If

                    'Antrag

                    If rptGesamtausdruck IsNot Nothing Then rptGesamtausdruck.Dispose()
                    ' A new overall report is created on every call, so settings such as the
                    ' watermark do not carry over from an earlier print.
                    rptGesamtausdruck = New ReportGesamtausdruckAntrag

                    Dim strLogo As String
                    With rptGesamtausdruck

                        ' The header logo comes from configuration bytes under
                        ' "FirmendatenFirmenlogo". Any failure here (missing control, missing
                        ' data, unreadable image) is swallowed, and the report continues without
                        ' that logo.
                        Try
                            Dim xPic As DevExpress.XtraReports.UI.XRPictureBox = DirectCast(.FindControl("Logo", True), DevExpress.XtraReports.UI.XRPictureBox)
                            strLogo = "FirmendatenFirmenlogo"
                            Dim bytes() As Byte = getKonfigFirmenDatenLogo(strLogo)
                            Dim logoStream As MemoryStream = New MemoryStream(bytes)
                            logoStream.Seek(0, SeekOrigin.Begin)
                            xPic.Image = Image.FromStream(logoStream)
                        Catch

                        End Try

                        strLogo = Setup.PrintLogo
                        ' The footer logo is set only when the configured file exists. ImageUrl
                        ' stores the path, so the file is read when the report renders.
                        If System.IO.File.Exists(strLogo) Then
                            Dim xPic2 As DevExpress.XtraReports.UI.XRPictureBox = DirectCast(.FindControl("LogoFuß", True), DevExpress.XtraReports.UI.XRPictureBox)
                            xPic2.ImageUrl = strLogo
                        End If

                        .FindControl("Version", True).Text = Setup.ProgName & ", Version " & Application.ProductVersion.ToString

                        If Abrechnung Then
                            ' Places the detail report at the top-left of the overall report so it
                            ' renders as its body.
                            .AntragSubreport.Location = New System.Drawing.Point(0, 0)
                            .AntragSubreport.Visible = True
                            .AntragSubreport.ReportSource = rptAbrechnung
                        Else
                            .AntragSubreport.Visible = False
                        End If

                        ladebalken.PB1.Position += 1
                        ladebalken.Label1.Text = "Der Antrag wird bearbeitet..."
                        Application.DoEvents()

                        ' Keeps the last progress message visible briefly before the window
                        ' closes.
                        System.Threading.Thread.Sleep(150)

                        ladebalken.Close()
                        Dim myctl As DevExpress.XtraReports.UI.XRControl
                        ' FindControl returns Nothing when no control has that name. The Text
                        ' assignment then throws, and the outer Catch reports the error and
                        ' returns False.
                        myctl = .FindControl("lab_firma", True)
                        myctl.Text = getKonfigMandant("FirmendatenFirma") & ", " & getKonfigMandant("FirmendatenOrt")

                        Select Case Druckvorschau
                            Case "Drucken"
                                ' The draft watermark is drawn behind the content. A
                                ' TextTransparency of 230 on the 0 to 255 scale makes it faint, so
                                ' the data stays readable.
                                If Entwurf Then
                                    .Watermark.Text = "ENTWURF"
                                    .Watermark.Font = New Font("Arial", 120, FontStyle.Bold)
                                    .Watermark.TextTransparency = 230
                                    .Watermark.ShowBehind = True
                                End If

                                ' A4 with fixed margins, given in the report's measurement units.
                                .PaperKind = Drawing.Printing.PaperKind.A4
                                .Margins.Left = 80
                                .Margins.Right = 60
                                .Margins.Top = 40
                                .Margins.Bottom = 40
                                PrintPreview.SetPrintPreview(.PrintingSystem)
                                ' Suppresses the prompt about margins lying outside the printer's
                                ' printable area, so the dialog opens directly.
                                .PrintingSystem.ShowMarginsWarning = False

                                .PrintDialog()

                            Case "Vorschau"
                                If Entwurf Then
                                    .Watermark.Text = "ENTWURF"
                                    .Watermark.Font = New Font("Arial", 120, FontStyle.Bold)
                                    .Watermark.TextTransparency = 230
                                    .Watermark.ShowBehind = True
                                End If

                                .PaperKind = Drawing.Printing.PaperKind.A4
                                .Margins.Left = 80
                                .Margins.Right = 60
                                .Margins.Top = 40
                                .Margins.Bottom = 40
                                PrintPreview.SetPrintPreview(.PrintingSystem)
                                ' The preview path applies the same page setup but hands the
                                ' report to PDFReport instead of the print dialog.
                                PDFReport(rptGesamtausdruck)
                        End Select


                    End With

                    Return True
                End If

            End If

        Catch ex As Exception
            ' Closes the progress window first so it does not stay open behind the error message,
            ' which shows the full exception text.
            ladebalken.Close()
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return False
        End Try

    End Function

    Private Sub BarLarge_onlysave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    ''' <summary>
    ''' Sends the request by mail: the record is saved first, and nothing is sent if that save
    ''' fails.
    ''' </summary>
    Private Sub BarLarge_beantragen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_AntragMail.ItemClick
        Try
            If ReiseID = 0 Then

            End If
            If ReiseSpeichern() = False Then Exit Sub

            Dim dtEmpfänger As New DataTable
            dtEmpfänger.Columns.Add("Email")
            dtEmpfänger.Columns.Add("Name")

            Dim Email As String = ""
            Dim repName As String = ""

            ' Candidate recipients are users whose Zugriff_RK contains "ReiGenehmigen" (InStr
            ' returns 0 when absent) or who have the full-access or admin flag. Or evaluates all
            ' three conditions for every row.
            For Each row As DataRow In DBDaten.DSBenutzer.Tables(0).Rows
                If InStr(row("Zugriff_RK"), "ReiGenehmigen") >= 1 Or CBool(row("IstVollzugriff_RK")) Or CBool(row("IstAdmin_RK")) Then
                    Dim newrow As DataRow = dtEmpfänger.NewRow
                    newrow("Email") = row("Email").ToString
                    newrow("Name") = row("Name").ToString
                    dtEmpfänger.Rows.Add(newrow)
                End If
            Next

            ' When there are no candidates or the dialog is cancelled, repName stays empty, and
            ' the mail is still built and passed to EmailKlasse with that empty recipient.
            If dtEmpfänger.Rows.Count > 0 Then
                Dim f As New AuswahlEmpfaenger(dtEmpfänger)
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Despite its name, repName receives the Email column of the row focused in
                    ' the selection grid.
                    repName = f.GridView1.GetRowCellValue(f.GridView1.FocusedRowHandle, f.GridView1.Columns("Email")).ToString
                End If
            End If

            Dim mailsigntext As String = ""
            ' Signature: print name plus Kürzel when a print name is set, otherwise the login
            ' name.
            If UserLog.DruckName.ToString <> "" Then
                mailsigntext = UserLog.DruckName.ToString & " " & UserLog.Kürzel.ToString
            Else
                mailsigntext = UserLog.UserName.ToString
            End If

            Dim mailsubject As String = ""
            Dim mailtext As String = ""

            mailsubject = "Reisekostenantrag für " & Reisender.EditValue.ToString & " - von " & Startort.Text.ToString & " nach " & Zielort.Text.ToString

            Dim sbtext As New Text.StringBuilder
            ' Dates use the current culture's short date format. Line breaks in Zweck are replaced
            ' by spaces so the sentence stays on one line.
            sbtext.Append(Reisender.EditValue.ToString & " beantragt für die Zeit vom " & CDate(BeginnDatum.EditValue).ToShortDateString & " bis " & CDate(EndeDatum.EditValue).ToShortDateString & " eine Reise von" & vbNewLine)
            sbtext.Append(Startort.Text.ToString & " nach " & Zielort.Text.ToString & " wegen " & Replace(Zweck.Text.ToString, vbNewLine, " ") & "." & vbNewLine)
            ' FormatNumber uses two decimals and culture-dependent separators, e.g. a cost of 12.5
            ' becomes "12.50" or "12,50".
            sbtext.Append("Die Reisekosten wurden mit insgesamt " & FormatNumber(Kosten.Text.ToString, 2) & " EUR kalkuliert (davon entfallen auf Fahrtkosten " & FormatNumber(Fahrtkosten.Text.ToString, 2) & " EUR, Verpflegungskosten " & FormatNumber(Verpflegung.Text.ToString, 2) & " EUR, Übernachtung " & FormatNumber(Übernachtung.Text.ToString, 2) & " EUR und Einzelbelege " & FormatNumber(Belege.Text.ToString, 2) & " EUR)." & vbNewLine & vbNewLine)
            sbtext.Append("Hinweise: " & Replace(Bezeichnung.Text.ToString, vbNewLine, " ") & vbNewLine & vbNewLine)
            sbtext.Append("Zur Genehmigung der Reise geben Sie diese bitte im Reisekostenprogramm frei." & vbNewLine & vbNewLine)
            sbtext.Append(mailsigntext)
            mailtext = sbtext.ToString

            Dim mail As New EmailKlasse(repName.ToString, mailsubject.ToString, mailtext.ToString)

            ' The status changes to "beantragt/Mail" only after a successful send, and the second
            ' save persists that status.
            If mail.SendMail Then
                Status.Text = "beantragt/Mail"
                If ReiseSpeichern() Then MainForm.ReisenFüllen()
            End If

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Preview: saves first, then prints with the draft watermark only while the status is still
    ''' "angelegt".
    ''' </summary>
    Private Sub BarLarge_Vorschau_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_Vorschau.ItemClick
        Try
            If ReiseID = 0 Then

            End If
            If ReiseSpeichern() = False Then Exit Sub

            Dim entwurf As Boolean = False
            If Status.Text.ToString = "angelegt" Then
                entwurf = True
            Else
                entwurf = False
            End If

            ' The return value is not used here, because reiseDrucken already shows its own error
            ' message.
            reiseDrucken(True, "Vorschau", entwurf)

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Marks the request as submitted: all required fields must be filled, and otherwise the
    ''' handler stops before changing anything.
    ''' </summary>
    Private Sub BarLarge_abschließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_abschließen.ItemClick
        Try

            If Reisender.EditValue Is Nothing Or BeginnDatum.Text = "" Or EndeDatum.Text = "" Or Startort.Text = "" Or Zielort.Text = "" Or Zweck.Text = "" Then
                XtraMessageBox.Show("Bitte füllen Sie zuerst alle fett markierten Felder aus.")
                Exit Sub
            End If

            Status.Text = "beantragt"
            NameBeantragt.Text = UserLog.UserName.ToString
            ' The timestamp is stored as text in the current culture's date/time format.
            DatumBeantragt.Text = DateTime.Now.ToString
            XtraMessageBox.Show(Me, "Bitte drucken Sie den Antrag jetzt zur Vorlage beim Vorgesetzen aus" & vbCrLf & "oder versenden Sie den Antrag per Mail an den Vorgesetzten!")

            If ReiseSpeichern() Then MainForm.ReisenFüllen()

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the record to "angelegt" and clears both the request and approval name/date fields
    ''' before saving.
    ''' </summary>
    Private Sub BarLarge_zurück_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_zurück.ItemClick
        Try
            Status.Text = "angelegt"
            NameBeantragt.Text = ""
            DatumBeantragt.Text = ""
            NameGenehmigt.Text = ""
            DatumGenehmigt.Text = ""
            If ReiseSpeichern() Then MainForm.ReisenFüllen()

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Approves the request by mailing the requester. The status becomes "genehmigt" only after
    ''' that mail is sent.
    ''' </summary>
    Private Sub BarLarge_genehmigen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLarge_genehmigen.ItemClick

        Try

            'Email an Antragsteller
            Dim Email As String = ""
            ' The requester is found by matching NameBeantragt against the user table. Single
            ' quotes are doubled for DataTable.Select, e.g. ab'c becomes the literal 'ab''c'.
            Dim dr_recv() As DataRow = DBDaten.DSBenutzer.Tables(0).Select("Name = '" & NameBeantragt.Text.ToString.Replace("'", "''") & "'")
            ' When several users share the name, the last matching row's address is used.
            For Each row As DataRow In dr_recv
                Email = row("Email").ToString
            Next
            ' Without a matching user no mail is sent and no field changes; only the message below
            ' is shown.
            If dr_recv.Length > 0 Then
                Dim mailsigntext As String = ""
                If UserLog.DruckName.ToString <> "" Then
                    mailsigntext = UserLog.DruckName.ToString & " " & UserLog.Kürzel.ToString
                Else
                    mailsigntext = UserLog.UserName.ToString
                End If

                Dim mailsubject As String = ""
                Dim mailtext As String = ""

                mailsubject = "Reisekostenantrag für " & Reisender.EditValue.ToString & " - von " & Startort.Text.ToString & " nach " & Zielort.Text.ToString & " wurde genehmigt"

                Dim sbtext As New Text.StringBuilder
                sbtext.Append("Guten Tag," & vbNewLine & vbNewLine)
                sbtext.Append("Sie haben für die Zeit vom " & CDate(BeginnDatum.EditValue).ToShortDateString & " bis " & CDate(EndeDatum.EditValue).ToShortDateString & " eine Reise von" & vbNewLine)
                sbtext.Append(Startort.Text.ToString & " nach " & Zielort.Text.ToString & " wegen " & Replace(Zweck.Text.ToString, vbNewLine, " ") & " beantragt." & vbNewLine)
                sbtext.Append("Die Reisekosten wurden mit insgesamt " & FormatNumber(Kosten.Text.ToString, 2) & " EUR kalkuliert (davon entfallen auf Fahrtkosten " & FormatNumber(Fahrtkosten.Text.ToString, 2) & " EUR, Verpflegungskosten " & FormatNumber(Verpflegung.Text.ToString, 2) & " EUR, Übernachtung " & FormatNumber(Übernachtung.Text.ToString, 2) & " EUR und Einzelbelege " & FormatNumber(Belege.Text.ToString, 2) & " EUR)." & vbNewLine & vbNewLine)
                sbtext.Append("Der Reisekostenantrag wurde GENEHMIGT." & vbNewLine & vbNewLine)
                ' The notes in this mail come from Kommentar, whereas the request mail uses
                ' Bezeichnung.
                sbtext.Append("Hinweise: " & Replace(Kommentar.Text.ToString, vbNewLine, " ") & vbNewLine & vbNewLine)
                sbtext.Append(mailsigntext)
                mailtext = sbtext.ToString

                Dim mail As New EmailKlasse(Email.ToString, mailsubject.ToString, mailtext.ToString)
                ' Approver name and time are recorded and saved only if the mail was sent.
                If mail.SendMail Then
                    Status.Text = "genehmigt"
                    NameGenehmigt.Text = UserLog.UserName.ToString
                    DatumGenehmigt.Text = DateTime.Now.ToString
                    If ReiseSpeichern() Then MainForm.ReisenFüllen()
                End If
            Else
                XtraMessageBox.Show("Die Genehmigung kann nicht gespeichert und versendet werden, da für den Beantrager keine Emailadresse im BBS hinterlegt ist!")
            End If

        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)

        End Try
    End Sub

End Class
