' Handles the trip-list part of the main ribbon form. It reloads the trip grid when the date
' filter changes, opens, creates, deletes and exports trips, and imports trips and optional master
' data from an exported database file. Import reads the chosen file over an OleDb connection that
' is opened and closed around each query. It checks the file's stored version and trip count,
' hands the trip copy to importiereReisen, and may then replace local settings tables with INSERT
' ... IN statements against the file. Open and delete share one permission rule based on UserLog
' and CheckZugriff when ConnLog is set, and deletion marks rows in the shared DBDaten datasets
' before each dataset is written back, trip table last.
Imports FB = FarbCode
Imports FF = FileFunc
Imports Einstellungen = EinstellungenVB.Einstellungen
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraBars.Ribbon
Imports TeltaVan.Tools.Crypt
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits RibbonForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Any change of the ribbon date editor reloads the trip list through ReisenFüllen.
    ''' </summary>
    Private Sub Monat_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarEdit_datum.EditValueChanged
        ReisenFüllen()
    End Sub

#End Region
    ''' <summary>
    ''' Imports trips from an exported .rkr file in a fixed order: pick the file, read its version
    ''' from Optionen, count its trips, confirm, copy the trips with importiereReisen, optionally
    ''' replace local master data, then rebuild the datasets and reload the form. An exception not
    ''' caught inside is shown in a message box and ends the import at that point, so steps already
    ''' done stay done.
    ''' </summary>
    Private Sub BarButton_Rei_Import_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_Import.ItemClick
        Try
            Dim version As String
            Dim anzahlImportieren As Integer
            Dim importFileName As String

            Dim dialog As New OpenFileDialog()
            dialog.Filter = "Exportierte Reisen (*.rkr)|*.rkr"
            dialog.FilterIndex = 2
            dialog.RestoreDirectory = True
            ' If the dialog is cancelled, importFileName stays Nothing; VB treats Nothing as equal
            ' to "" in string comparison, so the check below skips the whole import.
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then importFileName = dialog.FileName
            If importFileName <> "" Then
                Dim blMitarbeiterExist As Boolean
                ' Apostrophes are doubled so the path can sit inside the quoted IN '...' clause of
                ' the Jet SQL statements below, e.g. C:\Export\Reise's.rkr becomes
                ' C:\Export\Reise''s.rkr. The raw name is still used for the connection string.
                Dim importFileNameSql As String = importFileName.Replace("'", "''")
                Dim sqlConnString = "Provider=" & Variablen.DBProvider & ";Data Source="
                Dim sqlPart2 As String
                ' Only a file name ending in .rkn gets the Jet database password from
                ' Crypt.General appended; every other file, including .rkr, is opened with no
                ' password.
                If Microsoft.VisualBasic.Right(importFileName, 4) = ".rkn" Then
                    sqlPart2 = ";Jet OLEDB:Database Password=" & Crypt.General
                Else
                    sqlPart2 = ""
                End If
                ' One connection serves every read from the import file; each query opens it just
                ' before Fill and closes it right after, so the next Open never finds it already
                ' open.
                Dim sqlConn As New OleDbConnection(sqlConnString & importFileName.ToString & sqlPart2)
                Dim DtAdaptExp As New OleDbDataAdapter("SELECT * FROM Optionen", sqlConn)
                Dim DataSet As New DataSet
                DataSet.Clear()
                sqlConn.Open()
                Try
                    DtAdaptExp.Fill(DataSet)
                Finally
                    sqlConn.Close()
                End Try
                ' The import requires at least one row in Optionen, and the DBVersion of the first
                ' row is taken as the file's version. A file without an Optionen table makes Fill
                ' throw and ends in the outer Catch.
                If DataSet.Tables(0).Rows.Count > 0 Then
                    version = DataSet.Tables(0).Rows(0)("DBVersion").ToString
                Else
                    XtraMessageBox.Show("Es wurden keine Versionsinformationen gefunden." & vbCrLf &
                                   "Ein Import ist nur möglich, wenn die Importdatei Versionsinformationen enthält.")
                    Exit Sub
                End If

                ' A version different from gl_dbVersion only produces a notice; the import
                ' continues in either case.
                If gl_dbVersion <> version Then
                    XtraMessageBox.Show("Die gewählten Reisen wurden mit einer anderen Version der Reisekostenabrechnung erstellt." & vbCrLf &
                                   "Der Import wird die alten Daten jetzt migrieren.")
                End If

                ' Counts the trips in the import file; the single result row carries the count
                ' under the alias anzahlImportieren.
                Dim DtAdaptImp As New OleDbDataAdapter("SELECT Count(reiseID) As anzahlImportieren FROM Reisen",
                                                       sqlConn)
                Dim DataSetImp As New DataSet
                DataSetImp.Clear()
                sqlConn.Open()
                Try
                    DtAdaptImp.Fill(DataSetImp)
                Finally
                    sqlConn.Close()
                End Try
                If DataSetImp.Tables(0).Rows.Count > 0 Then
                    anzahlImportieren = CInt(DataSetImp.Tables(0).Rows(0)("anzahlImportieren"))
                End If

                ' A file with zero trips ends the import before the confirmation, so nothing is
                ' written locally.
                If IsDBNull(anzahlImportieren) Or anzahlImportieren = 0 Then
                    XtraMessageBox.Show("Die gewählte Datei enthält keine Reisen.")
                    Exit Sub
                End If
                If XtraMessageBox.Show(Me, "Möchten Sie den Import jetzt starten?", "Aktion bestätigen",
                                       MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                ' Receives the full connection string, including the password part for .rkn files,
                ' and the raw file name. The trips are copied before any settings are touched, so
                ' declining the settings question later still leaves the imported trips in place.
                importiereReisen(sqlConnString + importFileName.ToString + sqlPart2, importFileName)

                'Prüfe ob Einstellungen überspielen
                blMitarbeiterExist = False
                ' Probes the file for a Mitarbeiter table. Fill creates a table even for zero rows
                ' and Clear keeps earlier tables, so the flag becomes True whenever the query runs
                ' without error; a file lacking the table makes the query throw and the Catch sets
                ' False.
                Dim DtAdaptMitarbeiter As New OleDbDataAdapter("SELECT * FROM Mitarbeiter", sqlConn)
                Try
                    DataSet.Clear()
                    sqlConn.Open()
                    DtAdaptMitarbeiter.Fill(DataSet)
                    sqlConn.Close()
                    If DataSet.Tables.Count > 0 Then
                        blMitarbeiterExist = True
                    Else
                        blMitarbeiterExist = False
                    End If
                Catch ex As Exception
                    sqlConn.Close()
                    blMitarbeiterExist = False
                End Try
                ' The settings offer appears only when the user holds ImExpEinstell and the
                ' Mitarbeiter probe succeeded; answering No keeps every local setting.
                If CheckZugriff("ImExpEinstell") And blMitarbeiterExist Then
                    If XtraMessageBox.Show(Me, "Es wurden Einstellungsdaten gefunden. Möchten Sie die Einstellungen mit importieren?", "Aktion bestätigen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ' Local master-data tables are emptied first so the following INSERT ...
                        ' IN statements copy the file's rows without mixing them with old ones; in
                        ' Einstellungen only entries whose name starts with Firmendaten are
                        ' replaced.
                        sqlExecute("DELETE * FROM Einstellungen WHERE Einstellung Like 'Firmendaten%'", ConnReisen)
                        sqlExecute("DELETE * FROM Mitarbeiter", ConnReisen)
                        sqlExecute("DELETE * FROM Fahrzeuge", ConnReisen)
                        sqlExecute("DELETE * FROM Zahlungsarten", ConnReisen)
                        sqlExecute("DELETE * FROM ÜbernachtungFI", ConnReisen)
                        sqlExecute("DELETE * FROM VerpflegungFI", ConnReisen)
                        sqlExecute("DELETE * FROM FahrtkostenpauschalenFI", ConnReisen)
                        sqlExecute("DELETE * FROM Zielorte", ConnReisen)
                        sqlExecute("DELETE * FROM Waehrung", ConnReisen)
                        sqlExecute("DELETE * FROM Tageskurse", ConnReisen)
                        sqlExecute("DELETE * FROM Kost1", ConnReisen)
                        sqlExecute("DELETE * FROM Kost2", ConnReisen)

                        ' The IN clause makes Jet read the table straight from the import file
                        ' through the local ConnReisen connection, so the rows never pass through
                        ' .NET code.
                        sqlExecute("INSERT INTO Einstellungen SELECT * FROM Einstellungen IN '" & importFileNameSql & "' WHERE Einstellung Like 'Firmendaten%'", ConnReisen)

                        Dim blEntfernungenExist, blPasstabelleExist, blStartorteExist, blZielorteExist As Boolean

                        ' Belegart
                        Try
                            ' Belegarten is merged rather than replaced: each type from the file
                            ' is looked up in the in-memory DSBelegarten and inserted only when no
                            ' row with that name exists. A failure here is shown, but the
                            ' remaining tables are still imported.
                            Dim DataSetBelegarten As New DataSet
                            Dim DtAdaptExpBelegarten As New OleDbDataAdapter("SELECT * FROM Belegarten", sqlConn)
                            DataSetBelegarten.Clear()
                            sqlConn.Open()
                            DtAdaptExpBelegarten.Fill(DataSetBelegarten)
                            sqlConn.Close()
                            Dim dr1 As DataRow()
                            For Each dr2 As DataRow In DataSetBelegarten.Tables(0).Rows
                                Dim belegart As String = dr2("Belegart").ToString().Replace("'", "''")
                                ' The escaped name serves both the DataTable.Select filter and the
                                ' SQL WHERE clause; a type already present locally is skipped, so
                                ' repeating the import adds no duplicate types.
                                dr1 = DSBelegarten.Tables(0).Select("Belegart = '" & belegart & "'")
                                If dr1.Length = 0 Then
                                    sqlExecute("INSERT INTO [Belegarten] (Belegart) SELECT Belegart FROM Belegarten IN '" &
                                               importFileNameSql & "' WHERE Belegart='" & belegart & "'",
                                               ConnReisen)
                                End If
                            Next
                        Catch ex As Exception
                            sqlConn.Close()
                            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
                        End Try

                        sqlExecute("INSERT INTO Fahrzeuge SELECT * FROM Fahrzeuge IN '" & importFileNameSql & "'", ConnReisen)
                        ' Only the listed columns are copied for Mitarbeiter, so the local table
                        ' supplies values for any other column; FahrzeugID is taken over exactly
                        ' as stored in the file.
                        sqlExecute(
                            "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, FahrzeugID, Kürzel, aktiv) SELECT Name, MitarbeiterArt, FahrzeugID, Kürzel, aktiv FROM Mitarbeiter IN '" &
                            importFileNameSql & "'", ConnReisen)
                        sqlExecute("INSERT INTO Zahlungsarten SELECT * FROM Zahlungsarten IN '" & importFileNameSql & "'",
                                   ConnReisen)
                        sqlExecute("INSERT INTO ÜbernachtungFI SELECT * FROM ÜbernachtungFI IN '" & importFileNameSql & "'",
                                   ConnReisen)
                        sqlExecute("INSERT INTO VerpflegungFI SELECT * FROM VerpflegungFI IN '" & importFileNameSql & "'",
                                   ConnReisen)
                        sqlExecute(
                            "INSERT INTO FahrtkostenpauschalenFI SELECT * FROM FahrtkostenpauschalenFI IN '" &
                            importFileNameSql & "'", ConnReisen)
                        sqlExecute("INSERT INTO Waehrung SELECT * FROM Waehrung IN '" & importFileNameSql & "'", ConnReisen)
                        sqlExecute("INSERT INTO Tageskurse SELECT * FROM Tageskurse IN '" & importFileNameSql & "'",
                                   ConnReisen)
                        sqlExecute("INSERT INTO Kost1 SELECT * FROM Kost1 IN '" & importFileNameSql & "'", ConnReisen)
                        sqlExecute("INSERT INTO Kost2 SELECT * FROM Kost2 IN '" & importFileNameSql & "'", ConnReisen)
                        ' Zielorte, Startorte, Passtabelle and Entfernungen use the same probe as
                        ' Mitarbeiter: a table is deleted and refilled only when its query against
                        ' the file succeeds. Zielorte was already emptied in the first batch, so
                        ' it stays empty when the file lacks it.
                        blZielorteExist = False
                        Dim DtAdaptZielorte As New OleDbDataAdapter("SELECT * FROM Zielorte", sqlConn)
                        Try
                            DataSet.Clear()
                            sqlConn.Open()
                            DtAdaptZielorte.Fill(DataSet)
                            sqlConn.Close()
                            If DataSet.Tables.Count > 0 Then
                                blZielorteExist = True
                            Else
                                blZielorteExist = False
                            End If
                        Catch ex As Exception
                            sqlConn.Close()
                            blZielorteExist = False
                        End Try
                        If blZielorteExist Then
                            sqlExecute("DELETE * FROM Zielorte", ConnReisen)
                            System.Threading.Thread.Sleep(50)
                            sqlExecute("INSERT INTO Zielorte SELECT * FROM Zielorte IN '" & importFileNameSql & "'", ConnReisen)
                        End If

                        ' Unlike Zielorte, Startorte was not emptied earlier, so a file without it
                        ' keeps the local rows; Passtabelle and Entfernungen below behave the same
                        ' way.
                        blStartorteExist = False
                        Dim DtAdaptStartorte As New OleDbDataAdapter("SELECT * FROM Startorte", sqlConn)
                        Try
                            DataSet.Clear()
                            sqlConn.Open()
                            DtAdaptStartorte.Fill(DataSet)
                            sqlConn.Close()
                            If DataSet.Tables.Count > 0 Then
                                blStartorteExist = True
                            Else
                                blStartorteExist = False
                            End If
                        Catch ex As Exception
                            sqlConn.Close()
                            blStartorteExist = False
                        End Try
                        If blStartorteExist Then
                            sqlExecute("DELETE * FROM Startorte", ConnReisen)
                            System.Threading.Thread.Sleep(50)
                            sqlExecute("INSERT INTO Startorte SELECT * FROM Startorte IN '" & importFileNameSql & "'", ConnReisen)
                        End If

                        blPasstabelleExist = False
                        Dim DtAdaptPasstabelle As New OleDbDataAdapter("SELECT * FROM Passtabelle", sqlConn)

                        Try
                            DataSet.Clear()
                            sqlConn.Open()
                            DtAdaptPasstabelle.Fill(DataSet)
                            sqlConn.Close()
                            If DataSet.Tables.Count > 0 Then
                                blPasstabelleExist = True
                            Else
                                blPasstabelleExist = False
                            End If
                        Catch ex As Exception
                            sqlConn.Close()
                            blPasstabelleExist = False
                        End Try
                        If blPasstabelleExist Then
                            sqlExecute("DELETE * FROM Passtabelle", ConnReisen)
                            System.Threading.Thread.Sleep(50)
                            sqlExecute("INSERT INTO Passtabelle SELECT * FROM Passtabelle IN '" & importFileNameSql & "'",
                                       ConnReisen)
                        End If
                        blEntfernungenExist = False
                        Dim DtAdaptEntfernungen As New OleDbDataAdapter("SELECT * FROM Entfernungen", sqlConn)

                        Try
                            DataSet.Clear()
                            sqlConn.Open()
                            DtAdaptEntfernungen.Fill(DataSet)
                            sqlConn.Close()
                            If DataSet.Tables.Count > 0 Then
                                blEntfernungenExist = True
                            Else
                                blEntfernungenExist = False
                            End If
                        Catch ex As Exception
                            sqlConn.Close()
                            blEntfernungenExist = False
                        End Try
                        If blEntfernungenExist Then
                            sqlExecute("DELETE * FROM Entfernungen", ConnReisen)
                            System.Threading.Thread.Sleep(50)
                            sqlExecute("INSERT INTO Entfernungen SELECT * FROM Entfernungen IN '" & importFileNameSql & "'",
                                       ConnReisen)
                        End If
                        XtraMessageBox.Show(Me, "Einstellungen erfolgreich importiert.")
                    End If
                End If


                'Update DataSets
                If Not Update_DSEinstellungen(True) Then Form1_Load(Me, EventArgs.Empty)
                ' At this point Update_DSEinstellungen has refreshed the settings dataset, with
                ' Form1_Load rerun if it returned False. The count read before the import picks
                ' singular or plural: 1 gives "1 Reise erfolgreich importiert.", 4 gives "4 Reisen
                ' erfolgreich importiert."
                If anzahlImportieren = 1 Then
                    XtraMessageBox.Show(anzahlImportieren & " Reise erfolgreich importiert.")
                Else
                    XtraMessageBox.Show(anzahlImportieren & " Reisen erfolgreich importiert.")
                End If
                ' Datasets are rebuilt and the form reloaded so the grid and lookups show the
                ' imported trips and any replaced master data.
                CreateDataSets()
                Form1_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarButton_Rei_export_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_export.ItemClick
        ' Opens the export dialog through ReiseExport with ID 0, which is passed unchanged to the
        ' ReiseExport form.
        ReiseExport(0)
    End Sub

    ''' <summary>
    ''' Saves the current month filter and traveller selection as mandant settings, refreshes the
    ''' settings dataset, then shows the export dialog modally. Its result is not used, and the form
    ''' is disposed after it closes.
    ''' </summary>
    Private Sub ReiseExport(ByVal iReiseID As Integer)
        Dim FormReiseExport = New ReiseExport(iReiseID)
        Dim value = ""
        Try
            ' Each setting is written in its own empty Try, so a failure on the month, such as an
            ' edit value CDate cannot convert, neither stops saving the traveller nor opening the
            ' export. The month is stored as a two-digit month, a dot and a four-digit year.
            value = "LetzterMonat" : Einstellungen.setKonfigMandant(value, Format(CDate(AuswahlDatum1.EditValue), "MM.yyyy"))
        Catch
        End Try
        Try
            value = "LetzterMitarbeiter" : Einstellungen.setKonfigMandant(value, bbiReisendeAusw.Caption)
        Catch
        End Try
        Update_DSEinstellungen(True)

        If FormReiseExport.ShowDialog() = DialogResult.OK Then
        End If
        FormReiseExport.Dispose()
    End Sub

    Private Sub Mitarbeiter_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ReisenFüllen()
    End Sub

    ''' <summary>
    ''' Changing the month selector reloads the trip list.
    ''' </summary>
    Private Sub AuswahlDatum1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuswahlDatum1.EditValueChanged
        ReisenFüllen()
    End Sub

    ''' <summary>
    ''' Opens the focused trip in the Reisen dialog; group rows and an empty grid are ignored.
    ''' </summary>
    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        With GridView1
            If Not .IsGroupRow(.FocusedRowHandle) = True And .DataRowCount > 0 Then
                ' The focused trip's ID is kept in the form-level FocRH before the permission
                ' check and the dialog.
                FocRH = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                If ConnLog Then
                    ' Access rule when logged in: the trip opens if the traveller name is one of
                    ' the names listed in the user's Owner string, or
                    ' the user holds ReiGenehmigen, or the traveller equals UserLog.Reisender.
                    ' Without ConnLog there is no check at all.
                    If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString()) < 0 _
                    Then
                        If Not CheckZugriff("ReiGenehmigen") Then
                            If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString() <> UserLog.Reisender.ToString _
                                Then
                                XtraMessageBox.Show(Me, "Für diese Reisekostenabrechnung haben Sie keine Berechtigung!")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The dialog is modal; the three False flags are passed as they are to the Reisen
                ' constructor.
                ReiseForm = New Reisen(CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID")), False, False, False)

                ReiseForm.ShowDialog()
            End If
        End With
    End Sub

#Region "Reise bearbeiten"

    Private Sub BarLargeButton_neuereise_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_neuereise.ItemClick
        NeueReise()
    End Sub

    Private Sub BarButton_Rei_neu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_neu.ItemClick
        NeueReise()
    End Sub

    Private Sub BarLargeButton_neuereise2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_neuereise2.ItemClick
        NeueReise()
    End Sub

    ''' <summary>
    ''' Starts a new trip. It clears the month, traveller and payment filters so the list shows all
    ''' trips, enforces the yearly licence limit, then opens either a trip form or a trip request
    ''' form depending on the mandant setting and the user's rights.
    ''' </summary>
    Public Sub NeueReise()
        Try
            ' The filter reset and list reload are best effort; any failure there is swallowed so
            ' creating a trip still goes ahead.
            Try
                AuswahlDatum1.EditValue = Nothing
                bbiReisendeAusw.Caption = "alle"
                bbiZahlStatus.Caption = "alle"
                ReisenFüllen()
                ' DoEvents lets the grid repaint with the reset filters before a modal dialog
                ' opens.
                Application.DoEvents()
            Catch ex As System.Exception
            End Try
            ' A limit of 0 or less disables the check. Trips whose BeginnDatum lies in the current
            ' calendar year are counted, and creation is blocked only when that count is greater
            ' than LicBewegungen: with a limit of 50, 50 existing trips still let one more be
            ' created, while 51 block it.
            If LicBewegungen > 0 Then
                ' The filter compares against dd.MM.yyyy strings built from the current year,
                ' covering the first day at 00:00:00 through the last day at 23:59:59.
                Dim DSRReiseJahr As DataRow() = DBDaten.DSReisen.Tables(0).Select("BeginnDatum >= '01.01." & DateTime.Now.Year.ToString & " 00:00:00' and BeginnDatum <= '31.12." & DateTime.Now.Year.ToString & " 23:59:59'", "BeginnDatum DESC")
                If DSRReiseJahr.Length > LicBewegungen Then
                    XtraMessageBox.Show(Me, "Sie können nur " & LicBewegungen.ToString & " Reisen/Jahr erfassen!" & vbNewLine & "Bitte setzen Sie sich mit dem Support in Verbindung, um eine Erweiterung Ihrer Lizenz zu erwerben.", "Beschränkung der Reisen ist aktiv...")
                    Exit Sub
                End If
            End If
            ' With login active and RKAntragsverfahren set to "1", users without ReiOhneAntrag
            ' must file a ReiseAntrag instead of a trip; every other case opens the Reisen form
            ' with ID 0.
            If ConnLog Then
                If Einstellungen.getKonfigMandant("RKAntragsverfahren") = "1" Then 'Antragsverfahren
                    If CheckZugriff("ReiOhneAntrag") Then
                        'Reisekostenabrechnung direkt anlegen
                        ReiseForm = New Reisen(0, False, False, False)
                        ReiseForm.ShowDialog()
                    Else
                        'Reiseantrag anlegen
                        Dim ReiseAntrForm = New ReiseAntrag(0)
                        ' The request dialog's result is ignored, and the form is disposed once it
                        ' closes.
                        If ReiseAntrForm.ShowDialog() = DialogResult.OK Then
                        End If
                        ReiseAntrForm.Dispose()
                    End If
                Else 'OHNE Antragsverfahren
                    'Reisekostenabrechnung direkt anlegen
                    ReiseForm = New Reisen(0, False, False, False)
                    ReiseForm.ShowDialog()
                End If
            Else
                ReiseForm = New Reisen(0, False, False, False)
                ReiseForm.ShowDialog()
            End If

        Catch ex As System.Exception
            ' Errors are reported through Alert, titled with the form name.
            Alert(ex.ToString(), "Formular: " & Me.Name.ToString())
        End Try
    End Sub

    Private Sub BarLargeButton_delete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_delete.ItemClick
        DeleteReise()
    End Sub

    Private Sub BarLargeButton_delete2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_delete2.ItemClick
        DeleteReise()
    End Sub

    Private Sub BarButton_Rei_delete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Rei_delete.ItemClick
        DeleteReise()
    End Sub

    ''' <summary>
    ''' Deletes the focused trip and its dependent rows. It applies the same permission rule as the
    ''' double-click handler, blocks locked trips for non-admins, asks for confirmation, then writes
    ''' the deletions back to the database.
    ''' </summary>
    Private Sub DeleteReise()
        Try
            With GridView1
                If Not .IsGroupRow(.FocusedRowHandle) = True And .DataRowCount > 0 Then
                    FocRH = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))

                    If ConnLog Then
                        If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString()) < 0 _
                        Then
                            If Not CheckZugriff("ReiGenehmigen") Then
                                If .GetRowCellValue(.FocusedRowHandle, "Reisender").ToString() <> UserLog.Reisender.ToString _
                                    Then
                                    XtraMessageBox.Show(Me, "Für diese Reisekostenabrechnung haben Sie keine Berechtigung!")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                    ' The gesperrt flag marks a closed trip: non-admins stop here, while admins
                    ' see a warning and still reach the confirmation below.
                    If CBool(
                        .GetRowCellValue(.FocusedRowHandle, "gesperrt")
                        ) Then
                        If Not UserLog.IstAdmin Then
                            XtraMessageBox.Show(
                                Me,
                                "Eine abgeschlossene Reise kann nicht gelöscht werden!"
                                )
                            Exit Sub
                        Else
                            XtraMessageBox.Show(
                                Me,
                                "Eine abgeschlossene Reise kann nicht gelöscht werden!" & vbNewLine &
                                "Da Sie aber Administratorrechte besitzen, werden Sie jetzt danach gefragt."
                                )
                        End If
                    End If

                    If XtraMessageBox.Show(Me, "Möchten Sie die ausgewählte Reise wirklich löschen?", "Aktion bestätigen", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                        Dim RID = CInt(.GetRowCellValue(.FocusedRowHandle, "ReiseID"))
                        Dim dataRdelete As DataRow

                        ' Each Select finds the rows of one table by Reiseid. Delete marks a row
                        ' for removal, or drops it outright if it was newly added, and the Update_
                        ' calls below send those deletions to the database.
                        Dim foundRowsReise As DataRow() = DBDaten.DSReisen.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsReise.Length - 1
                            dataRdelete = foundRowsReise(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsBeköst As DataRow() = DBDaten.DSReisen_Beköst.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsBeköst.Length - 1
                            dataRdelete = foundRowsBeköst(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsBelege As DataRow() = DBDaten.DSReisen_Belege.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsBelege.Length - 1
                            dataRdelete = foundRowsBelege(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsMitfahrer As DataRow() = DBDaten.DSReisen_Mitfahrer.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsMitfahrer.Length - 1
                            dataRdelete = foundRowsMitfahrer(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsPauschalen As DataRow() = DBDaten.DSReisen_Pauschalen.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsPauschalen.Length - 1
                            dataRdelete = foundRowsPauschalen(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsTtBericht As DataRow() = DBDaten.DSReisen_TtBericht.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsTtBericht.Length - 1
                            dataRdelete = foundRowsTtBericht(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsVorschüsse As DataRow() = DBDaten.DSReisen_Vorschüsse.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsVorschüsse.Length - 1
                            dataRdelete = foundRowsVorschüsse(i)
                            dataRdelete.Delete()
                        Next i

                        Dim foundRowsAuszahlung As DataRow() = DBDaten.DSReisen_Auszahlung.Tables(0).Select("Reiseid = " & RID)
                        For i = 0 To foundRowsAuszahlung.Length - 1
                            dataRdelete = foundRowsAuszahlung(i)
                            dataRdelete.Delete()
                        Next i
                        ' The seven dependent tables are written first and the trip table last;
                        ' Update_DSReisen is the only call passed True.
                        Update_DSReisen_Beköst(False)
                        Update_DSReisen_Belege(False)
                        Update_DSReisen_Mitfahrer(False)
                        Update_DSReisen_Pauschalen(False)
                        Update_DSReisen_TtBericht(False)
                        Update_DSReisen_Vorschüsse(False)
                        Update_DSReisen_Auszahlung(False)
                        Update_DSReisen(True)

                        ' The grid is refilled so the deleted trip disappears from the list.
                        ReisenFüllen()
                    End If
                Else
                    ' DataRowCount is used as a Boolean, so any non-zero count means the focused
                    ' row is a group row and the message is shown; an empty grid shows nothing.
                    If .DataRowCount Then
                        XtraMessageBox.Show("Im Gruppierungsmodus können keine Daten gelöscht werden!")
                    End If
                End If

            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Hands the ribbon click to KontierungOeffnen.
    ''' </summary>
    Private Sub OpenKontierung(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
    Handles BarButton_Kont_kont.ItemClick
        KontierungOeffnen()
    End Sub

  End Class
