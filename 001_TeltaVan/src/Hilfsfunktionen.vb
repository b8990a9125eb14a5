' Module Hilfsfunktionen: conversions for SQL text and data rows, time values, month and country lists and small helpers.
Imports System.Globalization
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Principal

Public Module Hilfsfunktionen

    ' Zahl als Dezimalwert; DBNull, Nothing und Leertext ergeben 0, Text wird in der aktuellen Kultur gelesen
    Public Function toDec(ByVal wert As Object) As Decimal
        If wert Is Nothing OrElse IsDBNull(wert) Then Return 0
        If TypeOf wert Is String Then
            Dim d As Decimal
            Dim s As String = CStr(wert).Trim
            If s = "" Then Return 0
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End If
        Return CDec(wert)
    End Function

    ' Zahl als SQL-Literal mit Dezimalpunkt, z.B. 12,5 -> "12.5"
    Public Function toDecDBString(ByVal wert As Object) As String
        Return toDec(wert).ToString(CultureInfo.InvariantCulture)
    End Function

    Public Function toStr(ByVal wert As Object) As String
        If wert Is Nothing OrElse IsDBNull(wert) Then Return ""
        Return wert.ToString
    End Function

    ' Text als SQL-Literal in Hochkommas, leerer Text als Null
    Public Function notIsNull(ByVal wert As Object) As String
        Dim s As String = toStr(wert)
        If s = "" Then Return "Null"
        Return "'" & Replace(s, "'", "''") & "'"
    End Function

    ' Wert für eine DataRow-Spalte, leerer Wert als DBNull
    Public Function notNull(ByVal wert As Object) As Object
        If toStr(wert) = "" Then Return DBNull.Value
        Return wert
    End Function

    ' Uhrzeit aus der Datenbank (Sekunden seit Mitternacht oder Datum/Zeit) als Text "HH:mm"
    Public Function GetTime(ByVal wert As Object) As String
        If wert Is Nothing OrElse IsDBNull(wert) OrElse toStr(wert) = "" Then Return "00:00"
        If TypeOf wert Is Date Then Return CDate(wert).ToString("HH:mm")
        If IsNumeric(wert) Then Return Date.MinValue.AddSeconds(CLng(wert) Mod 86400).ToString("HH:mm")
        Return CDate(wert).ToString("HH:mm")
    End Function

    ' Uhrzeit (Date oder Text) in Sekunden seit Mitternacht
    Public Function SetTime(ByVal zeit As Object) As Integer
        If zeit Is Nothing OrElse IsDBNull(zeit) OrElse toStr(zeit) = "" Then Return 0
        Return CInt(CDate(zeit).TimeOfDay.TotalSeconds)
    End Function

    ' Datum als Access-Literal #MM/dd/yyyy#
    Public Function ToAccDBDate(ByVal datum As Object) As String
        Return "#" & CDate(datum).ToString("MM\/dd\/yyyy", CultureInfo.InvariantCulture) & "#"
    End Function

    ' Länder, deren Pauschalen am Datum gelten; ohne Datum alle Länder, für die es Pauschalen gibt
    Public Function Laender(ByVal gueltigAb As String) As DataTable
        Dim dt As New DataTable("LND")
        Dim conn As New OleDbConnection(ConnPauschalen)
        Dim cmd As New OleDbCommand("", conn)
        Dim sql As String = "SELECT Min(L.LandID) as LandID, L.Name, L.WaeISOCode, L.Waehrung, L.LandISO2 from Länder L" & _
                            " LEFT OUTER JOIN Pauschalen P ON L.LandID = P.LandID"
        If gueltigAb = "" Then
            sql &= " WHERE(P.LandID Is Not Null And Name Is Not null)"
        Else
            sql &= " WHERE(P.gültigAB <= ? And Name Is Not null)"
            cmd.Parameters.AddWithValue("@gueltigAb", CDate(gueltigAb))
        End If
        sql &= " group by L.Name, L.WaeISOCode, L.Waehrung, L.LandISO2 order by IIf(Min(L.LandID)=1,Min(L.LandID),Name)"
        cmd.CommandText = sql
        Try
            Dim da As New OleDbDataAdapter(cmd)
            da.Fill(dt)
        Finally
            conn.Close()
        End Try
        Return dt
    End Function

    ' Monate (Spalte "Monate", je Monatserster) der Reisen nach Reiseende, neueste zuerst
    Public Function SetMonat() As DataTable
        Return MonateAus("EndeDatum")
    End Function

    ' Buchungsmonate der Reisen, neueste zuerst
    Public Function SetBuchungsMonat() As DataTable
        Return MonateAus("x_Buchungsmonat")
    End Function

    Private Function MonateAus(ByVal spalte As String) As DataTable
        Dim dt As New DataTable("Monate")
        dt.Columns.Add("Monate", GetType(Date))
        Dim liste As New List(Of Date)
        For Each dr As DataRow In DBDaten.DSReisen.Tables(0).Select(spalte & " IS NOT NULL")
            Dim d As Date = CDate(dr(spalte))
            Dim m As New Date(d.Year, d.Month, 1)
            If Not liste.Contains(m) Then liste.Add(m)
        Next
        liste.Sort()
        liste.Reverse()
        For Each m As Date In liste
            dt.Rows.Add(m)
        Next
        Return dt
    End Function

    ' Holt die (vom Länderfilter) gelöschten Zeilen zurück; neue und geänderte Zeilen bleiben, damit sie gespeichert werden können
    Public Sub ResetDT(ByRef dt As DataTable)
        For Each dr As DataRow In dt.Select("", "", DataViewRowState.Deleted)
            dr.RejectChanges()
        Next
    End Sub

    ' Kopiert ein Verzeichnis samt Unterverzeichnissen (ModuleMain._CopyDirectory)
    Public Sub CopyDirectory(ByVal Origen As String, ByVal Destino As String)
        _CopyDirectory(Origen, Destino)
    End Sub

    ' Rücksetz-Code einer abgeschlossenen Reise, sechsstellig aus Datum und Uhrzeit (Minuten) des Abschlusses
    Public Function ReiseCode(ByVal abgeschlossen As Date) As Integer
        Dim n As Long = ((abgeschlossen.Year * 12L + abgeschlossen.Month) * 31L + abgeschlossen.Day) * 1440L + abgeschlossen.Hour * 60L + abgeschlossen.Minute
        Return CInt((n * 7919L) Mod 900000L) + 100000
    End Function

    ' Vorschau: Bericht als PDF in den Temp-Ordner schreiben und mit dem PDF-Programm öffnen
    Public Sub PDFReport(ByVal rep As DevExpress.XtraReports.UI.XtraReport)
        Dim datei As String = Path.Combine(Path.GetTempPath(), rep.GetType().Name & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".pdf")
        rep.ExportToPdf(datei)
        Dim psi As New ProcessStartInfo(datei)
        psi.UseShellExecute = True
        Process.Start(psi)
    End Sub

    ' Nächste Belegnummer nach Einstellung AutoNummerFormat (%n Nummer, %j/%J Jahr), AutoNummerStellen und LfdAutoNummer
    Public Function GetAutoNummer(ByVal jahr As Integer) As String
        Dim format As String = toStr(getKonfigMandant("AutoNummerFormat"))
        If format = "" Then format = "%n"
        Dim nr As String = CStr(LfdNummer(format, jahr) + 1)
        Dim stellen As Integer = CInt(toDec(getKonfigMandant("AutoNummerStellen")))
        If stellen > 0 Then nr = nr.PadLeft(stellen, "0"c)
        Return format.Replace("%n", nr).Replace("%J", jahr.ToString).Replace("%j", (jahr Mod 100).ToString("00"))
    End Function

    ' Zählt die laufende Nummer nach Vergabe einer Belegnummer weiter
    Public Sub SetAutonummer(ByVal jahr As Integer)
        Dim format As String = toStr(getKonfigMandant("AutoNummerFormat"))
        setKonfigMandant("LfdAutoNummer", CStr(LfdNummer(format, jahr) + 1))
        If jahr > CInt(toDec(getKonfigMandant("AutoNummerJahr"))) Then setKonfigMandant("AutoNummerJahr", CStr(jahr))
        DBDaten.Update_DSEinstellungen(True)
    End Sub

    ' Letzte vergebene Nummer; mit %j/%J im Format wird in jedem neuen Jahr (AutoNummerJahr) neu nummeriert
    Private Function LfdNummer(ByVal format As String, ByVal jahr As Integer) As Integer
        Dim letztesJahr As Integer = CInt(toDec(getKonfigMandant("AutoNummerJahr")))
        If format.ToLower.Contains("%j") AndAlso letztesJahr > 0 AndAlso jahr > letztesJahr Then Return 0
        Return CInt(toDec(getKonfigMandant("LfdAutoNummer")))
    End Function

    ' Typnamen der Eingabefelder, die das Benutzerformular an Datenspalten bindet
    Public Function SetTypeHash() As Hashtable
        Dim h As New Hashtable
        For Each t As Type In New Type() {GetType(DevExpress.XtraEditors.TextEdit), GetType(DevExpress.XtraEditors.MemoEdit), _
                                          GetType(DevExpress.XtraEditors.CheckEdit), GetType(DevExpress.XtraEditors.ComboBoxEdit)}
            h.Add(t.Name, t.ToString)
        Next
        Return h
    End Function

    Public Function IsAdministrator() As Boolean
        Dim p As New WindowsPrincipal(WindowsIdentity.GetCurrent())
        Return p.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

End Module
