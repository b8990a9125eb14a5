' Applies three database upgrade steps, one per method, for the program's OLE DB data. Each method
' first sets the shared status text cSetVers, lets the UI repaint and shows a wait cursor. It then
' runs its SQL statements one after another through comExecute, carrying the result in Exec so
' that each later statement runs only if the previous one reported success. Any exception is shown
' in a message box, and the method returns False. Update_6_0_18 also opens a second connection,
' built from DBProvider and PhysPauschalen, next to the connection passed in.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class Setup

    '---------------------------------------------------------------------------------------
    ' Procedure : Update_6_0_11
    ' DateTime  : 08.02.2011
    ' Purpose   : Änderung der Tabelle 'ReisenBelege' für Voraus-MWSt. für einzelne Belege
    '---------------------------------------------------------------------------------------
    ' Result=Erfolg (TRUE/FALSE)
    '---------------------------------------------------------------------------------------
    ' VERSIONEN:
    '---------------------------------------------------------------------------------------
    ' Version 6.0.11, 08.02.2011
    '   Siehe oben unter '(Function) Purpose'
    '---------------------------------------------------------------------------------------
    Private Function Update_6_0_11(ByRef conn As OleDbConnection) As Boolean
        Dim MyCmd As OleDbCommand
        Dim Exec As Boolean
        Dim sqlStr As String

        ' The status text is set before Application.DoEvents so the screen can show it before the
        ' SQL statements block the UI thread.
        cSetVers = "Update 6.0.11..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor


        Try
            MyCmd = New OleDbCommand
            MyCmd.Connection = conn

            ' VorsteuerProzentAbzug is added as a nullable integer column. It is added before the
            ' stored query is rebuilt because that query reads the column.
            sqlStr = "ALTER TABLE ReisenBelege ADD VorsteuerProzentAbzug INTEGER"
            MyCmd.CommandText = sqlStr
            Exec = comExecute(MyCmd)

            If Exec Then
                ' The old query is dropped so it can be created again under the same name. If the
                ' drop fails, Exec becomes False, no new query is created, and the method returns
                ' False.
                sqlStr = "DROP PROCEDURE KontierungBelege"
                MyCmd.CommandText = sqlStr
                Exec = comExecute(MyCmd)
            End If

            If Exec Then
                ' For each ReisenBelege row, the query unions four rows. Example: BetragBrutto
                ' 100, AbzugSonstiges 10, AbzugFrühstück 5, VorsteuerProzent 7 and
                ' VorsteuerProzentAbzug NULL give 90 at 7, -5 at 0, -5 at 7 and +5 at 7.
                ' KontAuszahlung is negated in the two negative rows.
                sqlStr = "CREATE PROCEDURE KontierungBelege AS"
                sqlStr &= " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID, ReisenBelege.Art, [BetragBrutto]-[AbzugSonstiges] AS Betrag, ReisenBelege.VorsteuerProzent AS VoSt,"
                sqlStr &= " ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID,"
                sqlStr &= " ReisenBelege.KontAuszahlung FROM ReisenBelege UNION SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Verpflegung - Kürzung Pauschale' AS Art,"
                sqlStr &= " [AbzugFrühstück] * -1 AS Betrag,0  AS VoSt, ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer,"
                sqlStr &= " 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID, ReisenBelege.KontAuszahlung * -1 FROM ReisenBelege"
                sqlStr &= " UNION "

                'Mai 2018: Das sind nicht 0% wie im Select zuvor (für "Verpflegung - Kürzung Pauschale") sondern die eingetragene VoSt%
                sqlStr &= " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Übernachtung Kürzung' AS Art,[AbzugFrühstück] * -1 AS Betrag, ReisenBelege.VorsteuerProzent AS VoSt,"
                sqlStr &= " ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID,"
                sqlStr &= " ReisenBelege.KontAuszahlung * -1 FROM ReisenBelege"
                sqlStr &= " UNION"

                ' This fourth row books the deduction back as a positive amount. Its VAT comes
                ' from VorsteuerProzentAbzug when that column is filled, and from VorsteuerProzent
                ' otherwise.
                sqlStr &= " SELECT ReisenBelege.ReiseID, ReisenBelege.Datum, 0 AS LandID,'Verpflegung Belegnachweis' AS Art,[AbzugFrühstück] AS Betrag,"
                sqlStr &= " iif( ReisenBelege.VorsteuerProzentAbzug IS NULL, ReisenBelege.VorsteuerProzent, ReisenBelege.VorsteuerProzentAbzug) AS VoSt,"
                sqlStr &= " ReisenBelege.Auszahlungskonto, ReisenBelege.Gegenkonto, ReisenBelege.Steuerschlüssel, ReisenBelege.Belegnummer, 'Belege' AS Tabelle, ReisenBelege.ID AS TabelleID,"
                sqlStr &= " ReisenBelege.KontAuszahlung FROM ReisenBelege"

                ' Plain UNION drops rows that are identical in every column, so two selects
                ' producing equal rows yield only one.
                sqlStr &= " ORDER BY ReisenBelege.ReiseID, ReisenBelege.Datum, Art;"

                MyCmd.CommandText = sqlStr
                Exec = comExecute(MyCmd)

            End If

            ' Errors during Dispose are swallowed so that they cannot replace the result, which is
            ' the Exec value of the last statement that ran.
            Try : MyCmd.Dispose() : Catch : End Try
            Update_6_0_11 = Exec

        Catch ex As Exception
            ' Returning False here lets the caller stop the update chain after the user has seen
            ' the message.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.11", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_11 = False
        End Try

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : Update_6_0_18
    ' DateTime  : 03.06.2011
    ' Purpose   : Änderung der Tabelle 'Pauschalen Beköstigung'
    '               (Zeile '01/01/2011' mit der Beköstigungspauschale neu anlegen)
    ' Vorgang   : Erst 'DELETE ...' in der Tabelle 'Pauschalen Beköstigung',
    '             wenn erfolgreich, danach das 'INSERT' ausführen !
    '---------------------------------------------------------------------------------------
    ' Result=Erfolg (TRUE/FALSE)
    '---------------------------------------------------------------------------------------
    ' VERSIONEN:
    '---------------------------------------------------------------------------------------
    ' Version 6.0.18, 03.06.2011
    '   Siehe oben unter '(Function) Purpose'
    '   21.01.2013, Änderung der Tabelle 'Mitarbeiter' für 'PersNr':
    '           ALTER TABLE Mitarbeiter ADD PersNr text(50)
    '---------------------------------------------------------------------------------------
    Private Function Update_6_0_18(ByRef conn As OleDbConnection) As Boolean
        Dim MyConn As OleDbConnection
        Dim MyCmd As OleDbCommand
        Dim myConnStr As String
        Dim Exec As Boolean
        Dim sqlStr As String

        cSetVers = "Update 6.0.18..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        ' This second connection is opened outside the Try. A failure to open it therefore goes to
        ' the caller rather than to the message box below.
        myConnStr = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        MyConn = New OleDbConnection
        MyConn.ConnectionString = myConnStr & PhysPauschalen
        MyConn.Open()

        Try
            MyCmd = New OleDbCommand
            MyCmd.Connection = MyConn

            ' Removing row 6 first means the following insert does not leave two rows with Id 6
            ' when the update runs again. The insert runs only if comExecute reports success for
            ' the delete.
            sqlStr = "DELETE * FROM [Pauschalen Beköstigung] WHERE Id = 6"
            MyCmd.CommandText = sqlStr
            Exec = comExecute(MyCmd)

            If Exec Then
                sqlStr = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen)"
                ' The validity date is passed as a string literal, and the three numbers fill
                ' Frühstück, Mittagessen and Abendessen in column order.
                sqlStr &= " VALUES (6, '01/01/2011', 1.57, 2.83, 2.83)"
                MyCmd.CommandText = sqlStr
                Exec = comExecute(MyCmd)
            End If

            ' The Mitarbeiter change goes to the database behind conn, not to the second
            ' connection. A new command object is bound to conn for it.
            If Exec Then
                MyCmd.Dispose()
                MyCmd = New OleDbCommand
                MyCmd.Connection = conn
                sqlStr = "ALTER TABLE Mitarbeiter ADD PersNr text(50)"
                MyCmd.CommandText = sqlStr
                Exec = comExecute(MyCmd)
            End If

            ' On success, MyCmd is either the command bound to conn or, if an earlier step failed,
            ' the one bound to MyConn. Either way it is disposed here.
            Try : MyCmd.Dispose() : Catch : End Try
            Update_6_0_18 = Exec

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.18", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_18 = False
        End Try

        ' This runs after both the normal path and the Catch path, so the second connection is
        ' released whether or not the update succeeded.
        Try : MyConn.Dispose() : Catch : End Try

    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : Update_6_0_20
    ' DateTime  : 28.10.2013
    ' Purpose   : - Eintrag 'ExportVMA' in 'Zugriffsrechte' bzw. Anlage in 'Zugriff'.
    '             - Eintrag 'KeinBackupHinw' in 'Passtabelle' als Vorbereitung für 
    '                Backup-Hinweis in 'Optionen'
    '---------------------------------------------------------------------------------------
    ' Result=Erfolg (TRUE/FALSE)
    '---------------------------------------------------------------------------------------
    ' VERSIONEN:
    '---------------------------------------------------------------------------------------
    ' Version 6.0.20, 28.10.2013
    '   Siehe oben unter '(Function) Purpose'
    '---------------------------------------------------------------------------------------
    Private Function Update_6_0_20(ByRef conn As OleDbConnection) As Boolean
        Dim MyCmd As OleDbCommand
        Dim sqlStr As String
        Dim Exec As Boolean

        ' The status text is set the same way as in the other steps so the UI shows progress.
        cSetVers = "Update 6.0.20..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor


        Try
            MyCmd = New OleDbCommand
            MyCmd.Connection = conn

            ' This adds one row to Zugriff with its three boolean flags set to FALSE, TRUE and
            ' FALSE, in the order InStandard, InPro, InKontierung.
            sqlStr = "INSERT INTO Zugriff(Programm, Kuerzel, Bereich,Bez,MC,InStandard,InPro,InKontierung)"
            sqlStr &= " VALUES ('Reisekosten','RK','Extras','Export gesetzlicher VMA','ExportVMA',FALSE,TRUE,FALSE)"

            MyCmd.CommandText = sqlStr
            Exec = comExecute(MyCmd)

            ' The Passtabelle column is added only after the Zugriff insert has reported success.
            If Exec Then
                MyCmd.Dispose()
                MyCmd = New OleDbCommand
                MyCmd.Connection = conn

                sqlStr = "ALTER TABLE Passtabelle ADD KeinBackupHinw int"

                MyCmd.CommandText = sqlStr
                Exec = comExecute(MyCmd)
            End If

            Try : MyCmd.Dispose() : Catch : End Try
            ' The result is the Exec value of the last statement that ran, so a failed insert
            ' returns False without attempting the ALTER TABLE.
            Update_6_0_20 = Exec

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.20", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_20 = False
        End Try

    End Function

End Class
