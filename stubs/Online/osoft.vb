' Stand-in for the online sign-in and account calls osoft / osoftRESTAPI (Form1 load): the sign-in server cannot be reached,
' so both answer "not reachable" (False); no licence or module is changed.
Public Module OsoftOnline

    Public Function osoft(ByVal anzeigen As Boolean, ByVal linkGeklickt As Boolean, ByVal benutzer As String, ByVal kennwort As String) As Boolean
        Return False
    End Function

    Public Function osoftRESTAPI() As Boolean
        Return False
    End Function

End Module
