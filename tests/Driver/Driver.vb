' Test helper: loads a program, runs its own entry point in this process and acts as its user.
' Usage: PROGRAM=<program.exe> ACTIONS=<actions> Driver.exe [program arguments]
' (program and actions come from the environment, so that the program sees only its own arguments)
' actions, comma-separated, done in order: Yes/No/OK/Cancel/... answers the next message box;
' click:<control> clicks a control of the open program window once it is visible and enabled;
' exit ends the program as a user who kills it would.
' Each message box is written to standard output as MSG|<caption>|<text>.
Imports System.IO
Imports System.Reflection

Module Driver

    Private actions As Queue(Of String)

    Function Main(ByVal args() As String) As Integer
        ' The program runs in a domain of its own, so that it is the entry assembly there and its .config is read.
        Dim program As String = Path.GetFullPath(Environment.GetEnvironmentVariable("PROGRAM"))
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"})
        domain.DoCallBack(AddressOf StartActing)
        Return domain.ExecuteAssembly(program, args)
    End Function

    Private Sub StartActing()
        actions = New Queue(Of String)(Environment.GetEnvironmentVariable("ACTIONS").Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, AddressOf Act
        timer.Start()
    End Sub

    Private Sub Act(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim box As Form = forms.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
        If box IsNot Nothing Then
            Dim text As Object = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
            Console.WriteLine("MSG|" & box.Text & "|" & CStr(text).Replace(vbCr, " ").Replace(vbLf, " "))
            Dim answer As String = If(actions.Count > 0 AndAlso Not actions.Peek().StartsWith("click:") AndAlso actions.Peek() <> "exit", actions.Dequeue(), "OK")
            box.DialogResult = CType([Enum].Parse(GetType(DialogResult), answer), DialogResult)
            Return
        End If
        If actions.Count > 0 AndAlso actions.Peek() = "exit" Then Console.WriteLine("EXIT") : Environment.Exit(0)
        If actions.Count = 0 OrElse Not actions.Peek().StartsWith("click:") Then Return
        Dim name As String = actions.Peek().Substring(6)
        For Each f As Form In forms
            Dim found() As Control = f.Controls.Find(name, True)
            If found.Length > 0 AndAlso found(0).Visible AndAlso found(0).Enabled Then
                actions.Dequeue()
                Console.WriteLine("CLICK|" & name)
                If TypeOf found(0) Is Button Then DirectCast(found(0), Button).PerformClick() Else found(0).GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(found(0), New Object() {EventArgs.Empty})
                Return
            End If
        Next
    End Sub

End Module
