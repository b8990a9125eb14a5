' Module Daten: the paths and connection strings of the opened company ("Mandant"), set by DataAccess and ModuleMain.
Public Module Daten

    Public PhysDBPath As String = ""
    Public PhysDB As String = ""
    Public PhysPauschalen As String = ""
    Public PhysTemp As String = ""
    Public PhysSetup As String = ""
    Public PhysBasisSetup As String = ""
    Public InstallDir As String = ""

    Public ConnReisen As String = ""
    Public ConnPauschalen As String = ""
    Public ConnSKR As String = ""
    ' Benutzersystem (Anmeldung) eingeschaltet
    Public ConnLog As Boolean = False

    Public Recent1 As String = ""
    Public Recent2 As String = ""
    Public Recent3 As String = ""
    Public Recent4 As String = ""

    ' Typnamen der Eingabefelder, die im Benutzerformular gebunden werden (SetTypeHash)
    Public TypHashTable As New Hashtable

End Module
