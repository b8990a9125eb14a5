' Stand-in for the Windows Installer package (ReisekostenSetup6.msi). The update server serves this
' program under the .msi name; Mono runs it when the shell is asked to open the file. It hands its
' MSI-style arguments (TARGETDIR=... ALLUSERS=... SETUPRK=...) to the install script beside it
' (stubs/Installer/install.sh), which lays the program and its databases, and waits for it.
Imports System.Diagnostics
Imports System.Reflection

Module Setup

    Function Main(ByVal args() As String) As Integer
        Dim script As String = ""
        For Each meta As AssemblyMetadataAttribute In Assembly.GetExecutingAssembly().GetCustomAttributes(GetType(AssemblyMetadataAttribute), False)
            If meta.Key = "InstallScript" Then script = meta.Value
        Next
        Dim info As New ProcessStartInfo("bash", """" & script & """ """ & Assembly.GetExecutingAssembly().Location & """")
        For Each arg As String In args
            info.Arguments &= " """ & arg & """"
        Next
        info.UseShellExecute = False
        Console.WriteLine("msiexec: " & info.Arguments)
        Dim run As Process = Process.Start(info)
        run.WaitForExit()
        Return run.ExitCode
    End Function

End Module
