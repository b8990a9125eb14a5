' Module wr: flag that DBDaten sets just before it reports a database error (databaseerror); the program does not read it.
Public Module wr

    Public newwriter As Boolean = False

End Module
