' Stand-in for the remote-support tool pcvisit.exe that the update server serves: TeltaVan downloads it into its data
' folder's System directory and starts it from there (Mono runs a managed program whatever its name). It writes that it
' was started, and as what, and ends.
Module RemoteSupport

    Sub Main()
        Console.WriteLine("pcvisit: started as " & Environment.GetCommandLineArgs()(0))
    End Sub

End Module
