' Stand-in for ShowNews (news of the maker's server, e.g. art 2 = licence runs out soon): the news server cannot be reached,
' so no news is fetched or shown and False ("not reachable") is returned.
Public Module NewsOnline

    Public Function ShowNews(ByVal art As Integer, ByVal text As String) As Boolean
        Return False
    End Function

End Module
