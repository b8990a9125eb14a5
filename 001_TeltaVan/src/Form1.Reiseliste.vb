' Holds two parts of the main form. The first is a date check that compares a timestamp read from
' a file name with a stored per-client setting. The second is a refresh routine that rebuilds the
' traveller pickers and builds a row filter from the selected period, the selected traveller and
' the user's rights. It then adds computed columns for cost, open amount, duplicate flag and
' personnel number, and binds the trips to GridControl1 and the non-draft applications to
' GridControl2. The refresh reads and extends the shared DBDaten tables and uses form state such
' as FocRH, FocRHAntrag and the toolbar captions.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.Data.DataTable
Imports System.Data.DataRow
Imports System.Data.DataColumn
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Vom Windows Form-Designer generierter Code "

#End Region


#Region "Funktionrn"

    ''' <summary>
    ''' Returns True when the timestamp in _file is newer than the stored "FTPLetzteEinstellungen"
    ''' value, or when either value is missing or unparsable. The name must hold year at positions
    ''' 0-3, month at 5-6, day at 8-9, hour at 11-12 and minute at 13-14, so "yyyy-MM-dd_HHmm…"
    ''' becomes "dd.MM.yyyy HH:mm:00".
    ''' </summary>
    Public Function CheckDatum(ByVal _file As String) As Boolean
        Try
            Me.CreateFolder(Daten.PhysDBPath & "\EinstellungenImportFTP")
            Dim DatumLetzterUpdate As Date
            Dim DatumAktuell As Date
            ' A name shorter than 15 characters makes Substring throw, the outer Catch swallows
            ' it, and the function ends without a Return, so it yields the Boolean default False.
            Dim strDate As String = ""
            ' --- checken, ob das letzte FTP-Update neuer ist als der aktuelle Datenbestand
            strDate = strDate & _file.Substring(8, 2)
            strDate = strDate & "." & _file.Substring(5, 2)
            strDate = strDate & "." & _file.Substring(0, 4)
            strDate = strDate & " "
            strDate = strDate & _file.Substring(11, 2)
            strDate = strDate & ":"
            strDate = strDate & _file.Substring(13, 2) & ":00"
            Try
                ' The implicit String-to-Date conversion depends on the current culture. A failure
                ' counts as "newer" and returns True.
                DatumLetzterUpdate = strDate
            Catch
                Return True
            End Try

            If Einstellungen.getKonfigMandant("FTPLetzteEinstellungen") = "" Then
                Return True
            Else
                DatumAktuell = CDate(Einstellungen.getKonfigMandant("FTPLetzteEinstellungen"))
                ' Only a strictly older stored value returns True, so an equal timestamp returns
                ' False.
                If DatumAktuell < DatumLetzterUpdate Then
                    Return True
                Else
                    Return False
                End If
            End If


        Catch ex As Exception

        End Try
    End Function

#End Region

