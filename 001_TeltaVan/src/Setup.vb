' Checks the database schema version against the running executable's file version and upgrades
' the database when it is older. CheckVersion builds a zero-padded version string from the
' assembly and compares it with the one GetVersion reads from the Optionen table. If the database
' is behind, it hands control to the AlterDB dialog, which receives the old version and may call
' UpdateDB. UpdateDB runs a fixed chain of Update_x_y_z steps in ascending order over one shared
' OleDb connection, stamping Optionen.DBVersion after each successful step. The shared fields hold
' program-wide settings, and only Skins and the three export/payout flags get defaults here.
Imports TeltaVan.ModuleMain
Imports TeltaVan.Updaten
Imports TeltaVan.Variablen
Imports TeltaVan.Daten
Imports System.Data.OleDb
Imports System.Diagnostics
Imports DevExpress.XtraEditors

Partial Public Class Setup
    ''' <summary>
    ''' Shared settings readable without a Setup instance; this class part gives them no values.
    ''' </summary>
    Public Shared ProgName As String
    Public Shared ProgLogo As String
    Public Shared SplashLogo As String
    Public Shared Homepage As String
    Public Shared HomepageTrackingID As String
    Public Shared Support As String
    Public Shared RegKey As String
    Public Shared LinkBestell As String
    Public Shared Hilfe As String
    Public Shared Skin As String
    Public Shared PrintLogo As String
    Public Shared SMTPAbsendermail As String
    Public Shared SMTPHost As String
    Public Shared SMTPUsername As String
    Public Shared SMTPPasword As String
    Public Shared SMTPPort As Integer
    Public Shared SupportSubject As String
    Public Shared SupportBody As String
    Public Shared FachInfo As String
    Public Shared Impressum As String
    Public Shared DeskCalc As String
    Public Shared DeskCalcInstaller As Boolean
    Public Shared DeskCalcDatei As String
    Public Shared ProgIcon As String
    ''' <summary>
    ''' These four Booleans are the only shared fields here with an explicit default, all False.
    ''' </summary>
    Public Shared Skins As Boolean = False
    Public Shared UpdatePath As String
    Public Shared Werbung1Img As Bitmap
    Public Shared Werbung1Link As String
    Public Shared Werbung2Img As Bitmap
    Public Shared Werbung2Link As String

    Public Shared bKontAuszahlung As Boolean = False
    Public Shared bExportproAlpha As Boolean = False
    Public Shared bExportVMA As Boolean = False

    ''' <summary>
    ''' Selects the Vers6_0_0 column, which GetVersion creates when it rebuilds Optionen, so the
    ''' query only succeeds on a table of that shape.
    ''' </summary>
    Public Shared DBNewFieldCheck = "SELECT Vers6_0_0 FROM Optionen"
    ''' <summary>
    ''' Holds a label for the step in progress; each Update_ method overwrites it with its own
    ''' "Update x.y.z..." text.
    ''' </summary>
    Private cSetVers As String = "6"

    ''' <summary>
    ''' Compares the executable's version with the database's and, if the database is older, forces
    ''' either an upgrade with restart or a shutdown; in both branches the process ends via End.
    ''' </summary>
    Public Sub CheckVersion()

        Dim cDBVersion As String
        Dim cExeVersion As String

        ' Each version part is padded to five digits so that a plain string comparison orders
        ' versions numerically; 6.0.9 becomes "00006.00000.00009" and sorts before
        ' "00006.00000.00046", whereas unpadded "6.0.9" would sort after "6.0.46".
        cExeVersion = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMajorPart.ToString.PadLeft(5, "0") & "."
        cExeVersion = cExeVersion & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMinorPart.ToString.PadLeft(5, "0") & "."
        cExeVersion = cExeVersion & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileBuildPart.ToString.PadLeft(5, "0")

        ' GetVersion returns "" on any error, and "" compares lower than every padded version, so
        ' a failed read also opens the upgrade dialog below.
        cDBVersion = GetVersion()
        gl_dbVersion = cDBVersion
        ' A database equal to or newer than the executable skips the whole block and the program
        ' continues normally.
        If cDBVersion < cExeVersion Then
            Dim newDlg As New AlterDB(True, cDBVersion)
            ' On OK the program starts a fresh copy of itself from the startup folder and
            ' terminates this process immediately with End.
            If newDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim blub As New Process
                'Update ausgeführt
                Process.Start((Windows.Forms.Application.StartupPath) & IO.Path.DirectorySeparatorChar & "Reisekosten6.exe") 'Programm neu starten
                End
            Else
                ' On cancel it blanks the "Recent1" value under the current-user registry key
                ' before telling the user to restart and ending the process.
                Dim Reg As New CReg
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                XtraMessageBox.Show("Das Programm muß jetzt beendet werden. Bitte starten Sie das Programm anschließend erneut!")
                End
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection, ensures Optionen has a DBVersion column, and returns that column's
    ''' value from the first row, or "" after showing an error message.
    ''' </summary>
    Public Function GetVersion() As String
        Dim cVersion As String
        Dim newCol As DataColumn
        Dim myCom As OleDbCommand
        Dim myOLEDBConn As OleDbConnection
        Dim cSelect As String
        Dim ds As New DataSet
        Dim cOSource As String

        ' Same provider and password string as UpdateDB; PhysDB supplies the file path appended
        ' after Data Source=.
        cOSource = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source="

        myOLEDBConn = New OleDbConnection
        myOLEDBConn.ConnectionString = cOSource & PhysDB
        myOLEDBConn.Open()

        myCom = New OleDbCommand
        myCom.Connection = myOLEDBConn

        CheckOptionen()

        cSelect = "SELECT * FROM Optionen"
        Try
            ' CreateDA fills a DataSet from the query, and later lines rely on it also leaving the
            ' shared adapter da set for Update and Dispose.
            ds = CreateDA(cOSource & PhysDB, cSelect, "Optionen")
            ' An existing DBVersion column skips straight to reading the value; the Else branch
            ' converts an older Optionen table.
            If ds.Tables(0).Columns.Contains("DBVersion") Then
            Else
                'Neue Spalte einfügen
                newCol = New DataColumn
                newCol.ColumnName = "DBVersion"
                newCol.DataType = GetType(System.String)
                newCol.DefaultValue = ""
                ' Dropping Optionen discards all its existing rows and columns; the rebuilt table
                ' starts with just OptID, Vers6_0_0 and, after the ALTER below, DBVersion.
                Dim cSQLStr As String = "DROP TABLE Optionen"
                myCom.CommandText = cSQLStr
                myCom.ExecuteNonQuery()
                cSQLStr = "CREATE TABLE Optionen (OptID COUNTER, Vers6_0_0 bit)"
                myCom.CommandText = cSQLStr
                myCom.ExecuteNonQuery()
                ' WITH DISALLOW NULL makes the index reject Null OptID values.
                cSQLStr = "CREATE UNIQUE INDEX OptionenIndex ON Optionen(OptID) WITH DISALLOW NULL"
                myCom.CommandText = cSQLStr
                myCom.ExecuteNonQuery()
                ' Inserts the single row that Rows(0) reads later; without it the row lookups
                ' below would throw.
                cSQLStr = "INSERT INTO Optionen (Vers6_0_0) VALUES (1)"
                myCom.CommandText = cSQLStr
                myCom.ExecuteNonQuery()
                ' Builds the statement that adds DBVersion to the rebuilt table.
                cSQLStr = AlterTableAddStr("Optionen", newCol, 100, 0)
                myCom.CommandText = cSQLStr
                Try
                    myCom.ExecuteNonQuery()
                    ' The adapter and DataSet are reset and reloaded so the fresh schema, now
                    ' including DBVersion, is what gets edited and written back.
                    da = Nothing
                    ds = Nothing
                    ds = New DataSet
                    ds = CreateDA(cOSource & PhysDB, cSelect, "Optionen")
                    ds.Tables(0).BeginLoadData()
                    ' Stamps the lowest known version, so the next UpdateDB call runs every step
                    ' from 6.0.3 onward.
                    ds.Tables(0).Rows(0)("DBVersion") = "00006.00000.00001"
                    ' Writes the modified row back through the adapter that CreateDA set up for
                    ' this reload.
                    da.Update(ds, "Optionen")
                    ds.Tables(0).EndLoadData()
                    ds.AcceptChanges()
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message.ToString, "Update DBVersion", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' This early return still passes through the outer Finally, which closes the
                    ' connection.
                    Return ""
                End Try
            End If
            ' Reads only the first row; an empty Optionen table throws here and ends in the outer
            ' Catch, returning "". A DBNull value also cannot convert to String and takes the same
            ' path.
            cVersion = ds.Tables(0).Rows(0)("DBVersion")
            ds.Dispose()
            da.Dispose()
            da = Nothing
            ds = Nothing

            ' Disposal errors are swallowed so they cannot replace the version already read.
            Try
                myCom.Dispose()
                myOLEDBConn.Close()
                myOLEDBConn.Dispose()
            Catch
            End Try

            Return cVersion

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update2 DBVersion", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        Finally
            Try
                myCom.Dispose()
                myOLEDBConn.Close()
                myOLEDBConn.Dispose()
            Catch
            End Try
        End Try

    End Function
    ''' <summary>
    ''' Applies every schema step whose target version is above cDBVersion, in ascending order, and
    ''' returns False as soon as one fails.
    ''' </summary>
    Public Function UpdateDB(ByVal cDBVersion As String) As Boolean
        Dim myCom As OleDbCommand
        Dim myOLEDBConn As OleDbConnection
        Dim cSelect As String
        Dim cOSource As String

        ' Acts as a chain guard: once any step or version stamp fails, every later block is
        ' skipped.
        Dim bDBOK As Boolean = True

        cOSource = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source="

        myOLEDBConn = New OleDbConnection
        myOLEDBConn.ConnectionString = cOSource & PhysDB
        myOLEDBConn.Open()

        myCom = New OleDbCommand
        myCom.Connection = myOLEDBConn

        ' The progress form is shown and DoEvents lets it paint before the blocking schema work
        ' begins.
        Dim ladeForm As New Ladebalken1

        With ladeForm
            .Text = "Aktualisierung..."
            .Label1.Text = "Bitte warten Sie..."
            .Show()
            Application.DoEvents()
        End With

        ' cDBVersion itself is never updated, so every block compares against the version the
        ' database had on entry. Entering at "00006.00000.00020", for example, skips the first
        ' five blocks and runs the rest.
        If bDBOK And cDBVersion < "00006.00000.00003" Then
            bDBOK = Update_6_0_3(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00003'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00007" Then
            bDBOK = Update_6_0_7(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00007'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00008" Then
            bDBOK = Update_6_0_8(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00008'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00011" Then
            bDBOK = Update_6_0_11(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00011'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00018" Then
            bDBOK = Update_6_0_18(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00018'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00020" Then
            bDBOK = Update_6_0_20(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00020'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00025" Then
            bDBOK = Update_6_0_25(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00025'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00026" Then
            bDBOK = Update_6_0_26(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00026'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00028" Then
            bDBOK = Update_6_0_28(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00028'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00029" Then
            bDBOK = Update_6_0_29(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00029'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00030" Then
            bDBOK = Update_6_0_30(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00030'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00033" Then
            bDBOK = Update_6_0_33(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00033'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00034" Then
            bDBOK = Update_6_0_34(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00034'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00035" Then
            bDBOK = Update_6_0_35(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00035'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00036" Then
            bDBOK = Update_6_0_36(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00036'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00038" Then
            bDBOK = Update_6_0_38(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00038'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00039" Then
            bDBOK = Update_6_0_39(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00039'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00040" Then
            bDBOK = Update_6_0_40(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00040'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00041" Then
            bDBOK = Update_6_0_41(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00041'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00045" Then
            bDBOK = Update_6_0_45(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00045'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00000.00046" Then
            bDBOK = Update_6_0_46(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00000.00046'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        ' The comparison crosses the minor part here; "00006.00000.00046" < "00006.00001.00003"
        ' holds because position 9 is '0' versus '1'.
        If bDBOK And cDBVersion < "00006.00001.00003" Then
            bDBOK = Update_6_1_3(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00001.00003'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00001.00006" Then
            bDBOK = Update_6_1_6(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00001.00006'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00001.00009" Then
            bDBOK = Update_6_1_9(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00001.00009'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        If bDBOK And cDBVersion < "00006.00001.00014" Then
            bDBOK = Update_6_1_14(myOLEDBConn)
            If bDBOK Then
                ' UpdateDBVersion hochsetzen
                cSelect = "UPDATE Optionen SET DBVersion='00006.00001.00014'"
                myCom.CommandText = cSelect
                bDBOK = comExecute(myCom)
            End If
        End If

        ' This last block runs no schema step; it only raises DBVersion to the final value.
        If bDBOK And cDBVersion < "00006.00001.00016" Then
            ' UpdateDBVersion hochsetzen
            cSelect = "UPDATE Optionen SET DBVersion='00006.00001.00016'"
            myCom.CommandText = cSelect
            bDBOK = comExecute(myCom)
        End If


        ' The shared connection is closed once here after all steps; the step methods only dispose
        ' their own commands.
        Try
            myCom.Dispose()
            myOLEDBConn.Close()
            myOLEDBConn.Dispose()
        Catch
        End Try

        ' The progress form closes whether the chain succeeded or not.
        ladeForm.Close()

        If bDBOK Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Replaces the KontierungBelege query with a four-part UNION and creates the automKontZusamm
    ''' view on top of automatischeKontierung.
    ''' </summary>
    Private Function Update_6_0_3(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.3..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim bDBOK As Boolean
            Dim myCom As OleDbCommand
            myCom = New OleDbCommand
            myCom.Connection = conn
            ' If the drop fails, for instance when no such view exists, the recreate steps are
            ' skipped and the method returns False.
            Dim cSQLStr As String = "DROP VIEW KontierungBelege"
            myCom.CommandText = cSQLStr
            bDBOK = comExecute(myCom)
            If bDBOK Then
                ' The UNION splits each ReisenBelege row into four rows with different Art labels.
                ' BetragBrutto 100, AbzugSonstiges 10 and AbzugFrühstück 5 yield amounts 90, -5,
                ' -5 and 5.
                cSQLStr = "CREATE PROCEDURE KontierungBelege AS"
                cSQLStr = cSQLStr & " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID, ReisenBelege.Art, [BetragBrutto]-[AbzugSonstiges] AS Betrag, ReisenBelege.VorsteuerProzent AS VoSt, ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID, ReisenBelege.KontAuszahlung"
                cSQLStr = cSQLStr & " FROM ReisenBelege"
                cSQLStr = cSQLStr & " UNION"
                ' The negated rows also negate KontAuszahlung, so summing a receipt's rows nets
                ' the breakfast deduction out.
                cSQLStr = cSQLStr & " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Verpflegung - Kürzung Pauschale' AS Art,[AbzugFrühstück] * -1 AS Betrag,0  AS VoSt, ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID, ReisenBelege.KontAuszahlung * -1"
                cSQLStr = cSQLStr & " FROM ReisenBelege"
                cSQLStr = cSQLStr & " UNION"
                cSQLStr = cSQLStr & " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Übernachtung Kürzung' AS Art,[AbzugFrühstück] * -1 AS Betrag, ReisenBelege.VorsteuerProzent AS VoSt, ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID, ReisenBelege.KontAuszahlung * -1"
                cSQLStr = cSQLStr & " FROM ReisenBelege"
                cSQLStr = cSQLStr & " UNION SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Verpflegung Belegnachweis' AS Art,[AbzugFrühstück] AS Betrag, ReisenBelege.VorsteuerProzent AS VoSt, ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID, ReisenBelege.KontAuszahlung"
                cSQLStr = cSQLStr & " FROM ReisenBelege"
                ' Because every arm carries a different Art text, UNION's duplicate removal does
                ' not merge the four rows of one receipt.
                cSQLStr = cSQLStr & " ORDER BY ReisenBelege.ReiseID, ReisenBelege.Datum, Art;"
                myCom.CommandText = cSQLStr
                bDBOK = comExecute(myCom)
            End If
            If bDBOK Then
                ' Groups the booking lines per trip, payout account and tax rate, with a label
                ' such as "1200 19 %" built from Auszahlungskonto 1200 and VoSt 19. Non-grouped
                ' columns are reduced with MAX or SUM.
                cSQLStr = "CREATE VIEW automKontZusamm AS"
                cSQLStr = cSQLStr & " SELECT [ReiseID], [Reisender], [Kürzel], Status, [EndeDatum], MAX([Belegnummer]) AS _Belegnummer, [Buchungsmonat], ReiseStatus, MAX([Datum]) AS _Datum, ([Auszahlungskonto] & ' ' & [VoSt] & ' %') AS Reisekostenart, SUM([Betrag]) AS _Betrag, [VoSt], ([Auszahlungskonto]) AS AuszahlungskontoNeu, MAX([Gegenkonto]) AS GegenkontoNeu, Max([Steuerschlüssel]) AS SteuerschlüsselNeu, [Auszahlungskonto], Max( [Gegenkonto]) AS _Gegenkonto, Max([Steuerschlüssel]) AS _Steuerschlüssel, MAX([Belegnummer]) AS BelegNrBelege, MAX([Tabelle]) AS _Tabelle, Max([TabelleID]) AS _TabelleID, Max(Kost1) AS _Kost1, Max( Kost2) AS _Kost2, Sum([KontAuszahlung]) AS _Kontauszahlung, Max([LandISO]) AS _LandISO"
                cSQLStr = cSQLStr & " FROM automatischeKontierung"
                cSQLStr = cSQLStr & " GROUP BY [ReiseID], [Auszahlungskonto], [VoSt], [Reisender], [Kürzel], [EndeDatum], [Buchungsmonat], Status, ReiseStatus;"
                myCom.CommandText = cSQLStr
                bDBOK = comExecute(myCom)
            End If
            Try
                myCom.Dispose()
            Catch
            End Try

            ' Reports whichever statement failed last, so the caller stops the chain.
            Return bDBOK
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.3", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Redefines automatischeKontierung, the query that automKontZusamm reads, as a stored query.
    ''' </summary>
    Private Function Update_6_0_7(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.7..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim bDBOK As Boolean
            Dim myCom As OleDbCommand
            myCom = New OleDbCommand
            myCom.Connection = conn
            Dim cSQLStr As String = "DROP VIEW automatischeKontierung"
            myCom.CommandText = cSQLStr
            bDBOK = comExecute(myCom)
            If bDBOK Then
                cSQLStr = "CREATE PROCEDURE automatischeKontierung AS"
                ' Status is 'A' when ReisenderArt is 1 and 'U' for any other value.
                cSQLStr = cSQLStr & " SELECT Kontierung.ReiseID, Reisen.Reisender, Mitarbeiter.Kürzel, IIf([Kontierung].[ReisenderArt]=1,'A','U') AS Status, Reisen.EndeDatum, "
                cSQLStr = cSQLStr & " Reisen.Belegnummer, Reisen.x_Buchungsmonat AS Buchungsmonat, Reisen.x_status AS ReiseStatus, Kontierung.Datum, Trim([Kontierung].[Art] & ' ' & "
                ' Automatic accounts replace the line's own when the amount is within
                ' MaximumAutoBetrag, or when the limit is 0 or Null. With a limit of 50, an amount
                ' of 30 takes the employee's payout account and the Kontierungsdaten accounts,
                ' while 80 keeps the line's own. A line without a matching Kontierungsdaten row
                ' has a Null limit and also takes the automatic branch.
                cSQLStr = cSQLStr & " [Länder].[Name]) AS Reisekostenart, Kontierung.Betrag, Kontierung.VoSt, IIf(([Kontierung].[Betrag]<=[Kontierungsdaten].[MaximumAutoBetrag] Or "
                cSQLStr = cSQLStr & " [Kontierungsdaten].[MaximumAutoBetrag]=0 Or [Kontierungsdaten].[MaximumAutoBetrag] Is "
                cSQLStr = cSQLStr & " Null),[Mitarbeiter].[Auszahlungskonto],[Kontierung].[Auszahlungskonto]) AS AuszahlungskontoNeu, "
                ' The same three-part condition is repeated for GegenkontoNeu and
                ' SteuerschlüsselNeu, so all three columns switch together.
                cSQLStr = cSQLStr & " IIf(([Kontierung].[Betrag]<=[Kontierungsdaten].[MaximumAutoBetrag] Or [Kontierungsdaten].[MaximumAutoBetrag]=0 Or "
                cSQLStr = cSQLStr & " [Kontierungsdaten].[MaximumAutoBetrag] Is Null),[Kontierungsdaten].[Gegenkonto],[Kontierung].[Gegenkonto]) AS GegenkontoNeu, "
                cSQLStr = cSQLStr & " IIf(([Kontierung].[Betrag]<=[Kontierungsdaten].[MaximumAutoBetrag] Or [Kontierungsdaten].[MaximumAutoBetrag]=0 Or "
                cSQLStr = cSQLStr & " [Kontierungsdaten].[MaximumAutoBetrag] Is Null),[Kontierungsdaten].[Steuerschlüssel],[Kontierung].[Steuerschlüssel]) AS SteuerschlüsselNeu, "
                cSQLStr = cSQLStr & " Kontierung.Auszahlungskonto, Kontierung.Gegenkonto, Kontierung.Steuerschlüssel, Kontierung.Belegnummer AS BelegNrBelege, Kontierung.Tabelle, "
                ' Each cost-centre subquery picks KStNr by matching the trip's KoSt code against
                ' Kuerzel.
                cSQLStr = cSQLStr & " Kontierung.TabelleID, (SELECT KStNr FROM Kost1 K WHERE Kontierung.ReiseID=Reisen.Reiseid AND Reisen.KoSt1= K.Kuerzel) AS Kost1, (SELECT "
                cSQLStr = cSQLStr & " KStNr FROM Kost2 K2 WHERE Kontierung.ReiseID=Reisen.Reiseid AND Reisen.KoSt2= K2.Kuerzel) AS Kost2, Kontierung.KontAuszahlung, "
                cSQLStr = cSQLStr & " Länder.LandISO2 AS LandISO"
                ' The LEFT JOINs keep booking lines that have no Kontierungsdaten, employee or
                ' country match, with those columns Null; the INNER JOIN drops lines without a
                ' trip.
                cSQLStr = cSQLStr & " FROM (((Kontierung LEFT JOIN Kontierungsdaten ON (Kontierung.LandID = Kontierungsdaten.LandID) AND (Kontierung.Art = "
                cSQLStr = cSQLStr & " Kontierungsdaten.Reisekostenart) AND (Kontierung.VoSt = Kontierungsdaten.VorsteuerProzent) AND (Kontierung.ReisenderArt = "
                cSQLStr = cSQLStr & " Kontierungsdaten.ReisenderArt)) INNER JOIN Reisen ON Kontierung.ReiseID = Reisen.ReiseID) LEFT JOIN Mitarbeiter ON Reisen.Reisender = "
                cSQLStr = cSQLStr & " Mitarbeiter.Name) LEFT JOIN Länder ON Kontierung.LandID = Länder.LandID"
                ' Lines with a zero amount are left out of the automatic booking.
                cSQLStr = cSQLStr & " WHERE Betrag <> 0;"
                myCom.CommandText = cSQLStr
                bDBOK = comExecute(myCom)
            End If
            Try
                myCom.Dispose()
            Catch
            End Try
            Return bDBOK
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.7", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Regroups automKontZusamm by Gegenkonto instead of Auszahlungskonto and registers a new
    ''' access right.
    ''' </summary>
    Private Function Update_6_0_8(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.8..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim bDBOK As Boolean
            Dim myCom As OleDbCommand
            myCom = New OleDbCommand
            myCom.Connection = conn
            Dim cSQLStr As String = "DROP VIEW automKontZusamm"
            myCom.CommandText = cSQLStr
            bDBOK = comExecute(myCom)
            If bDBOK Then
                cSQLStr = "CREATE VIEW automKontZusamm AS"
                ' The label is now built from Gegenkonto, so Gegenkonto 4660 with VoSt 19 reads
                ' "4660 19 %". The payout account is reduced with MAX because it is no longer a
                ' grouping column.
                cSQLStr = cSQLStr & " SELECT [ReiseID], [Reisender], [Kürzel], Status, [EndeDatum], MAX([Belegnummer]) AS _Belegnummer, [Buchungsmonat], ReiseStatus, MAX([Datum]) AS _Datum, ([Gegenkonto] & ' ' & [VoSt] & ' %') AS Reisekostenart, SUM([Betrag]) AS _Betrag, [VoSt], (MAX([Auszahlungskonto])) AS AuszahlungskontoNeu,([Gegenkonto]) AS GegenkontoNeu, Max([Steuerschlüssel]) AS SteuerschlüsselNeu,MAX( [Auszahlungskonto]) AS _Auszahlungskonto, [Gegenkonto], Max([Steuerschlüssel]) AS _Steuerschlüssel, MAX([Belegnummer]) AS BelegNrBelege, MAX([Tabelle]) AS _Tabelle, Max([TabelleID]) AS _TabelleID, Max(Kost1) AS _Kost1, Max( Kost2) AS _Kost2, Sum([KontAuszahlung]) AS _Kontauszahlung, Max([LandISO]) AS _LandISO"
                cSQLStr = cSQLStr & " FROM automatischeKontierung"
                cSQLStr = cSQLStr & " GROUP BY [ReiseID], [Gegenkonto], [VoSt], [Reisender], [Kürzel], [EndeDatum], [Buchungsmonat], Status, ReiseStatus;"
                myCom.CommandText = cSQLStr
                bDBOK = comExecute(myCom)
            End If
            If bDBOK Then
                ' Adds one Zugriff row for the automatic-numbering permission; because of the
                ' version guard in UpdateDB, it is inserted only once per database.
                cSQLStr = "INSERT INTO Zugriff(Programm, Kuerzel, Bereich,Bez,MC,InStandard,InPro,InKontierung)"
                cSQLStr = cSQLStr & " VALUES ('Reisekosten','RK','Verwaltung/Administration','Automatische Nummierung','AutoNummer',FALSE,TRUE,FALSE)"
                myCom.CommandText = cSQLStr
                bDBOK = comExecute(myCom)
            End If
            Try
                myCom.Dispose()
            Catch
            End Try
            Return bDBOK
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.8", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
