' Upgrades the application's database file from a dialog after the user confirms in AlterDBFrage.
' Every run compacts the database first and creates a time-stamped backup folder beside it. On the
' new-style path the file is copied into that folder and Setup.UpdateDB changes it in place. On
' the legacy path the file is moved to the backup, a template database is copied in, and table
' contents are transferred row by row in a fixed order before DoSQLUpdate runs on the result. The
' fields bAltesUpdate, cDBVersion and msBackupPath carry the choice, the version and the backup
' location from btn_ok_Click into DoSQLUpdate.
Imports DevExpress.XtraEditors

Public Class AlterDB
    Dim syncfolder As String
    Dim f As String = Replace(DateTime.Now.ToShortDateString, ".", "_")

    Private msAppPath As String
    Private mcsProvider As String
    Private mcsProvider_ziel As String
    ''' <summary>
    ''' True selects the legacy migration into the template before the schema update. It is set from
    ''' the constructor argument.
    ''' </summary>
    Private bAltesUpdate As Boolean = False
    ''' <summary>
    ''' This is the version handed to Setup.UpdateDB. It comes from the constructor and is replaced
    ''' by Setup.GetVersion after a successful legacy migration.
    ''' </summary>
    Private cDBVersion As String
    ''' <summary>
    ''' This holds the backup folder of a finished legacy migration. DoSQLUpdate("") reads it
    ''' because the database was already moved there and must not be backed up again.
    ''' </summary>
    Private msBackupPath As String = ""

    ''' <summary>
    ''' NeuesSQLUpdate = True runs only the in-place schema update. False first rebuilds the data in
    ''' a fresh template file.
    ''' </summary>
    Public Sub New(ByVal NeuesSQLUpdate As Boolean, ByVal DBVersion As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        bAltesUpdate = Not NeuesSQLUpdate
        cDBVersion = DBVersion
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub AdminModus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Creates the directory only when it is missing. Any creation error reaches the caller.
    ''' </summary>
    Sub CreateFolder(ByVal Path As String)
        If System.IO.Directory.Exists(Path) = False Then
            System.IO.Directory.CreateDirectory(Path)
        End If
    End Sub
    ''' <summary>
    ''' The whole update runs only when the confirmation dialog returns OK. Closing or cancelling it
    ''' leaves everything untouched.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim AlterDBFrage As New AlterDBFrage()
        If AlterDBFrage.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim UpdateErrorCounter As Integer = 0
            ' The folder name is built from the current date and time, with dots in the short date
            ' turned into hyphens and the colon removed from the short time. For example, 14:05
            ' becomes 1405, so two runs in the same minute share one folder.
            Dim backupPath As String = Daten.PhysDBPath & "\DB-Backup-RK-" & Replace(DateTime.Now.ToShortDateString, ".", "-") & "-" & Replace(DateTime.Now.ToShortTimeString, ":", "") & "\"
            CreateFolder(backupPath)
            Try
                ' An exception here aborts before the database file is moved or copied. A False
                ' return does not stop the update; it only skips the pause.
                If JRO.CompactDatabase(Daten.PhysDB, Daten.PhysDB & "_tmp.rkdb") = True Then
                    Threading.Thread.Sleep(1000)
                End If
            Catch ex As Exception
                XtraMessageBox.Show("Die Reparatur ist fehlgeschlagen. Bitte versuchen Sie es später erneut wieder!" & vbCrLf & ex.ToString)
                Exit Sub
            End Try
            Label1.Visible = True
            PB1.Visible = True
            Try
                ' The new-style path ends here. DoSQLUpdate makes its own backup copy and closes
                ' the form itself.
                If bAltesUpdate = False Then
                    DoSQLUpdate(backupPath)
                    Exit Sub
                End If
                PB1.Properties.Maximum = 100
                Label1.Text = "Ihre Datenbank wird jetzt aktualisiert..."
                Application.DoEvents()
                ' Buttons and the control box stay disabled during the migration so the form
                ' cannot be closed while the database file is missing or half filled.
                btn_ok.Enabled = False
                btn_kill.Enabled = False
                Me.ControlBox = False

                ' Both prefixes end in "Data Source=", so a file path is appended directly to form
                ' a full connection string.
                mcsProvider_ziel = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
                mcsProvider = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="

                Try
                    ' An older backup with the same name in this folder is deleted first, because
                    ' File.Move does not overwrite.
                    If IO.File.Exists(backupPath & _RKDB.ToString & "_BackUp.rkdb") Then
                        IO.File.Delete(backupPath & _RKDB.ToString & "_BackUp.rkdb")
                    End If
                    ' The live file is moved, not copied, so the path of the database is empty
                    ' until the template is copied in below. A failure here re-enables the
                    ' controls and returns with the original file still in place.
                    IO.File.Move(Daten.PhysDB, backupPath & _RKDB.ToString & "_BackUp.rkdb")
                Catch ex2 As Exception
                    XtraMessageBox.Show(Me, "Diese Datenbank kann nicht beschrieben werden! Bitte prüfen Sie die Lese- und Schreibrechte auf den DB-Ordner." & vbCrLf & vbCrLf & ex2.ToString)
                    btn_ok.Enabled = True
                    btn_kill.Enabled = True
                    Me.ControlBox = True
                    Exit Sub
                End Try

                PB1.Position = 40
                Application.DoEvents()

                System.Threading.Thread.Sleep(300)
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                PB1.Position = 70
                Application.DoEvents()
                ' The template overwrites the database path and becomes the new, empty-schema
                ' target that the backup data is copied into.
                IO.File.Copy(Daten.PhysDBPath & "\Templates\Reisekosten_tmp.rkdb", Daten.PhysDB, True)

                PB1.Position = 85
                Application.DoEvents()

                Dim cnDB As New System.Data.OleDb.OleDbConnection
                cnDB.ConnectionString = mcsProvider_ziel & Daten.PhysDB
                cnDB.Open()
                ' The restriction array filters the schema rows to user tables (type "TABLE").
                ' This list of the new file drives the copy loop.
                Dim dtschema As DataTable = cnDB.GetOleDbSchemaTable( _
                         System.Data.OleDb.OleDbSchemaGuid.Tables, _
                         New Object() {Nothing, Nothing, Nothing, "TABLE"})
                cnDB.Close()
                cnDB = Nothing

                Dim cnDBrk As New System.Data.OleDb.OleDbConnection
                cnDBrk.ConnectionString = mcsProvider_ziel & backupPath & _RKDB.ToString & "_BackUp.rkdb"
                cnDBrk.Open()
                ' The backup's table list is read the same way. It is used only to skip target
                ' tables that have no counterpart in the old data.
                Dim dtschemark As DataTable = cnDBrk.GetOleDbSchemaTable( _
                         System.Data.OleDb.OleDbSchemaGuid.Tables, _
                         New Object() {Nothing, Nothing, Nothing, "TABLE"})
                cnDBrk.Close()
                cnDBrk = Nothing

                PB1.Position = 100
                Application.DoEvents()

                ' An extra SortOrder column is added to the schema table so its rows can be
                ' processed in dependency order rather than catalogue order.
                Dim column As DataColumn
                column = New DataColumn()
                column.DataType = System.Type.GetType("System.Int32")
                column.ColumnName = "SortOrder"
                dtschema.Columns.Add(column)

                Dim strFindString As String = ""
                ' Unknown tables get 12, 13, … in the order they appear, so they always follow the
                ' eleven named ones. The variable i is later reused as the row index of the copy
                ' loop.
                Dim i As Integer = 12
                For Each row As DataRow In dtschema.Rows
                    Dim strTableName As String = row("TABLE_NAME").ToString
                    Select Case strTableName
                        ' Reisen must come first because its copied rows become dsAll, which the
                        ' Reisen* child tables (2–7) filter on. Waehrung (8) must come before
                        ' Tageskurse (9), and Fahrzeuge (10) before Mitarbeiter (11), because the
                        ' later tables look up IDs in data saved after the earlier ones.
                        Case "Reisen"
                            row("SortOrder") = 1
                        Case "ReisenBelege"
                            row("SortOrder") = 2
                        Case "ReisenBeköstigung"
                            row("SortOrder") = 3
                        Case "ReisenMitfahrer"
                            row("SortOrder") = 4
                        Case "ReisenPauschalen"
                            row("SortOrder") = 5
                        Case "ReisenTätigkeitsbericht"
                            row("SortOrder") = 6
                        Case "ReisenVorschüsse"
                            row("SortOrder") = 7
                        Case "Waehrung"
                            row("SortOrder") = 8
                        Case "Tageskurse"
                            row("SortOrder") = 9
                        Case "Fahrzeuge"
                            row("SortOrder") = 10
                        Case "Mitarbeiter"
                            row("SortOrder") = 11
                        Case Else
                            row("SortOrder") = i
                            i = i + 1
                    End Select
                Next


                ' Tables whose name occurs anywhere in this comma list keep the template's rows.
                ' They are neither emptied nor filled from the backup. InStr does the test, so it
                ' is a substring match.
                Dim sparetable As String = "Länder,Zugriff"
                Dim dsAll As New DataSet
                Dim dtwaehrung As New DataTable
                Dim dtFahrzeugeNEU As New DataTable
                Dim dtFahrzeugeALT As New DataTable

                ' An empty filter with the sort "SortOrder ASC" returns all schema rows ordered by
                ' the numbers assigned above.
                For Each drschema As DataRow In dtschema.Select("", "SortOrder ASC")
                    Dim dr1 As DataRow
                    ' Only tables that exist in both the template and the backup are transferred.
                    ' A table new in the template keeps its template content.
                    Dim Tablename As DataRow() = dtschemark.Select("TABLE_NAME = '" & drschema("TABLE_NAME").ToString & "'")
                    If Tablename.Length > 0 Then
                        Dim ds1 As New DataSet
                        ds1.Clear()
                        Dim dsRK1 As New DataSet
                        dsRK1.Clear()
                        Dim SQLString As String = "Select * from " & drschema("TABLE_NAME").ToString

                        ' dsRK1 holds the old rows read from the backup. ds1 is loaded through
                        ' DBDaten.CreateDA, which leaves DBDaten.da set up so that later Update
                        ' calls can write ds1 back to the new file.
                        dsRK1 = DBDaten.CreateDS(mcsProvider_ziel & backupPath & _RKDB.ToString & "_BackUp.rkdb", SQLString)
                        ds1 = DBDaten.CreateDA(mcsProvider_ziel & Daten.PhysDB, SQLString, drschema("TABLE_NAME").ToString)
                        If ds1.Tables(0).Rows.Count > 0 Then
                            ' Template rows of non-spare tables are deleted and the deletes are
                            ' written at once. The copied rows then replace them instead of mixing
                            ' with them.
                            If InStr(sparetable, drschema("TABLE_NAME").ToString) < 1 Then
                                For Each dr1 In ds1.Tables(0).Rows
                                    dr1.Delete()
                                Next
                                DBDaten.da.Update(ds1, drschema("TABLE_NAME").ToString)
                                ds1.AcceptChanges()
                                Threading.Thread.Sleep(100)
                            End If
                        End If
                        PB1.Position = 0
                        ' The progress bar counts the backup rows of the current table. Only rows
                        ' actually added advance it, so child rows skipped for a missing trip
                        ' leave it short of the end.
                        PB1.Properties.Maximum = dsRK1.Tables(0).Rows.Count

                        Label1.Text = "Tabelle " & drschema("TABLE_NAME").ToString & " wird jetzt aktualisiert..."
                        Application.DoEvents()
                        Dim dr_RK As DataRow
                        Dim dr_RK_tmp As DataRow()

                        Dim RowNumber As Integer = 0

                        Try
                            If InStr(sparetable, drschema("TABLE_NAME").ToString) < 1 Then
                                ' BeginLoadData suspends notifications and constraint checks while
                                ' many rows are added. EndLoadData is called after the update
                                ' below.
                                ds1.Tables(0).BeginLoadData()
                                For i = 0 To dsRK1.Tables(0).Rows.Count - 1
                                    Select Case drschema("TABLE_NAME").ToString
                                        Case "ReisenBelege", "ReisenBeköstigung", "ReisenMitfahrer", "ReisenPauschalen", "ReisenTätigkeitsbericht", "ReisenVorschüsse"
                                            'Reise vorhanden ?
                                            dr_RK_tmp = dsAll.Tables(0).Select("ReiseID = " & dsRK1.Tables(0).Rows(i).Item("ReiseID"))
                                            If dr_RK_tmp.Length > 0 Then
                                                dr_RK = ds1.Tables(0).NewRow
                                                Dim b As Integer = 0
                                                ' Fields are copied by column name, each in its own
                                                ' Try. A column missing from the new schema, or a
                                                ' value it rejects, is skipped silently and the new
                                                ' row keeps its default for that field.
                                                For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                    Dim FieldName As String
                                                    Try
                                                        FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                        dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                    Catch exF As Exception

                                                    End Try
                                                Next
                                                If drschema("TABLE_NAME").ToString = "ReisenBelege" Then
                                                    ' Old receipts without a currency are treated as
                                                    ' euro amounts with exchange rate 1.
                                                    If IsDBNull(dr_RK("Waehrung")) Then
                                                        dr_RK("Waehrung") = "EUR"
                                                        dr_RK("Kurs") = 1
                                                    End If
                                                End If

                                                ds1.Tables(0).Rows.Add(dr_RK)
                                                RowNumber = RowNumber + 1
                                            End If
                                        Case "Tageskurse"
                                            Dim b As Integer = 0
                                            dr_RK = ds1.Tables(0).NewRow
                                            For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                Dim FieldName As String
                                                Try
                                                    FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                    If FieldName = "WaeId" Then
                                                        ' WaeId is not copied. It is resolved from the row's
                                                        ' Code against the freshly saved Waehrung table, so
                                                        ' the rate points at the currency ID assigned in the
                                                        ' new file. When no code matches, the index access
                                                        ' throws, the field is skipped and the default
                                                        ' stays.
                                                        dr_RK(FieldName) = dtwaehrung.Select("Code ='" & dsRK1.Tables(0).Rows(i).Item("Code") & "'")(0).Item("ID")
                                                    Else
                                                        dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                    End If
                                                Catch exF As Exception

                                                End Try
                                            Next
                                            ds1.Tables(0).Rows.Add(dr_RK)
                                            RowNumber = RowNumber + 1
                                        Case "Mitarbeiter"
                                            Dim b As Integer = 0
                                            dr_RK = ds1.Tables(0).NewRow
                                            Dim Kennzeichen As String
                                            For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                Dim FieldName As String
                                                Try
                                                    FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                    If FieldName = "FahrzeugID" Then
                                                        ' The remapping of FahrzeugID needs both vehicle
                                                        ' tables saved by the Fahrzeuge step. Otherwise, or
                                                        ' when the old ID is 0, the old value is copied as
                                                        ' is.
                                                        If dtFahrzeugeNEU.Rows.Count > 0 And dtFahrzeugeALT.Rows.Count > 0 Then

                                                            If toDec(dsRK1.Tables(0).Rows(i).Item("FahrzeugID")) <> 0 Then
                                                                ' Vehicle IDs are matched through the licence plate.
                                                                ' For example, old FahrzeugID 5 finds the backup
                                                                ' vehicle row with ID 5 and reads its Kennzeichen,
                                                                ' and the target vehicle with the same Kennzeichen,
                                                                ' say ID 2, supplies the value written. An empty
                                                                ' plate stores NULL instead.
                                                                Kennzeichen = dtFahrzeugeNEU.Select("ID ='" & dsRK1.Tables(0).Rows(i).Item("FahrzeugID") & "'")(0).Item("Kennzeichen")
                                                                If Kennzeichen = "" Then
                                                                    dr_RK(FieldName) = DBNull.Value
                                                                Else
                                                                    dr_RK(FieldName) = dtFahrzeugeALT.Select("Kennzeichen ='" & Kennzeichen & "'")(0).Item("ID")

                                                                End If
                                                            Else
                                                                dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                            End If
                                                        Else
                                                            dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                        End If


                                                    Else
                                                        dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                    End If

                                                Catch exF As Exception

                                                End Try
                                            Next
                                            ds1.Tables(0).Rows.Add(dr_RK)
                                            RowNumber = RowNumber + 1
                                        Case "Einstellungen"
                                            Dim b As Integer = 0
                                            dr_RK = ds1.Tables(0).NewRow
                                            For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                Dim FieldName As String
                                                Try
                                                    FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                    dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                    ' The Wert of the "Version" setting is overwritten
                                                    ' with the running program's ProductVersion. The
                                                    ' version stored in the old file is therefore not
                                                    ' carried over.
                                                    If FieldName = "Wert" And dsRK1.Tables(0).Rows(i).Item("Einstellung") = "Version" Then
                                                        dr_RK(FieldName) = Me.ProductVersion.ToString
                                                    End If
                                                Catch exF As Exception
                                                    ' A failing field of a setting breaks into an
                                                    ' attached debugger. Without a debugger it is
                                                    ' skipped like in the other tables.
                                                    If System.Diagnostics.Debugger.IsAttached Then Stop
                                                End Try

                                            Next
                                            ds1.Tables(0).Rows.Add(dr_RK)
                                            RowNumber = RowNumber + 1
                                        Case "Belegarten"
                                            Dim b As Integer = 0
                                            dr_RK = ds1.Tables(0).NewRow
                                            For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                Dim FieldName As String
                                                Try
                                                    FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                    dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                Catch exF As Exception

                                                End Try
                                            Next
                                            ds1.Tables(0).Rows.Add(dr_RK)
                                            ' After each row is added, the first 'Übernachtung'
                                            ' receipt type gets the cost type "Übernachtung" when
                                            ' its Kostenart is NULL or empty.
                                            If ds1.Tables(0).Select("Belegart='Übernachtung'").Length > 0 Then
                                                If IsDBNull(ds1.Tables(0).Select("Belegart='Übernachtung'")(0).Item("Kostenart")) = True OrElse ds1.Tables(0).Select("Belegart='Übernachtung'")(0).Item("Kostenart") = "" Then
                                                    ds1.Tables(0).Select("Belegart='Übernachtung'")(0).Item("Kostenart") = "Übernachtung"
                                                End If
                                            End If
                                            RowNumber = RowNumber + 1
                                        Case Else
                                            Dim b As Integer = 0
                                            dr_RK = ds1.Tables(0).NewRow
                                            For b = 0 To UBound(dsRK1.Tables(0).Rows(i).ItemArray)
                                                Dim FieldName As String
                                                Try
                                                    FieldName = dsRK1.Tables(0).Columns(b).ColumnName.ToString
                                                    dr_RK(FieldName) = dsRK1.Tables(0).Rows(i).Item(FieldName)
                                                Catch exF As Exception

                                                End Try
                                            Next
                                            ds1.Tables(0).Rows.Add(dr_RK)
                                            RowNumber = RowNumber + 1
                                    End Select
                                    PB1.Position = RowNumber
                                    Application.DoEvents()
                                Next
                                ' Only Reisen keeps its in-memory copy in dsAll, for the ReiseID
                                ' checks of the following child tables.
                                If drschema("TABLE_NAME").ToString = "Reisen" Then
                                    dsAll = ds1
                                ElseIf drschema("TABLE_NAME").ToString = "Waehrung" Then
                                    Dim ds As New DataSet
                                    ds.Clear()
                                    ' The currency table is completed from the template's Länder
                                    ' table. Each distinct non-empty ISO code other than EUR that
                                    ' is not yet present is added as a new Waehrung row with its
                                    ' name.
                                    SQLString = "SELECT DISTINCT WaeISOCode,Waehrung FROM Länder WHERE WaeISOCode<>'' AND WaeISOCode<>'EUR'"
                                    ds = DBDaten.CreateDS(mcsProvider_ziel & Daten.PhysDB, SQLString)
                                    For Each drDS As DataRow In ds.Tables(0).Rows
                                        Dim dr() As DataRow = ds1.Tables(0).Select("Code='" & drDS("WaeISOCode") & "'")
                                        If dr.Length <= 0 Then
                                            Dim drW As DataRow = ds1.Tables(0).NewRow
                                            drW("Code") = drDS("WaeISOCode")
                                            drW("Bezeichnung") = drDS("Waehrung")
                                            ds1.Tables(0).Rows.Add(drW)
                                        End If
                                    Next
                                    ds.Dispose()
                                ElseIf drschema("TABLE_NAME").ToString = "Einstellungen" Then
                                    ' A missing FirmendatenFibuBeleg setting is added with the
                                    ' value "TRK-", so the new file always contains it after
                                    ' migration.
                                    If ds1.Tables(0).Select("Einstellung='FirmendatenFibuBeleg'").Length = 0 Then
                                        Dim dr_a As DataRow = ds1.Tables(0).NewRow
                                        dr_a("Einstellung") = "FirmendatenFibuBeleg"
                                        dr_a("Wert") = "TRK-"
                                        ds1.Tables(0).Rows.Add(dr_a)
                                    End If
                                ElseIf drschema("TABLE_NAME").ToString = "Mitarbeiter" Then
                                End If

                                ' Constraint checks are switched off before the rows are written.
                                ' The adapter left by CreateDA writes the deletes and inserts in
                                ' one Update call, and the adapter is then dropped.
                                ds1.EnforceConstraints = False
                                DBDaten.da.Update(ds1, drschema("TABLE_NAME").ToString)
                                ds1.Tables(drschema("TABLE_NAME").ToString).EndLoadData()
                                ds1.AcceptChanges()
                                DBDaten.da = Nothing
                            End If
                            ' This step runs for Waehrung and Fahrzeuge even though they are not
                            ' spare tables. It reloads them from the new file so that later
                            ' lookups see the IDs the database assigned.
                            If drschema("TABLE_NAME").ToString = "Waehrung" Then
                                dtwaehrung = DBDaten.CreateDA(mcsProvider_ziel & Daten.PhysDB, "SELECT * From Waehrung", "Waehrung").Tables(0)
                                Exit Try
                            ElseIf drschema("TABLE_NAME").ToString = "Fahrzeuge" Then
                                ' NEU is the old data from the backup, indexed by the old IDs. ALT
                                ' is the re-read target table with the new IDs. The Mitarbeiter
                                ' step maps between them by Kennzeichen.
                                dtFahrzeugeNEU = dsRK1.Tables(0).Copy
                                dtFahrzeugeALT = DBDaten.CreateDA(mcsProvider_ziel & Daten.PhysDB, "SELECT * FROM Fahrzeuge", "Fahrzeuge").Tables(0)
                            End If
                        Catch ex1 As Exception
                            ' An error in one table is reported and counted, and the loop goes on
                            ' with the next table. Only the total decides below whether the
                            ' migration is kept.
                            UpdateErrorCounter = UpdateErrorCounter + 1
                            XtraMessageBox.Show(Me, "Fehler beim Update von Tabelle: " & drschema("TABLE_NAME").ToString & vbCrLf & vbCrLf & ex1.ToString, ex1.Source)
                        End Try
                    End If
                    System.Threading.Thread.Sleep(100)
                Next
                DBDaten.da = Nothing
                System.Threading.Thread.Sleep(1000)
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.ControlBox = True
                btn_kill.Enabled = True
                PB1.Position = 100
                Application.DoEvents()
                ' After a clean migration, the version returned by Setup.GetVersion becomes the
                ' start point of the schema update. The backup folder is remembered because
                ' DoSQLUpdate("") must not back up the freshly filled file over it.
                If UpdateErrorCounter = 0 Then
                    Dim cSetup As New Setup
                    cDBVersion = cSetup.GetVersion
                    msBackupPath = backupPath
                    DoSQLUpdate("")
                ElseIf UpdateErrorCounter > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Datenbank wurde nicht erfolgreich aktualisiert." & vbCrLf & vbCrLf & "Eine Sicherheitskopie wurde erstellt in: " & vbCrLf & backupPath & _RKDB.ToString & "_BackUp.rkdb" & vbCrLf & vbCrLf & "Das Programm muß jetzt neu gestartet werden, um es erneut zu versuchen.", "Datenaktualisierung nicht erfolgreich!")
                    ' After table errors the original database is copied back from the backup over
                    ' the partly filled template, and the form closes with Cancel.
                    FileCopy(backupPath & _RKDB.ToString & "_BackUp.rkdb", Daten.PhysDB)
                    Threading.Thread.Sleep(100)
                    Me.Opacity = 0.0
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                End If
            Catch ex As Exception
                ' Any unexpected exception in the update, including one from DoSQLUpdate, restores
                ' the backup over the database path and closes the form with Cancel.
                FileCopy(backupPath & _RKDB.ToString & "_BackUp.rkdb", Daten.PhysDB)
                Threading.Thread.Sleep(100)
                PB1.Position = 0
                Application.DoEvents()
                XtraMessageBox.Show(Me, "Die Datenbankpflege kann nicht ausgeführt werden. Es liegt ein Zugriffsproblem vor. Bitte versuchen Sie es später wieder!" & vbCrLf & ex.ToString & vbCrLf & vbCrLf & _
                    "Eine Sicherheitskopie wurde erstellt in: " & vbCrLf & backupPath & _RKDB.ToString & "_BackUp.rkdb")
                Me.Opacity = 0.0
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the form with Cancel. The form is made fully transparent before it closes.
    ''' </summary>
    Private Sub btn_kill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kill.Click
        Try
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Runs Setup.UpdateDB on the file at the database path and closes the form with OK or Cancel
    ''' depending on its result. A non-empty Backuppath means a fresh backup is copied first. An
    ''' empty Backuppath means the legacy migration already made one in msBackupPath.
    ''' </summary>
    Private Sub DoSQLUpdate(ByVal Backuppath As String)
        PB1.Properties.Maximum = 100
        Label1.Text = "Ihre Datenbank wird jetzt aktualisiert..."
        Application.DoEvents()

        btn_ok.Enabled = False
        btn_kill.Enabled = False
        Me.ControlBox = False
        If Backuppath <> "" Then
            Try
                If IO.File.Exists(Backuppath & _RKDB.ToString & "_BackUp.rkdb") Then
                    IO.File.Delete(Backuppath & _RKDB.ToString & "_BackUp.rkdb")
                End If
                ' The file is copied rather than moved, because Setup.UpdateDB works on the file
                ' still at the database path.
                IO.File.Copy(Daten.PhysDB, Backuppath & _RKDB.ToString & "_BackUp.rkdb")
            Catch ex2 As Exception
                XtraMessageBox.Show(Me, "Diese Datenbank kann nicht beschrieben werden! Bitte prüfen Sie die Lese- und Schreibrechte auf den DB-Ordner." & vbCrLf & vbCrLf & ex2.ToString)
                btn_ok.Enabled = True
                btn_kill.Enabled = True
                Me.ControlBox = True
                Exit Sub
            End Try
        Else
            Backuppath = msBackupPath
        End If
        PB1.Position = 40
        Application.DoEvents()
        System.Threading.Thread.Sleep(300)

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim bReturn As Boolean = True

        Try
            ' The shared adapter is released before the schema update. After the legacy path it is
            ' already Nothing, and the resulting exception is ignored.
            DBDaten.da.Dispose()
            DBDaten.da = Nothing
        Catch ex As Exception

        End Try
        PB1.Position = 50
        Application.DoEvents()
        System.Threading.Thread.Sleep(100)
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim cSetup As New Setup
        ' bReturn is the only signal of success. The version passed in comes from the constructor
        ' or from Setup.GetVersion after migration.
        bReturn = cSetup.UpdateDB(cDBVersion)

        PB1.Position = 100
        Application.DoEvents()
        If bReturn = True Then
            XtraMessageBox.Show(Me, "Herzlichen Glückwunsch. Die Datenbank wurde erfolgreich aktualisiert." & vbCrLf & vbCrLf & "Eine Sicherheitskopie wurde erstellt in: " & vbCrLf & Backuppath & _RKDB.ToString & "_BackUp.rkdb" & vbCrLf & vbCrLf & "Das Programm wird jetzt neu gestartet.", "Datenaktualisierung erfolgreich!")
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            XtraMessageBox.Show(Me, "Die Datenbank wurde nicht erfolgreich aktualisiert." & vbCrLf & vbCrLf & "Eine Sicherheitskopie wurde erstellt in: " & vbCrLf & Backuppath & _RKDB.ToString & "_BackUp.rkdb" & vbCrLf & vbCrLf & "Das Programm muß jetzt neu gestartet werden, um es erneut zu versuchen.", "Datenaktualisierung nicht erfolgreich!")
            Try
                ' On failure the backup is copied back over the updated file. Errors from this
                ' copy are ignored, so the message above can be shown even if the restore did not
                ' happen.
                FileCopy(Backuppath & _RKDB.ToString & "_BackUp.rkdb", Daten.PhysDB)
            Catch

            End Try

            Threading.Thread.Sleep(100)
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If


    End Sub

End Class
