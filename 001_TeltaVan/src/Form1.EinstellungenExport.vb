' Handles the ribbon and keyboard commands of the main form for dialogs, printing and opening
' trips, plus exporting and importing master data through a separate database file. The trip
' commands share one pattern: confirm that GridView1 has a focused data row, store its ReiseID in
' FocRH, build a Reisen form with a set of flags, and show it modally; any exception becomes the
' "Bitte wählen Sie eine Reise aus!" message. Export first creates the target file, then copies
' tables into it with Jet "SELECT INTO ... IN". Import checks the file's DBVersion against
' gl_dbVersion and asks for confirmation. It then replaces local tables by deleting and
' re-inserting rows from the file, and finally rebuilds the data sets and reruns Form1_Load.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Saves the current month and employee selection before opening the Kontierung dialog;
    ''' Monatsuebersicht repeats the same steps for its own dialog.
    ''' </summary>
    Private Sub KontierungOeffnen()
        Dim dlg As New Kontierung
        Dim Result As DialogResult
        Dim internalVar As String, internalVar2 As String

        ' The month is stored as "MM.yyyy", so a date in March is saved as "03." plus the
        ' four-digit year. The empty Catch swallows conversion or storage errors so the dialog
        ' still opens.
        Try
            internalVar = "LetzterMonat"
            internalVar2 = Format(CDate(AuswahlDatum1.EditValue), "MM.yyyy")
            setKonfigMandant(internalVar, internalVar2)
        Catch
        End Try

        ' The caption is written back from internalVar2 after the call, which only changes the
        ' button if setKonfigMandant alters that argument. Errors here are swallowed as well.
        Try
            internalVar = "LetzterMitarbeiter"
            With bbiReisendeAusw
                internalVar2 = .Caption
                setKonfigMandant(internalVar, internalVar2)
                .Caption = internalVar2
            End With
        Catch
        End Try

        ' Runs after both settings are written and before the dialog is shown.
        DBDaten.Update_DSEinstellungen(True)

        ' The OK branch is empty, so the result has no effect and the dialog is disposed either
        ' way.
        Result = dlg.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
        End If
        dlg.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the look-and-feel dialog modally; the result is ignored. The button's visibility is
    ''' switched on by the Ctrl+Shift+Alt+S shortcut in Form1_KeyDown.
    ''' </summary>
    Private Sub BarButton_Einstell_design_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_design.ItemClick
        Dim dlg As New LookandFeel
        Dim Result As DialogResult

        Result = dlg.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
        End If
        dlg.Dispose()
    End Sub

    Private Sub BarButton_Einstell_desktop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_desktop.ItemClick
        Try
            ' The shortcut is named after _RKDB and points to Reisekosten6.exe in InstallDir.
            ' Spaces in both arguments become "[]" so the single space between them is the only
            ' separator, e.g. "Firma A" is passed as "Firma[]A". Any failure shows the full
            ' exception text.
            CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\" & _RKDB.ToString & ".lnk", InstallDir & "\Reisekosten6.exe", Replace(_RKDB.ToString, " ", "[]") & " " & Replace(PhysDBPath, " ", "[]"), "", "")
            XtraMessageBox.Show("Der DesktopIcon für die Firma " & _RKDB.ToString & " wurde angelegt!")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#Region "Übernahme aus früherer Version"
    Private Sub BarButton_Rei_printone_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_printone.ItemClick
        DirektDruck()
    End Sub

    ''' <summary>
    ''' Both print buttons, and Ctrl+P in Form1_KeyDown, go through PrintReisen and its options
    ''' dialog.
    ''' </summary>
    Private Sub BarLargeButton_print_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_print.ItemClick
        PrintReisen()
    End Sub

    Private Sub BarLargeButton_print2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_print2.ItemClick
        PrintReisen()
    End Sub

    Private Sub BarButton_Rei_print_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_print.ItemClick
        VorschauAlle()
    End Sub

    ''' <summary>
    ''' Opens the focused trip with constructor flags (True, False, False) but leaves the _p_ print
    ''' flags unset, unlike VorschauAlle, which uses the same flags.
    ''' </summary>
    Private Sub BarLargeButton_PrintAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_PrintAll.ItemClick
        With GridView1
            Try
                ' VB's And does not short-circuit, so IsGroupRow is evaluated even when
                ' DataRowCount is 0. A group row or an empty grid just does nothing, while an
                ' exception leads to the message below.
                If Not CBool(.IsGroupRow(.FocusedRowHandle)) And .DataRowCount > 0 Then
                    FocRH = .GetRowCellValue(.FocusedRowHandle, "ReiseID")

                    ReiseForm = New Reisen(.GetRowCellValue(.FocusedRowHandle, "ReiseID"), True, False, False)

                    ReiseForm.ShowDialog()
                End If
            Catch
                XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
            End Try
        End With
    End Sub

    Private Sub BarLargeButton_PrintAll2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_PrintAll2.ItemClick
        VorschauAlle()
    End Sub

    ''' <summary>
    ''' Opens the focused trip with every _p_ print flag set to True, including _p_preview, so no
    ''' options dialog is involved.
    ''' </summary>
    Private Sub VorschauAlle()
        With GridView1
            Try
                If Not CBool(.IsGroupRow(.FocusedRowHandle)) And .DataRowCount > 0 Then
                    FocRH = .GetRowCellValue(.FocusedRowHandle, "ReiseID")

                    ReiseForm = New Reisen(.GetRowCellValue(.FocusedRowHandle, "ReiseID"), True, False, False)
                    ReiseForm._p_abrechnung = True
                    ReiseForm._p_einzel = True
                    ReiseForm._p_lohnsteuer = True
                    ReiseForm._p_tätigkeit = True
                    ReiseForm._p_preview = True
                    ReiseForm.ShowDialog()
                End If
            Catch
                XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Asks for print options in ReisenDrucken first; the Reisen form is created only if that
    ''' dialog returns OK.
    ''' </summary>
    Private Sub PrintReisen()
        With GridView1
            Try
                If Not CBool(.IsGroupRow(.FocusedRowHandle)) And .DataRowCount > 0 Then
                    FocRH = .GetRowCellValue(.FocusedRowHandle, "ReiseID")
                    Dim dlg As New ReisenDrucken
                    ' Seeds the dialog with the trip's Tätigkeitsbericht value before it is shown.
                    dlg._tätigkeit = .GetRowCellValue(.FocusedRowHandle, "Tätigkeitsbericht")
                    Dim Result As DialogResult
                    Result = dlg.ShowDialog
                    If Result = Windows.Forms.DialogResult.OK Then

                        ' Uses constructor flags (False, True, False) and copies each checkbox
                        ' state and _p_preview from the dialog onto the new form.
                        ReiseForm = New Reisen(.GetRowCellValue(.FocusedRowHandle, "ReiseID"), False, True, False)
                        ReiseForm._p_abrechnung = dlg.Abrechnung.Checked
                        ReiseForm._p_einzel = dlg.Einzeldarstellung.Checked
                        ReiseForm._p_lohnsteuer = dlg.Lohnsteuerbericht.Checked
                        ReiseForm._p_tätigkeit = dlg.Tätigkeitsbericht.Checked
                        ReiseForm._p_preview = dlg._p_preview
                        ReiseForm.ShowDialog()

                    End If
                    ' Disposed whether or not the user confirmed; an exception before this line
                    ' skips it and shows the catch message instead.
                    dlg.Dispose()

                End If
            Catch
                XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
            End Try
        End With
    End Sub

    Private Sub BarLargeButton_Open_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_Open.ItemClick
        Call OpenReise(False)
    End Sub

    Private Sub BarLargeButton_Open2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_Open2.ItemClick
        Call OpenReise(False)
    End Sub

    ''' <summary>
    ''' Returns True only when the Reisen form was shown. It returns False for a group row, an empty
    ''' grid, a denied access check or any exception. bCopy is passed through as the fourth
    ''' constructor flag; both button handlers pass False and ignore the result.
    ''' </summary>
    Private Function OpenReise(Optional ByVal bCopy As Boolean = False) As Boolean
        With GridView1
            Try
                If Not CBool(.IsGroupRow(.FocusedRowHandle)) And .DataRowCount > 0 Then
                    FocRH = .GetRowCellValue(.FocusedRowHandle, "ReiseID")


                    'Zugriffrechte prüfen
                    If ConnLog Then
                        ' Access rule, checked only when ConnLog is set. The user may open the
                        ' trip if the traveller's name is one of the names listed in UserLog.Owner,
                        ' or if the user has the ReiGenehmigen
                        ' right, or if the traveller is the user's own Reisender.
                        If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString) < 0 Then
                            ' Access is denied only when all three tests fail. Names are compared
                            ' exactly, and Owner is split only on comma plus space, so an Owner of
                            ' "A, B" admits "A" and "B" while "A,B" counts as one name.
                            If Not DBDaten.CheckZugriff("ReiGenehmigen") Then
                                If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString <> UserLog.Reisender.ToString Then
                                    XtraMessageBox.Show(Me, "Für diese Reisekostenabrechnung haben Sie keine Berechtigung!")
                                    Return False
                                End If
                            End If
                        End If
                    End If


                    ' Reached when ConnLog is off or one of the access tests passed.
                    ReiseForm = New Reisen(.GetRowCellValue(.FocusedRowHandle, "ReiseID"), False, False, bCopy)

                    ReiseForm.ShowDialog()

                    Return True
                End If
                ' Reached for a group row or an empty grid; no message is shown in that case.
                Return False
            Catch
                XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
                Return False
            End Try
        End With
    End Function
#End Region

    Private Sub BarButton_Extras_ueber_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Extras_ueber.ItemClick
        Monatsuebersicht()
    End Sub

    ''' <summary>
    ''' Persists the same "LetzterMonat" and "LetzterMitarbeiter" settings as KontierungOeffnen,
    ''' refreshes the settings data set, then shows the monthly overview modally.
    ''' </summary>
    Private Sub Monatsuebersicht()
        Dim dlg As New Monatsübersicht
        Dim Result As DialogResult, internalVar As String, internalVar2 As String

        Try
            internalVar = "LetzterMonat"
            internalVar2 = Format(CDate(AuswahlDatum1.EditValue), "MM.yyyy")
            setKonfigMandant(internalVar, internalVar2)
        Catch
        End Try

        Try
            internalVar = "LetzterMitarbeiter"
            With bbiReisendeAusw
                internalVar2 = .Caption
                setKonfigMandant(internalVar, internalVar2)
                .Caption = internalVar2
            End With
        Catch
        End Try

        DBDaten.Update_DSEinstellungen(True)

        Result = dlg.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
        End If
        dlg.Dispose()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData must equal the exact combination, so Ctrl+Shift+P does not trigger printing.
        If e.KeyData = (Keys.P Or Keys.Control) Then
            Call PrintReisen()
        End If
        ' Enter opens the focused trip with flags (False, False, False) and the same row checks
        ' and error message as the other trip commands.
        If e.KeyData = Keys.Enter Then
            With GridView1
                Try
                    If Not CBool(.IsGroupRow(.FocusedRowHandle)) And .DataRowCount > 0 Then
                        FocRH = .GetRowCellValue(.FocusedRowHandle, "ReiseID")

                        ReiseForm = New Reisen(.GetRowCellValue(.FocusedRowHandle, "ReiseID"), False, False, False)

                        ReiseForm.ShowDialog()
                    End If
                Catch
                    XtraMessageBox.Show(Me, "Bitte wählen Sie eine Reise aus!")
                End Try
            End With
        End If
        ' Ctrl+Shift+Alt+S makes the otherwise hidden design button permanently visible for this
        ' session.
        If e.KeyData = (Keys.S Or Keys.Shift Or Keys.Control Or Keys.Alt) Then
            BarButton_Einstell_design.Visibility = BarItemVisibility.Always
        End If
        If e.KeyData = Keys.F1 Then
            Call HilfeAnzeigen()
        End If
    End Sub

    Private Sub BarButton_Einstell_export_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_export.ItemClick
        Try
            ' strDBPasswort holds the chosen file path and is embedded in double quotes in every
            ' statement below.
            Dim dlg As New SaveFileDialog, strDBPasswort As String
            dlg.Filter = "Einstellungen Exportformat (*.rke)|*.rke"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True
            If dlg.ShowDialog() = DialogResult.OK Then
                strDBPasswort = dlg.FileName
                ' The target database must exist before the SELECT INTO ... IN statements can
                ' create tables in it.
                ReiseExportFTP.createNewDatabase(strDBPasswort)


                ' Only Einstellungen rows starting with Firmendaten, Version, Benutzersystem or
                ' RKAntragsverfahren are exported. Every other table is copied whole, including
                ' Optionen, which the import later reads for DBVersion.
                sqlExecute("SELECT * INTO Einstellungen IN """ & strDBPasswort & """ FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' or Einstellung like 'Version%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)
                sqlExecute("SELECT * INTO Optionen IN """ & strDBPasswort & """ FROM Optionen", ConnReisen)
                sqlExecute("SELECT * INTO Belegarten IN """ & strDBPasswort & """ FROM Belegarten", ConnReisen)
                sqlExecute("SELECT * INTO Kontierungsdaten IN """ & strDBPasswort & """ FROM Kontierungsdaten", ConnReisen)
                sqlExecute("SELECT * INTO Mitarbeiter IN """ & strDBPasswort & """ FROM Mitarbeiter", ConnReisen)
                sqlExecute("SELECT * INTO Fahrzeuge IN """ & strDBPasswort & """ FROM Fahrzeuge", ConnReisen)
                sqlExecute("SELECT * INTO Zahlungsarten IN """ & strDBPasswort & """ FROM Zahlungsarten", ConnReisen)


                sqlExecute("SELECT * INTO ÜbernachtungFI IN """ & strDBPasswort & """ FROM ÜbernachtungFI", ConnReisen)
                sqlExecute("SELECT * INTO VerpflegungFI IN """ & strDBPasswort & """ FROM VerpflegungFI", ConnReisen)
                sqlExecute("SELECT * INTO FahrtkostenpauschalenFI IN """ & strDBPasswort & """ FROM FahrtkostenpauschalenFI", ConnReisen)

                sqlExecute("SELECT * INTO Zielorte IN """ & strDBPasswort & """ FROM Zielorte", ConnReisen)
                sqlExecute("SELECT * INTO Startorte IN """ & strDBPasswort & """ FROM Startorte", ConnReisen)
                sqlExecute("SELECT * INTO Passtabelle IN """ & strDBPasswort & """ FROM Passtabelle", ConnReisen)
                sqlExecute("SELECT * INTO Entfernungen IN """ & strDBPasswort & """ FROM Entfernungen", ConnReisen)

                sqlExecute("SELECT * INTO Waehrung IN """ & strDBPasswort & """ FROM Waehrung", ConnReisen)
                sqlExecute("SELECT * INTO Tageskurse IN """ & strDBPasswort & """ FROM Tageskurse", ConnReisen)


                sqlExecute("SELECT * INTO Kost1 IN """ & strDBPasswort & """ FROM Kost1", ConnReisen)
                sqlExecute("SELECT * INTO Kost2 IN """ & strDBPasswort & """ FROM Kost2", ConnReisen)
                ' Statements run one after another, so an exception part-way shows the error and
                ' leaves the file with only the tables copied so far.
                XtraMessageBox.Show(Me, "Einstellungen erfolgreich exportiert.")
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves DBRKExportImport as Nothing. VB's string comparison treats Nothing
    ''' as equal to "", so the Exit Sub below ends the import.
    ''' </summary>
    Private Sub BarButton_Einstell_import_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_import.ItemClick
        Try
            Dim dlg2 As New OpenFileDialog, DBRKExportImport As String
            dlg2.Filter = "Exportierte Einstellungen (*.rke)|*.rke"
            dlg2.FilterIndex = 2
            dlg2.RestoreDirectory = True
            If dlg2.ShowDialog() = DialogResult.OK Then
                DBRKExportImport = dlg2.FileName
            End If
            If DBRKExportImport = "" Then Exit Sub

            Dim strTemp As String, strTempPW As String, strTempH As String
            Dim dsTemp As DataSet
            Dim dadTemp As OleDbDataAdapter
            Dim connTemp As OleDbConnection

            strTemp = "Provider=" & DBProvider & ";Data Source="
            strTempH = DBRKExportImport.ToString
            ' A database password is added only when the path ends exactly in ".rkn"
            ' (case-sensitive); a path ending in ".rke" gets no password part.
            If Strings.Right(DBRKExportImport, 4) = ".rkn" Then
                strTempPW = ";Jet OLEDB:Database Password=" & Passwort
            Else
                strTempPW = ""
            End If
            Dim connectionstring As String
            connectionstring = strTemp & strTempH & strTempPW

            connTemp = New System.Data.OleDb.OleDbConnection(connectionstring)
            ' Reads Optionen from the import file only for the version check; Optionen itself is
            ' never deleted or imported locally.
            dadTemp = New OleDbDataAdapter("SELECT * FROM Optionen", connTemp)
            dsTemp = New DataSet
            dsTemp.Clear()
            ' Finally closes the connection even if Fill throws; the exception then reaches the
            ' outer Catch, and nothing local has changed yet.
            Try
                connTemp.Open()
                dadTemp.Fill(dsTemp)
            Finally
                connTemp.Close()
            End Try

            ' Takes DBVersion from the first row only; a file whose Optionen table is empty is
            ' rejected.
            If dsTemp.Tables(0).Rows.Count > 0 Then
                strTempH = dsTemp.Tables(0).Rows(0).Item("DBVersion").ToString

            Else
                XtraMessageBox.Show("Es wurden keine Versionsinformationen gefunden." & vbCrLf & "Ein Import ist nur möglich, wenn die Importdatei Versionsinformationen enthält.")
                Exit Sub
            End If
            ' Versions must match as exact strings, or the import stops before any local table is
            ' touched.
            If gl_dbVersion <> strTempH Then
                XtraMessageBox.Show("Die gewählten Einstellungen wurden mit einer anderen Version der Reisekostenabrechnung erstellt." & vbCrLf & "Der Import wird abgebrochen.")
                Exit Sub
            End If

            If XtraMessageBox.Show(Me, "Möchten Sie den Import jetzt starten?", "Aktion bestätigen", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If

            ' Past the confirmation, deletes run before inserts with no enclosing transaction, so
            ' a failing insert leaves its table emptied and shows the exception. Version rows in
            ' Einstellungen are not deleted, so the local version entries stay.
            sqlExecute("DELETE * FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)
            sqlExecute("DELETE * FROM Belegarten", ConnReisen)
            sqlExecute("DELETE * FROM Kontierungsdaten", ConnReisen)
            sqlExecute("DELETE * FROM Mitarbeiter", ConnReisen)
            sqlExecute("DELETE * FROM Fahrzeuge", ConnReisen)
            sqlExecute("DELETE * FROM Zahlungsarten", ConnReisen)

            sqlExecute("DELETE * FROM ÜbernachtungFI", ConnReisen)
            sqlExecute("DELETE * FROM VerpflegungFI", ConnReisen)
            sqlExecute("DELETE * FROM FahrtkostenpauschalenFI", ConnReisen)

            sqlExecute("DELETE * FROM Waehrung", ConnReisen)
            sqlExecute("DELETE * FROM Tageskurse", ConnReisen)


            sqlExecute("DELETE * FROM Kost1", ConnReisen)
            sqlExecute("DELETE * FROM Kost2", ConnReisen)

            ' Uses the same three Einstellungen prefixes as the delete above, so Version rows from
            ' the file are not inserted and cannot duplicate the local ones.
            sqlExecute("INSERT INTO Einstellungen SELECT * FROM Einstellungen IN """ & DBRKExportImport & """ WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)
            sqlExecute("INSERT INTO Belegarten SELECT * FROM Belegarten IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Kontierungsdaten SELECT * FROM Kontierungsdaten IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Fahrzeuge SELECT * FROM Fahrzeuge IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Mitarbeiter SELECT * FROM Mitarbeiter IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Zahlungsarten SELECT * FROM Zahlungsarten IN """ & DBRKExportImport & """", ConnReisen)

            sqlExecute("INSERT INTO ÜbernachtungFI SELECT * FROM ÜbernachtungFI IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO VerpflegungFI SELECT * FROM VerpflegungFI IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO FahrtkostenpauschalenFI SELECT * FROM FahrtkostenpauschalenFI IN """ & DBRKExportImport & """", ConnReisen)

            sqlExecute("INSERT INTO Waehrung SELECT * FROM Waehrung IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Tageskurse SELECT * FROM Tageskurse IN """ & DBRKExportImport & """", ConnReisen)

            sqlExecute("INSERT INTO Kost1 SELECT * FROM Kost1 IN """ & DBRKExportImport & """", ConnReisen)
            sqlExecute("INSERT INTO Kost2 SELECT * FROM Kost2 IN """ & DBRKExportImport & """", ConnReisen)

            ' Zielorte, Startorte, Passtabelle and Entfernungen are replaced only if they can be
            ' read from the import file. If the probe throws (for example, the table is absent),
            ' the flag stays False and the local table is left as it is.
            Dim blZie As Boolean = False
            Try
                dadTemp = New OleDbDataAdapter("SELECT * FROM Zielorte", connTemp)
                dsTemp.Clear()
                connTemp.Open()
                dadTemp.Fill(dsTemp)
                connTemp.Close()
                ' dsTemp.Clear removes rows but keeps the table created by the first Fill, so
                ' Tables.Count is already above zero here. The flag therefore ends False only when
                ' opening or filling throws.
                If dsTemp.Tables.Count > 0 Then
                    blZie = True
                Else
                    blZie = False
                    Exit Try
                End If
            Catch ex As Exception
                connTemp.Close()
                blZie = False
            End Try
            If blZie Then
                sqlExecute("DELETE * FROM Zielorte", ConnReisen)
                ' Pauses 50 ms between clearing and refilling the table; the same pause is used
                ' for each of the four optional tables.
                System.Threading.Thread.Sleep(50)
                sqlExecute("INSERT INTO Zielorte SELECT * FROM Zielorte IN """ & DBRKExportImport & """", ConnReisen)
            End If

            Dim blSta As Boolean = False
            Try
                dadTemp = New OleDbDataAdapter("SELECT * FROM Startorte", connTemp)
                dsTemp.Clear()
                connTemp.Open()
                dadTemp.Fill(dsTemp)
                connTemp.Close()
                If dsTemp.Tables.Count > 0 Then
                    blSta = True
                Else
                    blSta = False
                    Exit Try
                End If
            Catch ex As Exception
                connTemp.Close()
                blSta = False
            End Try
            If blSta Then
                sqlExecute("DELETE * FROM Startorte", ConnReisen)
                System.Threading.Thread.Sleep(50)
                sqlExecute("INSERT INTO Startorte SELECT * FROM Startorte IN """ & DBRKExportImport & """", ConnReisen)
            End If

            ' Same probe-then-replace step as for Zielorte, here for Passtabelle.
            Dim blPa As Boolean = False
            Try
                dadTemp = New OleDbDataAdapter("SELECT * FROM Passtabelle", connTemp)
                dsTemp.Clear()
                connTemp.Open()
                dadTemp.Fill(dsTemp)
                connTemp.Close()
                If dsTemp.Tables.Count > 0 Then
                    blPa = True
                Else
                    blPa = False
                    Exit Try
                End If
            Catch ex As Exception
                connTemp.Close()
                blPa = False
            End Try
            If blPa Then
                sqlExecute("DELETE * FROM Passtabelle", ConnReisen)
                System.Threading.Thread.Sleep(50)
                sqlExecute("INSERT INTO Passtabelle SELECT * FROM Passtabelle IN """ & DBRKExportImport & """", ConnReisen)
            End If

            ' Last optional table, handled the same way as Zielorte.
            Dim blEnt As Boolean = False
            Try
                dadTemp = New OleDbDataAdapter("SELECT * FROM Entfernungen", connTemp)
                dsTemp.Clear()
                connTemp.Open()
                dadTemp.Fill(dsTemp)
                connTemp.Close()
                If dsTemp.Tables.Count > 0 Then
                    blEnt = True
                Else
                    blEnt = False
                    Exit Try
                End If
            Catch ex As Exception
                connTemp.Close()
                blEnt = False
            End Try
            If blEnt Then
                sqlExecute("DELETE * FROM Entfernungen", ConnReisen)
                System.Threading.Thread.Sleep(50)
                sqlExecute("INSERT INTO Entfernungen SELECT * FROM Entfernungen IN """ & DBRKExportImport & """", ConnReisen)
            End If


            XtraMessageBox.Show(Me, "Einstellungen erfolgreich importiert.")
            ' Rebuilds the data sets from the updated tables, then reruns the form's load handler
            ' so the UI reflects the imported data.
            DBDaten.CreateDataSets()
            Call Form1_Load(Me, EventArgs.Empty)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Kontierungsdaten editor modally without saving any selection first, unlike
    ''' KontierungOeffnen; the result is ignored.
    ''' </summary>
    Private Sub BarButton_Kont_bearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Kont_bearbeiten.ItemClick
        Dim dlg As New Kontierungsdaten
        Dim Result As DialogResult
        Result = dlg.ShowDialog
        If Result = Windows.Forms.DialogResult.OK Then
        End If
        dlg.Dispose()
    End Sub

End Class
