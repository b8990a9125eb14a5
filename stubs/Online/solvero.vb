' Stand-in for the online activation/registration call solvero (IllegaleLizenz: name and activation code sent to the maker's server):
' the server cannot be reached, so the activation is answered as not valid; nothing is unlocked.
Public Module SolveroOnline

    Public Function solvero(ByVal anzeigen As Boolean, ByVal linkGeklickt As Boolean, ByVal regName As String, ByVal code As String) As Boolean
        Return False
    End Function

End Module