#Region " Buttons Reise - Control Reise (Liste Reiseaufträge) und ToolBar "
    ''' <summary>
    ''' Shared field that is overwritten for every menu entry created below, so afterwards it holds
    ''' only the last one. Each entry keeps its own ItemClick handler to ReisendAuswClick.
    ''' </summary>
    Private WithEvents biReisendeAusw As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Rebuilds the traveller combo and popup menu, then builds a filter from the period, the
    ''' toolbar traveller and the user's rights. It computes cost, open amount, duplicate and
    ''' personnel-number columns, binds both grids and restores the focused rows.
    ''' </summary>
    Public Sub ReisenFüllen()
        Try
            Dim objReisende As System.Data.DataTable
            Dim DataSetHelper As New DataSetHelper
            ' One row per distinct Reisender in the trips table, which is the source for both the
            ' combo items and the popup menu entries.
            objReisende = DataSetHelper.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")
            ' Mitarbeiterauswahl
            ' Alten Inhalt löschen
            MitarbeiterBarEditEdit.Items.Clear()
            ' Neue Daten einlesen 
            ' Kein Mitarbeiter auswählen
            MitarbeiterBarEditEdit.Items.Add("alle")
            ' Reset on every call. If ConnLog is False it stays empty, and it is never appended to
            ' the filter in that case.
            _strreisende = ""
            Dim straktreisende = ""
            ' - ToolBar- Reisende sind nach dem START leer oder zeigen ALLE an 

            PopupMenuReisende.ItemLinks.Clear()
            ' "alle" is always the first popup entry, ahead of the traveller entries.
            biReisendeAusw = New DevExpress.XtraBars.BarButtonItem
            AddHandler biReisendeAusw.ItemClick, AddressOf ReisendAuswClick
            biReisendeAusw.Caption = "alle"
            PopupMenuReisende.ItemLinks.Add(biReisendeAusw)


            For Each rw As DataRow In objReisende.Rows


                ' With ConnLog and a non-admin user, a traveller is listed only when named in
                ' UserLog.Owner (split on ", ") or equal to UserLog.Reisender. Admins and sessions
                ' without ConnLog see all travellers. Listed names are also collected as a quoted,
                ' comma-terminated list with single quotes doubled.
                If Daten.ConnLog Then
                    If Not UserLog.IstAdmin Then
                        ' wenn der Mitarbeiter aus der Gruppe ist
                        If Array.IndexOf(Split(UserLog.Owner.ToString(), ", "), rw("Reisender").ToString()) >= 0 Then
                            MitarbeiterBarEditEdit.Items.Add(rw("Reisender"))
                            straktreisende = straktreisende & "'" & Replace(rw("Reisender").ToString(), "'", "''") & "',"
                            biReisendeAusw = New DevExpress.XtraBars.BarButtonItem
                            AddHandler biReisendeAusw.ItemClick, AddressOf ReisendAuswClick
                            biReisendeAusw.Caption = rw("Reisender")
                            PopupMenuReisende.ItemLinks.Add(biReisendeAusw)
                        ElseIf rw("Reisender").ToString() = UserLog.Reisender.ToString() Then
                            MitarbeiterBarEditEdit.Items.Add(rw("Reisender"))
                            straktreisende = straktreisende & "'" & Replace(rw("Reisender").ToString(), "'", "''") & "',"
                            biReisendeAusw = New DevExpress.XtraBars.BarButtonItem
                            AddHandler biReisendeAusw.ItemClick, AddressOf ReisendAuswClick
                            biReisendeAusw.Caption = rw("Reisender")
                            PopupMenuReisende.ItemLinks.Add(biReisendeAusw)
                        End If
                    Else
                        MitarbeiterBarEditEdit.Items.Add(rw("Reisender"))
                        straktreisende = straktreisende & "'" & Replace(rw("Reisender").ToString(), "'", "''") & "',"
                        biReisendeAusw = New DevExpress.XtraBars.BarButtonItem
                        AddHandler biReisendeAusw.ItemClick, AddressOf ReisendAuswClick
                        biReisendeAusw.Caption = rw("Reisender")
                        PopupMenuReisende.ItemLinks.Add(biReisendeAusw)
                    End If
                Else
                    ' Without ConnLog no quoted list is collected, because no per-user filter is
                    ' built.
                    MitarbeiterBarEditEdit.Items.Add(rw("Reisender"))
                    biReisendeAusw = New DevExpress.XtraBars.BarButtonItem
                    AddHandler biReisendeAusw.ItemClick, AddressOf ReisendAuswClick
                    biReisendeAusw.Caption = rw("Reisender")
                    PopupMenuReisende.ItemLinks.Add(biReisendeAusw)
                End If

            Next
            ' ##### _strReisender Filterstring
            If Daten.ConnLog Then
                If Not UserLog.IstAdmin Then
                    Try
                        ' Strips the trailing comma, so "'A','B'," becomes "'A','B'". With no
                        ' collected names Len-1 is -1, Strings.Left throws, and the Catch falls
                        ' back to the user's own name.
                        _strreisende = " Reisender IN(" & Strings.Left(straktreisende, Len(straktreisende) - 1) & ")"
                    Catch
                        _strreisende = " Reisender = '" & Replace(UserLog.Reisender.ToString(), "'", "''") & "' "
                    End Try

                Else
                    _strreisende = " Reisender IS NOT NULL "
                End If
            End If

            ' Kosten is added to the shared trips table only once, so repeated calls do not try to
            ' add the column again.
            If DBDaten.DSReisen.Tables(0).Columns("Kosten") Is Nothing Then
                Dim ColKosten As New DataColumn()
                ColKosten.DataType = System.Type.GetType("System.Decimal")
                ColKosten.ColumnName = "Kosten"
                DBDaten.DSReisen.Tables(0).Columns.Add(ColKosten)
            End If

            Dim Daten1 As String = ""
            Dim _datum1 As Date
            If Not Me.AuswahlDatum1.EditValue Is Nothing Then
                ' When the selection's first two characters are 99, 13 or 14, the last four
                ' characters are read as a year and the whole year is filtered. For example, "13…"
                ' ending in a year gives 1 January of that year up to, but not including, 1
                ' January of the next.
                If Val(Strings.Left(Me.AuswahlDatum1.EditValue, 2)) = 99 Or Val(Strings.Left(Me.AuswahlDatum1.EditValue, 2)) = 13 Or Val(Strings.Left(Me.AuswahlDatum1.EditValue, 2)) = 14 Then
                    _datum1 = DateSerial(Strings.Right(Me.AuswahlDatum1.EditValue, 4), 1, 1)
                    ' Trips without an end date are always kept. AND binds tighter than OR, so the
                    ' filter reads "null OR (from <= EndeDatum < to)". Dates are embedded as
                    ' culture-formatted strings.
                    Daten1 = " (EndeDatum Is Null OR EndeDatum >= '" & _datum1 & "' And EndeDatum < '" & DateAdd(DateInterval.Year, 1, _datum1) & "')"
                Else
                    ' Any other selection filters the calendar month of the selected date, from
                    ' its first day to the first day of the next month.
                    _datum1 = DateSerial(CDate(Me.AuswahlDatum1.EditValue).Year, CDate(Me.AuswahlDatum1.EditValue).Month, 1)
                    Daten1 = " (EndeDatum Is Null OR EndeDatum >= '" & _datum1 & "' And EndeDatum < '" & DateAdd(DateInterval.Month, 1, _datum1) & "')"
                End If

            End If


            ' A specific traveller chosen on the toolbar narrows the filter. An empty caption or
            ' "alle" adds nothing.
            If Not Me.bbiReisendeAusw.Caption = "" And Not Me.bbiReisendeAusw.Caption = "alle" Then
                If Daten1 = "" Then
                    Daten1 = " Reisender='" & Replace(Me.bbiReisendeAusw.Caption, "'", "''") & "'"
                Else
                    Daten1 = Daten1 & " AND Reisender='" & Replace(Me.bbiReisendeAusw.Caption, "'", "''") & "'"
                End If
            End If

            ' Non-admin users always get their allowed-traveller restriction ANDed on, even when a
            ' toolbar traveller is already selected.
            If Daten.ConnLog Then
                If Not UserLog.IstAdmin Then
                    If Daten1 = "" Then
                        Daten1 = _strreisende
                    Else
                        Daten1 = Daten1 & " AND " & _strreisende
                    End If
                End If
            End If

            ' Ansicht Filtern und Reisen auslesen
            Dim DT, DTR As System.Data.DataTable
            ' DT is the working table that receives the extra columns below and is bound to
            ' GridControl1.
            DT = DBDaten.CreateDT(Daten1, "BeginnDatum", DBDaten.DSReisen)

            Dim gesprozentsatz As Decimal
            For Each zeile As DataRow In DT.Rows
                ' Verpflegung is recalculated only for trips that carry a VerpflPauschKuerzung
                ' value.
                If Not IsDBNull(zeile.Item("VerpflPauschKuerzung")) Then
                    zeile.Item("Verpflegung") = Berechnungen.berechneVerpflegungGesamt(zeile.Item("ReiseID"))
                End If

                ' Kosten = Kilometergeld + Verpflegung + Übernachtung + Belege − Abzüge, with
                ' nulls counted as 0. For example, 120 + 28 + 80 + 15 − 10 = 233.
                zeile.Item("Kosten") = CDec(IIf(Not IsDBNull(zeile.Item("Kilometergeld")), zeile.Item("Kilometergeld"), 0) + IIf(Not IsDBNull(zeile.Item("Verpflegung")), zeile.Item("Verpflegung"), 0) + IIf(Not IsDBNull(zeile.Item("Übernachtung")), zeile.Item("Übernachtung"), 0) + IIf(Not IsDBNull(zeile.Item("Belege")), zeile.Item("Belege"), 0) - IIf(Not IsDBNull(zeile.Item("Abzüge")), zeile.Item("Abzüge"), 0))
            Next

            Dim ColKomp, ColKomp2 As DataColumn
            ColKomp = New DataColumn()
            ColKomp2 = New DataColumn()
            ColKomp.ColumnName = "BeginnKomp"
            ' _datum1 and, further down, gesprozentsatz and True are used only for GetType, so
            ' these columns are typed Date, Decimal and Boolean.
            ColKomp.DataType = _datum1.GetType()
            ColKomp2.ColumnName = "EndeKomp"
            ColKomp2.DataType = _datum1.GetType()
            DT.Columns.Add(ColKomp)
            DT.Columns.Add(ColKomp2)

            For Each zeile As DataRow In DT.Rows
                ' Joins each date with its formatted time into one DateTime, giving single begin
                ' and end values per row.
                zeile.Item("BeginnKomp") = CDate(zeile("BeginnDatum") & " " & GetTime(zeile("BeginnUhrzeit")))
                zeile.Item("EndeKomp") = CDate(zeile("EndeDatum") & " " & GetTime(zeile("EndeUhrzeit")))
            Next
            Dim ColZahlOffen As New DataColumn()
            ColZahlOffen.ColumnName = "ZahlOffen"
            ColZahlOffen.DataType = gesprozentsatz.GetType()
            DT.Columns.Add(ColZahlOffen)

            Dim ColDublette As New DataColumn()
            ColDublette.ColumnName = "Dublette"
            ColDublette.DataType = True.GetType()
            DT.Columns.Add(ColDublette)

            'neue Spalte im Data Set hinzufügen ############################
            DTR = New DataTable()
            ' DTR is a snapshot taken before any Dublette flag is set and before PersNr exists.
            ' The duplicate search below runs on this snapshot while the flags are written to DT.
            DTR = DT.Copy()

            Dim dsdubl As DataSet = New DataSet()
            Dim dublette As Boolean = False
            ' ReisenDublette lists MaxReiseID values. An empty result sets every row's Dublette to
            ' False below.
            dsdubl = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM ReisenDublette")
            If dsdubl.Tables(0).Rows.Count > 0 Then
                dublette = True
            End If


            Dim ColPersNr As New DataColumn()
            ColPersNr.ColumnName = "PersNr"
            ColPersNr.DataType = GetType(System.String)
            DT.Columns.Add(ColPersNr)

            For Each row As DataRow In DT.Rows

                ' gesprozentsatz is reused here for the sum of payouts of this trip. ZahlOffen =
                ' Kosten − payouts − advances − Sachbezüge − BelegeDienstlich. For example, 233 −
                ' 100 − 50 − 0 − 20 = 63.
                gesprozentsatz = Hilfsfunktionen.toDec(DBDaten.DSReisen_Auszahlung.Tables(0).Compute("Sum(BetragBrutto)", "ReiseID=" & row("ReiseID")))
                Dim vorschuß As Decimal = Hilfsfunktionen.toDec(DBDaten.DSReisen_Vorschüsse.Tables(0).Compute("Sum(BetragBrutto)", "ReiseID=" & row("ReiseID")))
                Dim Sachbezug As Decimal = Hilfsfunktionen.toDec(row("Sachbezüge"))
                Dim Belege As Decimal = Hilfsfunktionen.toDec(row("BelegeDienstlich"))
                row("ZahlOffen") = CDbl(Hilfsfunktionen.toDec(row("Kosten")) - gesprozentsatz - vorschuß - Sachbezug - Belege)

                If dublette Then
                    ' A row listed as MaxReiseID is flagged as a duplicate. Its partner is a
                    ' different ReiseID with the same begin/end date and time, traveller, start
                    ' and destination, looked up in the snapshot, and the first such row in DT is
                    ' flagged too.
                    Dim Sortierung As String = "MaxReiseID = " & row("ReiseID")
                    If dsdubl.Tables(0).Select(Sortierung).Length > 0 Then
                        row("Dublette") = True
                        Sortierung = "ReiseID <> " & row("ReiseID")
                        Sortierung = Sortierung & " AND BeginnDatum ='" & row("BeginnDatum") & "'"
                        Sortierung = Sortierung & " AND BeginnUhrzeit =" & row("BeginnUhrzeit")
                        Sortierung = Sortierung & " AND EndeDatum ='" & row("EndeDatum") & "'"
                        Sortierung = Sortierung & " AND EndeUhrzeit =" & row("EndeUhrzeit")
                        Sortierung = Sortierung & " AND Reisender ='" & Replace(row("Reisender").ToString(), "'", "''") & "'"
                        Sortierung = Sortierung & " AND Startort ='" & row("Startort") & "'"
                        Sortierung = Sortierung & " AND Zielort ='" & row("Zielort") & "'"
                        If DTR.Select(Sortierung).Length > 0 Then
                            DT.Select(Sortierung)(0).Item("Dublette") = True
                        End If
                    Else
                        ' Sets False only when no earlier row has already flagged this one as a
                        ' partner, so a partner flag is not overwritten.
                        If IsDBNull(row("Dublette")) Then
                            row("Dublette") = False
                        End If
                    End If
                Else
                    row("Dublette") = False
                End If

                Dim objPersNr As Object
                ' Looks up PersNr by matching Name to the traveller and takes the first match. An
                ' empty string is used when nothing matches.
                objPersNr = DBDaten.DSMitarbeiter.Tables(0).Select("Name='" & row("Reisender").ToString().Replace("'", "''") & "'")
                If Not IsNothing(objPersNr) Then
                    Dim rwnew As DataRow() = objPersNr
                    If rwnew.Length > 0 Then
                        row("PersNr") = rwnew(0)("PersNr")
                    Else
                        row("PersNr") = ""
                    End If
                Else
                    row("PersNr") = ""
                End If

            Next


            ' "bezahlt" keeps rows with ZahlOffen <= 0, and any other caption except "alle" keeps
            ' rows with ZahlOffen > 0. The rows are imported into a clone, so DT keeps all rows.
            If Not Me.bbiZahlStatus.Caption = "alle" Then
                Dim bezahlt As Boolean
                If Me.bbiZahlStatus.Caption = "bezahlt" Then bezahlt = True Else bezahlt = False
                Dim dt1 As New DataTable
                dt1 = DT.Clone
                Dim DRow() As System.Data.DataRow
                If bezahlt = True Then
                    DRow = DT.Select("ZahlOffen<=0")
                Else
                    DRow = DT.Select("ZahlOffen>0")
                End If
                Dim row1 As DataRow

                For Each row1 In DRow
                    dt1.ImportRow(row1)
                Next
                Me.GridControl1.DataSource = dt1
            Else
                Me.GridControl1.DataSource = DT
            End If


            ' Refocuses the grid row whose ReiseID equals FocRH. A value of 0 or less skips the
            ' search.
            For i As Integer = 0 To GridView1.RowCount - 1
                With GridView1
                    If FocRH > 0 AndAlso CType(.GetRowCellValue(.GetVisibleRowHandle(i), .Columns("ReiseID")), Integer) = FocRH Then
                        .FocusedRowHandle = .GetVisibleRowHandle(i)
                        Exit For
                    End If
                End With
            Next

            ' Ansicht Filtern und Reisen auslesen
            DTR = DBDaten.CreateDT("Status <> 'erstellt'", "", DBDaten.DSAntrag)
            ' DTR is reused for applications whose Status is not 'erstellt', and it gets the same
            ' combined begin/end columns.
            Dim ColKomp3, ColKomp4 As DataColumn
            ColKomp3 = New DataColumn()
            ColKomp4 = New DataColumn()
            ColKomp3.ColumnName = "BeginnKomp"
            ColKomp3.DataType = _datum1.GetType()
            ColKomp4.ColumnName = "EndeKomp"
            ColKomp4.DataType = _datum1.GetType()
            DTR.Columns.Add(ColKomp3)
            DTR.Columns.Add(ColKomp4)

            For Each zeile As DataRow In DTR.Rows
                zeile.Item("BeginnKomp") = CDate(zeile("BeginnDatum") & " " & GetTime(zeile("BeginnUhrzeit")))
                zeile.Item("EndeKomp") = CDate(zeile("EndeDatum") & " " & GetTime(zeile("EndeUhrzeit")))
            Next

            Me.GridControl2.DataSource = DTR


            ' Restores focus in the applications grid using FocRHAntrag, following the same rule
            ' as FocRH.
            For i As Integer = 0 To GridView2.RowCount - 1
                With GridView2
                    If FocRHAntrag > 0 AndAlso CType(.GetRowCellValue(.GetVisibleRowHandle(i), .Columns("ReiseID")), Integer) = FocRHAntrag Then
                        .FocusedRowHandle = .GetVisibleRowHandle(i)
                        Exit For
                    End If
                End With
            Next
            ' Open and delete for applications are shown only when at least one application is
            ' listed.
            If GridView2.RowCount = 0 Then
                Me.Cont_antrag_öffnen.Visible = False
                Me.Cont_antrag_löschen.Visible = False
            Else
                Me.Cont_antrag_öffnen.Visible = True
                Me.Cont_antrag_löschen.Visible = True
            End If
            Dim Euro As String
            ' Euro Zahlung auswählen
            For i As Integer = 0 To GridView1.RowCount - 1
                ' Checks the displayed Kosten text for "dm". The message appears at most once per
                ' refresh because the loop exits after the first hit.
                Euro = GridView1.GetRowCellDisplayText(GridView1.GetVisibleRowHandle(i), GridView1.Columns("Kosten"))
                If InStr(LCase(Euro), "dm") >= 1 Then
                    XtraMessageBox.Show("Ihre Systemwährung ist noch auf DM eingestellt. Bitte ändern Sie das in den Systemeinstellungen.")
                    Exit For
                End If
            Next
            ' Permissions are applied last, so they can override the visibility set above.
            Me.SetBerechtigungen()
        Catch ex As Exception
            ' Any exception stops the remaining steps and is shown with its full text and source.
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

#End Region

End Class
