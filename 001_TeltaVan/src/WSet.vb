' Module WSet: frees memory after large data loads (garbage collection and, on Windows, trimming the working set).
Public Module WSet

    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As IntPtr, ByVal dwMaximumWorkingSetSize As IntPtr) As Boolean

    Public Sub SetWorkingSet()
        GC.Collect()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, New IntPtr(-1), New IntPtr(-1))
        End If
    End Sub

    Public Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        SetWorkingSet()
    End Sub

End Module
