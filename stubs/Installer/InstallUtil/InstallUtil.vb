' Stand-in for InstallUtil (the .NET installer tool the Windows Installer package ran as its custom action): runs the
' RunInstaller(True) classes of an assembly with the package's /key=value parameters in their Context, calls Install,
' then Commit, or Rollback when Install fails. Mono's installutil gives installers no Context, so this does the work.
' Message boxes the installers show are answered with OK and echoed, as an unattended (quiet) install does.
Imports System.Collections
Imports System.Configuration.Install
Imports System.Reflection
Imports System.Windows.Forms

Module InstallUtil

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("usage: InstallUtil [/uninstall] [/key=value ...] assembly")
            Return 2
        End If
        Console.OutputEncoding = New System.Text.UTF8Encoding(False)
        Dim ctx As New InstallContext()
        Dim uninstall As Boolean = False
        For Each a As String In args.Take(args.Length - 1)
            Dim p As String = a.TrimStart("/"c, "-"c)
            Dim eq As Integer = p.IndexOf("="c)
            If eq < 0 Then
                If p.ToLower = "u" OrElse p.ToLower = "uninstall" Then uninstall = True Else ctx.Parameters(p) = ""
            Else
                ctx.Parameters(p.Substring(0, eq)) = p.Substring(eq + 1).Trim(""""c)
            End If
        Next

        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, AddressOf AnswerBoxes
        answer.Start()

        Dim asm As Assembly = Assembly.LoadFrom(args(args.Length - 1))
        Dim rc As Integer = 0
        For Each t As Type In asm.GetTypes()
            If Not t.IsSubclassOf(GetType(Installer)) OrElse t.IsAbstract Then Continue For
            Dim ra As Object = t.GetCustomAttributes(GetType(System.ComponentModel.RunInstallerAttribute), True).FirstOrDefault()
            If ra Is Nothing OrElse Not ra.RunInstaller Then Continue For
            Dim inst As Installer = Activator.CreateInstance(t)
            inst.Context = ctx
            Dim state As New Hashtable
            Try
                If uninstall Then
                    inst.Uninstall(state)
                Else
                    inst.Install(state)
                    inst.Commit(state)
                End If
                Console.WriteLine(t.FullName & ": " & If(uninstall, "uninstalled", "installed"))
            Catch ex As Exception
                Console.WriteLine(t.FullName & ": " & ex.Message)
                If Not uninstall Then
                    Try
                        inst.Rollback(state)
                    Catch rex As Exception
                        Console.WriteLine(t.FullName & " rollback: " & rex.Message)
                    End Try
                End If
                rc = 1
            End Try
        Next
        answer.Stop()
        Return rc
    End Function

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            Dim text As Object = Nothing
            Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If fld IsNot Nothing Then text = fld.GetValue(f)
            Console.WriteLine("[" & f.Text & "] " & If(text, "").ToString().Replace(vbCr, "").Replace(vbLf, " ") & " -> OK")
            f.DialogResult = DialogResult.OK
        Next
    End Sub

End Module
