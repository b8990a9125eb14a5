' Module Variablen: global state of the program: company from the command line, DB provider and the licence flags.
Imports System.IO

Public Module Variablen

    Public Enum Variante
        Standard = 0
        ' 1 Profi, 2 Demo, 3 Complete setzt CheckApplication; Privat vergibt keine Lizenz
        Privat = 4
    End Enum

    ' Rechteauswahl nach Programmvariante (Rechte)
    Public Enum ProgrammVariante
        Standard = 0
        Professional = 1
        ProfiOCR = 2
        XRYProfi = 3
    End Enum

    ' Lizenzart für die Bestellseite des Upgrades (Form1.bbiUpdate)
    Public Enum BDDProg_Typ
        FREE = 0
        [SINGLE] = 1
        DEMO = 2
        NETZWERK = 3
    End Enum

    ' Mandant (Datenbankname ohne .rkdb) und sein Pfad, aus den Startparametern
    Public _RKDB As String = ""
    Public _RKP As String = ""

    ' OLE-DB-Provider der .rkdb-Dateien, überschreibbar aus der Registry (DBProvider)
    Public DBProvider As String = "Microsoft.Jet.OLEDB.4.0"

    Public gl_programmVariante As Integer = Variante.Standard
    Public gl_anzahlMitarbeiter As Integer = 0
    Public PROG_VERSION_NETZWERK As Boolean = False
    Public MODUL_BENUTZER As Boolean = False
    Public MODUL_ANTRAG As Boolean = False
    Public MODUL_RECHENZENTRUM As Boolean = False
    Public MODUL_KONTIERUNG As Boolean = False
    Public LizenzAblaufDatum As Date
    Public gl_freischaltungAbgebrochen As Boolean = False

    Public gl_dbVersion As String = ""
    Public gl_autonummer As Boolean = False
    Public gl_url_homepage As String = ""
    Public gl_DateiUngesichert As Boolean = False

    ' Jahrgang des Programms: Erstellungsjahr der Programmdatei
    Public gl_Jahr As Integer = File.GetLastWriteTime(System.Reflection.Assembly.GetExecutingAssembly().Location).Year

    ' Kennwort der Datenbanken (.rkdb/.rkn), dasselbe wie UserLog.General
    Public ReadOnly Property Passwort() As String
        Get
            Return UserLog.General
        End Get
    End Property

End Module
