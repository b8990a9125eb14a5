' Class UserLog: the logged-in user (set by LoginApp/ModuleMain, read for rights, printing and mail).
Public NotInheritable Class UserLog

    Public Shared IsLogged As Boolean = False
    Public Shared cellid As Integer = 0
    Public Shared UserName As String = ""
    Public Shared Kürzel As String = ""
    Public Shared Reisender As String = ""
    Public Shared Owner As String = ""
    Public Shared IstAdmin As Boolean = False
    Public Shared Zugriff As String = ""
    Public Shared UserEmail As String = ""
    Public Shared DruckName As String = ""
    Public Shared KeinEntwHinw As Boolean = False
    Public Shared KeinBackupHinw As Integer = 0
    ' Anmeldung mit dem allgemeinen Kennwort
    Public Shared GPWD As Boolean = False
    ' Kennwort der Datenbanken
    Public Shared General As String = ""

End Class
