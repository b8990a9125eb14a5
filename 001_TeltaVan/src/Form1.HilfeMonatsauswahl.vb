' Backs Form1's Help ribbon, its master-data and settings dialogs, month navigation,
' travel-request grid actions and month closing. Help actions open addresses taken from Setup, or
' a support mail, through Process.Start. Month buttons step the shared _datumedit field and write
' it back into AuswahlDatum1 as an MM.yyyy string. Grid double-click and the context menu check
' the same three-way access rule before they open or delete a ReiseAntrag. Deleting writes through
' DBDaten.DSAntrag and then refills the list. Handlers with a Try block report exceptions in a
' message box or through DBDaten.Alert instead of rethrowing them.
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Hilfe "

    ''' <summary>
    ''' Three buttons are wired here, including bbiHilfeMenu, which BarButton_hilfe_hilfe_ItemClick
    ''' also handles, so a click on it both opens Info and runs HilfeAnzeigen. Show is modeless, so
    ''' each click creates one more Info window.
    ''' </summary>
    Private Sub BarButton_hilfe_ueber_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHilfeMenu.ItemClick, bbiCopyrightMenu.ItemClick, BarButton_hilfe_ueber.ItemClick
        Dim InfoFormular As Info = New Info
        InfoFormular.Show()
    End Sub

    Private Sub BarButton_hilfe_homepage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHomepage.ItemClick, BarButton_hilfe_homepage.ItemClick
        Try
            ' An empty Homepage skips the launch. Otherwise the tracking ID is appended directly
            ' to the address with no separator, so any query prefix must be part of one of the two
            ' settings.
            If Setup.Homepage = "" Then Exit Sub
            System.Diagnostics.Process.Start(Setup.Homepage & Setup.HomepageTrackingID)
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        Try
            ' A link in the picture's Tag wins over the configured homepage. In this late-bound
            ' comparison a Tag of Nothing equals "", so it falls through to the homepage branch.
            If PictureEdit1.Tag <> "" Then
                System.Diagnostics.Process.Start(PictureEdit1.Tag)
            ElseIf Setup.Homepage <> "" Then
                System.Diagnostics.Process.Start(Setup.Homepage & Setup.HomepageTrackingID)
            End If
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

    Private Sub BarButton_hilfe_hilfe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHilfeMenu.ItemClick, BarButton_hilfe_hilfe.ItemClick
        HilfeAnzeigen()
    End Sub

    Private Sub PictureEdit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit2.Click
        Try
            ' Unlike PictureEdit1 there is no homepage fallback, so an empty Tag does nothing.
            If PictureEdit2.Tag <> "" Then
                System.Diagnostics.Process.Start(PictureEdit2.Tag)
            End If
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try
    End Sub

    Private Sub BarButton_stamm_zielorte_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_zielorte.ItemClick
        Dim zielortFormular As Zielorte = New Zielorte

        ' The dialog result is not evaluated; the handler only waits for the modal window to
        ' close. The Backup, DatenPfad, CheckUpdate and Startorte dialogs below work the same way.
        If zielortFormular.ShowDialog = DialogResult.OK Then

        End If
    End Sub

    Private Sub BarButton_einstell_backup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_einstell_backup.ItemClick
        Dim backupFormular As Backup = New Backup

        If backupFormular.ShowDialog = DialogResult.OK Then

        End If
    End Sub


    Private Sub BarButton_einstell_path_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_einstell_path.ItemClick
        Try


            Dim datenpfadFormular As DatenPfad = New DatenPfad

            If datenpfadFormular.ShowDialog = DialogResult.OK Then

            End If
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

    Private Sub BarButton_hilfe_fachinfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_hilfe_fachinfo.ItemClick
        Try

            ' FachInfo is launched as it stands, without the tracking ID that the homepage
            ' handlers append.
            If Setup.FachInfo = "" Then Exit Sub
            System.Diagnostics.Process.Start(Setup.FachInfo)

        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub
    Private Sub BarButton_hilfe_impressum_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ' The Impressum form is built without arguments, so here the setting only decides
            ' whether the window opens at all.
            If Setup.Impressum <> "" Then
                Dim InfoFormular As Impressum = New Impressum
                InfoFormular.Show()
            End If
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub
    Private Sub BarButton_hilfe_support_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_hilfe_support.ItemClick


        Try
            Dim SupportBody As String
            ' CheckVersionOK stays empty unless the user chooses to send despite pending updates.
            ' In that case it carries a marker line, framed by line breaks, into the mail body.
            Dim CheckVersionOK As String = ""
            Try
                ' A non-empty result from CheckFiles counts as pending updates. Any exception from
                ' the check is swallowed by the inner Catch, so a failing check still lets the
                ' mail go out, just without the marker.
                Dim Diff As String = AutoUpdate.CheckFiles("")

                If Not Diff = "" Then

                    Dim MessageText As String = "Für solvero Reisekosten sind Updates verfügbar!" & vbCrLf
                    MessageText &= "Bitte installieren Sie zunächst die aktuelle Version!" & vbCrLf & vbCrLf
                    MessageText &= "Möchten Sie die Anfrage trotzdem senden?"
                    ' The default button is Button2 (No), so pressing Enter cancels. No leaves the
                    ' whole handler before any mail is built.
                    If XtraMessageBox.Show(MessageText, "Support", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Information, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then


                        CheckVersionOK = vbCrLf & "KEINE AKTUELLE VERSION INSTALLIERT" & vbCrLf & vbCrLf

                    Else
                        Exit Sub

                    End If

                End If

            Catch ex As Exception


            End Try


            ' The body is built as the licence line, then the optional marker, then a blank line,
            ' then the configured SupportBody text.
            SupportBody = "Lizenz: " & ModuleMain.Lizenzversion.ToString
            SupportBody = SupportBody & CheckVersionOK
            SupportBody = SupportBody & vbCrLf & vbCrLf & Setup.SupportBody.ToString

            ' A mailto body cannot hold raw line breaks or reserved characters, so each CRLF becomes
            ' LF and the body is percent-encoded. "Lizenz: X" followed by two breaks becomes "Lizenz%3A%20X%0A%0A".
            SupportBody = Uri.EscapeDataString(Replace(SupportBody, vbCrLf, vbLf))

            ' The subject is escaped on its own. The Support address is inserted unescaped, so it
            ' must already be usable as a mailto recipient.
            System.Diagnostics.Process.Start("mailto:" & Setup.Support & "?subject=" & Uri.EscapeDataString(Setup.SupportSubject.ToString) & "&body=" & SupportBody)

        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)

        End Try

    End Sub

    Private Sub BarButton_hilfe_updates_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_hilfe_updates.ItemClick
        UpdatePruefen()
    End Sub

    ''' <summary>
    ''' Shared by the update button. Errors raised while constructing or showing CheckUpdate are
    ''' shown to the user instead of propagating.
    ''' </summary>
    Private Sub UpdatePruefen()
        Try


            Dim updateFormular As CheckUpdate = New CheckUpdate

            If updateFormular.ShowDialog = DialogResult.OK Then

            End If
        Catch exp As Exception
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

#End Region


#Region "DateEditHandling"

    Private Sub StatusButton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles StatusButton.ItemClick

        ' The toggle's pressed state picks the caption: pressed shows the physical database path,
        ' and released restores the SBText status text.
        If StatusButton.Down = True Then
            StatusText.Caption = Daten.PhysDBPath
        Else
            StatusText.Caption = SBText.ToString
        End If

    End Sub

    'Login-Formular aufrufen
    Private Sub BarButton_Hilfe_Login_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Hilfe_Login.ItemClick, BarButton_Login2.ItemClick
        Try
            ' ConnLog decides whether user management is active. If it is, the login dialog opens
            ' with program selection locked and the cursor in the password field.
            If Daten.ConnLog Then
                Dim Login As LoginApp = New LoginApp(False)
                Login.ProgrammCombo.Enabled = False
                Login.PWD.Focus()
                ' After a successful login the status bar shows the name and Kürzel, and
                ' Form1_Load runs again so the form rebuilds its startup state for the new
                ' session.
                If Login.ShowDialog = DialogResult.OK Then
                    StatusLogin.Caption = UserLog.UserName & " " & UserLog.Kürzel.ToString
                    Form1_Load(Me, System.EventArgs.Empty)
                End If
            Else
                ' Without user management, UserLog is filled with an administrator identity, so
                ' later code reading it sees a logged-in admin. The message box that follows only
                ' informs the user and blocks nothing.
                UserLog.IsLogged = True
                UserLog.UserName = "Administrator"
                UserLog.Kürzel = "[ADM]"
                UserLog.IstAdmin = True
                UserLog.Zugriff = "Vollzugriff"
                XtraMessageBox.Show("Die Benutzersteuerung ist nicht aktiv!")
            End If
        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub RepDateEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim replaceDateEdit As DevExpress.XtraEditors.DateEdit
            ' DirectCast needs the sender to be a DateEdit. Any other sender throws
            ' InvalidCastException, which goes to Alert and leaves _datumedit unchanged.
            replaceDateEdit = DirectCast(sender, DevExpress.XtraEditors.DateEdit)

            ' _datumedit is the anchor that DateMinus and DatePlus step from, so a date picked
            ' here sets the month those buttons move away from.
            _datumedit = replaceDateEdit.DateTime

        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub RepDateEdit1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            Dim replaceDateEdit As DevExpress.XtraEditors.DateEdit
            replaceDateEdit = DirectCast(sender, DevExpress.XtraEditors.DateEdit)
            If e.KeyData = Keys.Enter Then


            End If

        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BarButton_monatminus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_monatminus.ItemClick
        DateMinus()
    End Sub

    Private Sub AuswahlMonatMinus1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AuswahlMonatMinus1.ItemClick
        DateMinus()
    End Sub
    ''' <summary>
    ''' Public, and reached from two ribbon buttons. It moves the shared _datumedit back one month
    ''' and shows the result in AuswahlDatum1.
    ''' </summary>
    Public Sub DateMinus()
        Try



            Dim DatumMinus As Date
            Dim MyStringFilter As String = ""

            Try
                ' AddMonths clamps the day, so day 31 stepped into a 30-day month becomes day 30
                ' and stays 30 on later steps. If AddMonths throws, for example because the result
                ' would fall before the earliest representable date, the fallback is one month
                ' before now.
                DatumMinus = _datumedit.AddMonths(-1)
            Catch
                DatumMinus = DateTime.Now.AddMonths(-1)
            End Try
            _datumedit = DatumMinus
            AuswahlDatum1.Edit.Appearance.BackColor = System.Drawing.Color.White
            MyStringFilter = " and (DatumAuftragerteilt >= '01." & Format(DatumMinus, "MM.yyyy") & " 00:00:00' and DatumAuftragerteilt <= '" & DateTime.DaysInMonth(DatumMinus.Year, DatumMinus.Month) & "." & Format(DatumMinus, "MM.yyyy") & " 23:59:59') "

            ' Only month and year reach the editor, as an "MM.yyyy" string; the day part stays in
            ' _datumedit but is never shown.
            AuswahlDatum1.EditValue = Format(DatumMinus, "MM.yyyy")
        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub BarButton_monatplus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_monatplus.ItemClick
        DatePlus()
    End Sub

    Private Sub AuswahlMonatPlus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AuswahlMonatPlus.ItemClick
        DatePlus()
    End Sub
    ''' <summary>
    ''' Mirror of DateMinus, stepping one month forward from _datumedit and showing the result the
    ''' same way.
    ''' </summary>
    Public Sub DatePlus()
        Try


            Dim DatumPlus As Date
            Dim MyStringFilter As String = ""

            Try
                ' The same day clamping applies going forward. A result past the largest
                ' representable date makes AddMonths throw, and the fallback is one month after
                ' now.
                DatumPlus = _datumedit.AddMonths(1)
            Catch
                DatumPlus = DateTime.Now.AddMonths(1)
            End Try
            _datumedit = DatumPlus
            AuswahlDatum1.Edit.Appearance.BackColor = System.Drawing.Color.White
            MyStringFilter = " and (DatumAuftragerteilt >= '01." & Format(DatumPlus, "MM.yyyy") & " 00:00:00' and DatumAuftragerteilt <= '" & DateTime.DaysInMonth(DatumPlus.Year, DatumPlus.Month) & "." & Format(DatumPlus, "MM.yyyy") & " 23:59:59') "

            AuswahlDatum1.EditValue = Format(DatumPlus, "MM.yyyy")
        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub BarButton_heute_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_heute.ItemClick
        DateHeute()
    End Sub

    Private Sub AuswahlHeute1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AuswahlHeute1.ItemClick
        DateHeute()
    End Sub
    ''' <summary>
    ''' Resets the month selection to the current month, independent of the previous value of
    ''' _datumedit.
    ''' </summary>
    Public Sub DateHeute()

        Try

            Dim DatumHeute As Date
            Dim MyStringFilter As String = ""


            ' ToShortDateString yields a string that is converted back to Date under the current
            ' culture. This drops the time of day, so _datumedit becomes today at midnight.
            DatumHeute = DateTime.Now.ToShortDateString

            _datumedit = DatumHeute
            AuswahlDatum1.Edit.Appearance.BackColor = System.Drawing.Color.White
            MyStringFilter = " and (DatumAuftragerteilt >= '01." & Format(DatumHeute, "MM.yyyy") & " 00:00:00' and DatumAuftragerteilt <= '" & DateTime.DaysInMonth(DatumHeute.Year, DatumHeute.Month) & "." & Format(DatumHeute, "MM.yyyy") & " 23:59:59') "

            AuswahlDatum1.EditValue = Format(DatumHeute, "MM.yyyy")

        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BarButton_allemonate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_allemonate.ItemClick
        Try
            ' Clearing EditValue removes the month selection. _datumedit is kept, so the next plus
            ' or minus step continues from the last chosen month, not from today.
            AuswahlDatum1.EditValue = Nothing

        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub AuswahlAlleMonate1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AuswahlAlleMonate1.ItemClick
        Try
            ' Same effect as the other all-months button, reached from the second button set.
            AuswahlDatum1.EditValue = Nothing

        Catch exp As Exception
            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

#End Region

    Private Sub GridView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView2.DoubleClick
        Try
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView2
            With grid
                ' In VB, True converts to -1, so IsGroupRow(...) = -1 holds only on group rows and
                ' Not excludes them. And does not short-circuit, so both tests always run; the
                ' row-count test keeps an empty grid from opening anything.
                If Not .IsGroupRow(.FocusedRowHandle) = -1 And .DataRowCount > 0 Then

                    ' FocRHAntrag is set before the access check, so it changes even when access
                    ' is then refused.
                    FocRHAntrag = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                    ' Owner is matched name by name (its entries end with ", "). An empty
                    ' Reisender matches the empty last entry, which counts as owned. Access is granted if the traveller is in Owner, or the user has the
                    ' ReiGenehmigen right, or the row is the user's own Reisender.
                    If Array.IndexOf(Split(UserLog.Owner.ToString(), ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString) < 0 Then
                        If DBDaten.CheckZugriff("ReiGenehmigen") = False Then
                            If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString <> UserLog.Reisender.ToString Then
                                XtraMessageBox.Show(Me, "Für diesen Reisekostenantrag haben Sie keine Berechtigung!")
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The ReiseID is read again for the constructor. The dialog result is ignored
                    ' and the grid is not refreshed here.
                    Dim UpdateFormular As ReiseAntrag = New ReiseAntrag(CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID")))
                    If UpdateFormular.ShowDialog = DialogResult.OK Then
                    End If

                End If
            End With
        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
#Region "RMenu"
    Private Sub Cont_antrag_öffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_antrag_öffnen.Click

        Try
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView2
            With grid
                ' The same three-way access rule as on double-click, checked after the
                ' group-row test.
                If Not .IsGroupRow(.FocusedRowHandle) = -1 And .DataRowCount > 0 Then
                    If Array.IndexOf(Split(UserLog.Owner.ToString(), ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString) < 0 Then
                        If DBDaten.CheckZugriff("ReiGenehmigen") = False Then
                            If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString <> UserLog.Reisender.ToString Then
                                XtraMessageBox.Show(Me, "Für diesen Reisekostenantrag haben Sie keine Berechtigung!")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Here the focused ID is stored only after access has passed, unlike in the
                    ' double-click and delete handlers.
                    FocRHAntrag = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                    Dim UpdateFormular As ReiseAntrag = New ReiseAntrag(CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID")))
                    If UpdateFormular.ShowDialog = DialogResult.OK Then
                    End If

                End If
            End With
        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try


    End Sub

    Private Sub Cont_antrag_löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cont_antrag_löschen.Click
        Dim removeRows As DataRow
        Try
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView2
            With grid
                If Not .IsGroupRow(.FocusedRowHandle) = -1 And .DataRowCount > 0 Then
                    ' As on double-click, FocRHAntrag is stored before the access rule runs.
                    FocRHAntrag = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                    If Array.IndexOf(Split(UserLog.Owner.ToString(), ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString) < 0 Then
                        If DBDaten.CheckZugriff("ReiGenehmigen") = False Then
                            If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString <> UserLog.Reisender.ToString Then
                                XtraMessageBox.Show(Me, "Für diesen Reisekostenantrag haben Sie keine Berechtigung!")
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Cancel leaves the dataset untouched; only OK marks rows for deletion.
                    If XtraMessageBox.Show(Me, "Möchten Sie den ausgewählten Reiseantrag wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.OKCancel) = DialogResult.OK Then

                        ' Every row of table 0 with this ID is marked Deleted in the local
                        ' dataset. Nothing reaches the database until Update_DSAntrag runs, and
                        ' ReisenFüllen then reloads the grid. An ID that matches no rows deletes
                        ' nothing but still runs the update and the refill.
                        Dim ReiseRows As DataRow() = DBDaten.DSAntrag.Tables(0).Select("Reiseid = " & CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID")))
                        For Each removeRows In ReiseRows
                            removeRows.Delete()
                        Next

                        DBDaten.Update_DSAntrag(True)

                        ReisenFüllen()
                    End If

                End If
            End With
        Catch exp As Exception

            ' Unlike the neighbouring handlers, this one shows failures in a message box rather
            ' than passing them to DBDaten.Alert.
            XtraMessageBox.Show(Me, exp.ToString, exp.Source)
        End Try

    End Sub

    Private Sub GridView2_ShowGridMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.GridMenuEventArgs) Handles GridView2.ShowGridMenu
        Dim groupView As DevExpress.XtraGrid.Views.Grid.GridView
        Try
            groupView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim hit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = groupView.CalcHitInfo(e.Point)
            Dim g As Integer

            ' With exactly one row selected, the loop runs once and unselects it, so the
            ' right-clicked row becomes the only selection. With several rows selected, they stay
            ' selected and the clicked row is added.
            If groupView.SelectedRowsCount = 1 Then
                For g = 0 To groupView.SelectedRowsCount - 1
                    groupView.UnselectRow(groupView.GetSelectedRows(g))
                Next
            End If

            ' A right-click on a row focuses and selects that row before the menu opens, so the
            ' menu handlers, which read FocusedRowHandle, act on it. A click outside any row hides
            ' the menu.
            If hit.InRow Then
                groupView.FocusedRowHandle = hit.RowHandle
                groupView.SelectRow(groupView.FocusedRowHandle)
                Me.ContextMenuStrip1.Show()
            Else

                Me.ContextMenuStrip1.Hide()

            End If
        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub
#End Region

    Private Sub cont_antrag_neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cont_antrag_neu.Click
        Try
            ' ID 0 is passed where the open handlers pass an existing ReiseID. The list is not
            ' refilled after the dialog closes.
            Dim UpdateFormular As ReiseAntrag = New ReiseAntrag(0)
            If UpdateFormular.ShowDialog = DialogResult.OK Then
            End If

        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try


    End Sub

#Region "Monatsabschluss"

    Private Sub BarButton_Mo_ausführen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Mo_ausführen.ItemClick
        MoAbschluss()
    End Sub

    Private Sub MoAbschluss()
        Try


            ' MonatSperren is built with 0 here and with 1 from the reset button; the constructor
            ' argument is the only difference between the two calls.
            Dim monatSperrenFormular As MonatSperren = New MonatSperren(0)
            If monatSperrenFormular.ShowDialog = DialogResult.OK Then

            End If

            ' SetAbschlussText runs whatever the dialog returned, so the closing text is refreshed
            ' even after the user cancels.
            SetAbschlussText()
        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub BarButton_Mo_zurücksetzen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Mo_zurücksetzen.ItemClick
        Try


            Dim monatSperrenFormular As MonatSperren = New MonatSperren(1)
            If monatSperrenFormular.ShowDialog = DialogResult.OK Then

            End If

            ' As with MoAbschluss, the closing text is refreshed after the reset dialog regardless
            ' of its result.
            SetAbschlussText()
        Catch exp As Exception

            DBDaten.Alert(exp.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

#End Region


    Private Sub BarButton_stamm_startorte_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_startorte.ItemClick
        Dim startortFormular As Startorte = New Startorte

        If startortFormular.ShowDialog = DialogResult.OK Then

        End If
    End Sub
End Class
