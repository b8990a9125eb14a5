' Holds two update steps of the partial Setup class. Each one sets the status text, shows the wait
' cursor, runs its SQL through DBDaten.comExecute and returns True only if every statement it ran
' reported success. Update_6_0_36 works on its own connection to the PhysPauschalen database. It
' inserts rows effective 1/1/2014 for each country in Länder that has no such row yet.
' Update_6_0_38 uses the caller's connection to replace the Monatsübersicht view. On an exception,
' each step shows the message in an error box and returns False.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.OleDb
Imports ADOX
Imports Microsoft.Win32
Imports GalraLixFTPClient
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraEditors

Partial Public Class Setup

#Region "Updates 3.x.x - 4.x.x"

#End Region

#Region "Updates 5.x.x"

#End Region

#Region "Updates 6.x.x"

    ''' <summary>
    ''' Adds missing 1/1/2014 rows to Pauschalen. Every statement runs on conPhysPausch, which
    ''' replaces conn as the command's connection, so the caller's connection is not written to.
    ''' </summary>
    Private Function Update_6_0_36(ByRef conn As OleDbConnection) As Boolean
        ' Updates the status text and lets the UI repaint before the blocking database work
        ' starts.
        cSetVers = "Update 6.0.36..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        ' Declared outside the Try so that the Finally block can still dispose it after an
        ' exception.
        Dim conPhysPausch As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim com As New OleDbCommand
            Dim bOK As Boolean
            Dim cSelect As String
            Dim cConnection As String
            Dim ds As New DataSet
            Dim drPausch As DataRow
            com.Connection = conn

            ' The path is appended later. The same prefix serves both the open connection and the
            ' DataSet query at CreateDS.
            cConnection = "Provider=" + DBProvider + ";Jet OLEDB:Database Password=<PASSWORD>;Data Source="
            conPhysPausch = New System.Data.OleDb.OleDbConnection
            conPhysPausch.ConnectionString = cConnection & PhysPauschalen
            conPhysPausch.Open()
            com.Connection = conPhysPausch


            bOK = True
            If bOK Then
                ' evtl. fehlende Länder in die Pauschaltabelle eintragen
                cSelect = "select * from Länder WHERE LandID not in (select LandID from pauschalen where gültigAb = #1/1/2014#)"
                ' Only countries with no row dated 1/1/2014 are returned, so a second run finds
                ' nothing to insert and adds no duplicates.
                ds = DBDaten.CreateDS(cConnection & PhysPauschalen, cSelect)

                For Each drPausch In ds.Tables(0).Rows

                    ' Nine columns are listed. The values are built in the same order: date,
                    ' LandID, four amounts from the Select Case, then the three fixed trailing
                    ' values.
                    cSelect = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    cSelect &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    cSelect &= " VALUES (#1/1/2014#, "

                    ' LandID is appended unquoted, which fits a numeric key.
                    cSelect &= drPausch("LandID") & ","

                    ' With Option Strict Off, the field value is compared as a string, so only
                    ' exact name matches get the hard-coded amounts. Each case appends four values
                    ' that fill Verpflegungspauschale1, Verpflegungspauschale2,
                    ' Verpflegungspauschale3 and Übernachtungspauschale, in that order. For
                    ' example, Bahamas with LandID 7 gives "VALUES (#1/1/2014#, 7," followed by
                    ' the toDecDBString results for 32, 32, 47, 102, 0, 0 and 0.2.
                    Select Case drPausch("Name")
                        Case "Bahamas"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Dänemark - Kopenhagen"
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(60) & ", "
                            cSelect &= toDecDBString(150) & ", "

                        Case "Großbritannien - Edinburgh"
                            cSelect &= toDecDBString(28) & ", "
                            cSelect &= toDecDBString(28) & ", "
                            cSelect &= toDecDBString(42) & ", "
                            cSelect &= toDecDBString(119) & ", "

                        Case "Irak"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Israel - Tel Aviv"
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(59) & ", "
                            cSelect &= toDecDBString(175) & ", "

                        Case "Komoren"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Kamerun - Jaunde"
                            cSelect &= toDecDBString(27) & ", "
                            cSelect &= toDecDBString(27) & ", "
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(130) & ", "

                        Case "Liberia"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Malawi - Blantyre"
                            cSelect &= toDecDBString(26) & ", "
                            cSelect &= toDecDBString(26) & ", "
                            cSelect &= toDecDBString(39) & ", "
                            cSelect &= toDecDBString(110) & ", "

                        Case "Nigeria - Lagos"
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(40) & ", "
                            cSelect &= toDecDBString(60) & ", "
                            cSelect &= toDecDBString(220) & ", "

                        Case "Österreich - Wien"
                            cSelect &= toDecDBString(20) & ", "
                            cSelect &= toDecDBString(20) & ", "
                            cSelect &= toDecDBString(29) & ", "
                            cSelect &= toDecDBString(92) & ", "

                        Case "Schweiz - Bern"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(48) & ", "
                            cSelect &= toDecDBString(139) & ", "

                        Case "Somalia"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Swasiland"
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(32) & ", "
                            cSelect &= toDecDBString(47) & ", "
                            cSelect &= toDecDBString(102) & ", "

                        Case "Vereinigte Arabische Emirate - Dubai"
                            cSelect &= toDecDBString(28) & ", "
                            cSelect &= toDecDBString(28) & ", "
                            cSelect &= toDecDBString(42) & ", "
                            cSelect &= toDecDBString(145) & ", "

                        ' Countries not named above get the column names passed to toDecDBString
                        ' as strings instead of numbers.
                        Case Else
                            cSelect &= toDecDBString("Verpflegungspauschale1") & ", "
                            cSelect &= toDecDBString("Verpflegungspauschale2") & ", "
                            cSelect &= toDecDBString("Verpflegungspauschale3") & ", "
                            cSelect &= toDecDBString("Übernachtungspauschale") & ", "
                    End Select

                    ' The two trailing Verpflegungspauschale columns are always set to zero for
                    ' every inserted row.
                    cSelect &= toDecDBString(0) & ", " ' Verpflegungspauschale4
                    cSelect &= toDecDBString(0) & ", " ' Verpflegungspauschale5
                    cSelect &= toDecDBString(0.2)  ' AbzugFrühstück: im Ausland 20%
                    cSelect &= ")"

                    com.CommandText = cSelect
                    ' The first failed insert stops the loop and makes the method return False.
                    ' Rows already inserted are not undone, because no transaction is used. A
                    ' rerun only adds the countries that are still missing.
                    bOK = DBDaten.comExecute(com)
                    If Not bOK Then Exit For

                Next drPausch
            End If
            ' A failure while disposing the command is swallowed, so it cannot turn a successful
            ' update into a False result.
            Try
                com.Dispose()
            Catch
            End Try
            Update_6_0_36 = bOK
        Catch ex As Exception
            ' Any exception, for example a failed Open on the pauschal database, ends here. The
            ' step then reports False to its caller.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.36", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_36 = False
        Finally
            ' Runs on success and on failure. The Nothing check covers an exception thrown before
            ' the connection object was created.
            If conPhysPausch IsNot Nothing Then conPhysPausch.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the Monatsübersicht view on the caller's connection by dropping it first and then
    ''' creating it again with the new definition.
    ''' </summary>
    Private Function Update_6_0_38(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.38..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        Try
            Dim com As New OleDbCommand
            Dim bOK As Boolean
            Dim cSelect As String
            com.Connection = conn

            cSelect = "DROP VIEW Monatsübersicht"
            com.CommandText = cSelect
            ' If the drop reports failure, the create is skipped and the method returns False. The
            ' step therefore depends on the view already existing.
            bOK = DBDaten.comExecute(com)

            If bOK Then
                ' Groups by Reisen.ReiseID. Every other Reisen column is wrapped in max() so that
                ' it is allowed in the grouped select. The joins can repeat one trip across
                ' several rows, and max() still returns that trip's single value.
                cSelect = "CREATE VIEW Monatsübersicht AS"
                cSelect &= " SELECT max(Reisen.ID) as ID, max(Reisen.ReiseID) as ReiseID, max(Reisen.gebucht) as gebucht, max(Reisen.gesperrt) as gesperrt, max(Reisen.exportiert) as exportiert, max(Reisen.FibuExport) as FibuExport,"
                cSelect &= " max(Reisen.Reisender) as Reisender, max(Reisen.ReisenderArt) as ReisenderArt,  max(Reisen.Art) as Art, max(Reisen.BeginnDatum) as BeginnDatum,"
                cSelect &= " max(Reisen.BeginnUhrzeit) as BeginnUhrzeit, max(Reisen.EndeDatum) as EndeDatum, max(Reisen.EndeUhrzeit) as EndeUhrzeit, max(Reisen.Startort) as Startort, max(Reisen.Zielort) as Zielort, max(Reisen.Fahrzeugart) as Fahrzeugart,"
                cSelect &= " max(Reisen.KFZKennzeichen) as KFZKennzeichen, max(Reisen.Fahrzeugnutzung) as Fahrzeugnutzung, max(Reisen.Tachoanfang) as Tachoanfang, max(Reisen.Tachoende) as Tachoende, max(Reisen.kmDienstlich) as kmDienstlich,"
                cSelect &= " max(Reisen.kmPrivat) as kmPrivat, max(Reisen.kmGesamt) as kmGesamt, max(Reisen.Kilometergeld) as Kilometergeld, max(Reisen.KilometergeldOffiziell) as KilometergeldOffiziell, max(Reisen.VerpflegungPauschalbesteuert) as"
                cSelect &= " Verpflegungpauschalbesteuert, max(Reisen.VerpflegungDirektbesteuert) as VerpflegungDirektbesteuert, max(Reisen.Übernachtung) as Übernachtung, max(Reisen.ÜbernachtungOffiziell) as ÜbernachtungOffiziell, max(Reisen.Belege) as Belege,"
                cSelect &= " max(Reisen.Abzüge) as Abzüge, max(Reisen.Vorschuss) as Vorschuss, max(Reisen.BelegeDienstlich) as BelegeDienstlich, max(Reisen.Sachbezüge) as Sachbezüge, max(Reisen.geldwerterVorteil) as geldwerterVorteil, max(Reisen.Belegnummer) as"
                cSelect &= " Belegnummer, max(Reisen.Tätigkeitsbericht) as Tätigkeitsbericht, max(Reisen.Auszahlungskonto) as Auszahlungskonto, max(Reisen.Gegenkonto) as Gegenkonto, max(Reisen.Steuerschlüssel) as Steuerschlüssel,"
                cSelect &= " max(Reisen.x_antragnr) as x_antragnr, max(Reisen.x_antragdatum) as x_antragdatum, max(Reisen.x_ersteller) as x_ersteller, max(Reisen.x_status) as x_status, max(Reisen.x_Buchungsmonat) as x_Buchungsmonat,"
                cSelect &= " max(Reisen.x_abgeschlossen) as x_abgeschlossen, max(Reisen.TaetBeginn) as TaetBeginn, max(Reisen.Kost1) as Kost1, max(Reisen.Kost2) as Kost2, max(Reisen.KontAuszahlung) as KontAuszahlung, "
                ' The stored Reisen.Verpflegung is exposed as VerpflegungGesamt. The name
                ' Verpflegung is reused below for the value computed from ReisenPauschalen.
                cSelect &= " max(Reisen.Verpflegung) as VerpflegungGesamt, SUM(ReisenPauschalen.VerpflPauschKuerzung) as VerpflPauschKuerzung,"
                ' Verpflegung is net of the reductions. For example, two ReisenPauschalen rows
                ' with Verpflegungspauschale 24 and 12 and VerpflPauschKuerzung 4.8 and 0 give 36
                ' − 4.8 = 31.2. A trip with no ReisenPauschalen rows gets Null sums, so both
                ' Verpflegung and VerpflPauschKuerzung are Null.
                cSelect &= " SUM(ReisenPauschalen.Verpflegungspauschale) - SUM(ReisenPauschalen.VerpflPauschKuerzung) as Verpflegung, max(Mitarbeiter.Kürzel) as Kürzel"
                ' The Mitarbeiter join matches on the traveller's name, not an ID. A trip with no
                ' matching employee still appears, with a Null Kürzel.
                cSelect &= " FROM (Reisen LEFT JOIN Mitarbeiter ON Reisen.Reisender = Mitarbeiter.Name)"
                ' The outer join keeps trips that have no ReisenPauschalen rows.
                cSelect &= " LEFT OUTER JOIN ReisenPauschalen ON Reisen.ReiseID = ReisenPauschalen.ReiseID"
                cSelect &= " GROUP BY Reisen.ReiseID"
                com.CommandText = cSelect
                bOK = DBDaten.comExecute(com)

            End If

            ' As in Update_6_0_36, an error while disposing the command is ignored so that it does
            ' not change the returned result.
            Try
                com.Dispose()
            Catch
            End Try
            Update_6_0_38 = bOK
        Catch ex As Exception
            ' An exception shows its message under the step's title and the method reports False.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.38", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_38 = False
        End Try

    End Function

#End Region

End Class
