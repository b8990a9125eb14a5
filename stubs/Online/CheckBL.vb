' Stand-in for the online blacklist check of a licence key (CheckBL, called by CheckLizKey): the licence server cannot be reached here,
' so the key is reported as not confirmed online; the local key check in ModuleMain stays in force and nothing is unlocked.
Public Module LizenzOnline

    Public Function CheckBL(ByVal lizenzKey As String, ByVal regName As String) As Boolean
        Return False
    End Function

End Module
