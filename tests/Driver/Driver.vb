' Test helper: loads a program, runs its own entry point in this process and acts as its user.
' Usage: Driver.exe <program.exe> <actions> [program arguments]
' actions, comma-separated, done in order: Yes/No/OK/Cancel/... answers the next message box;
' click:<control> clicks a control of the open program window once it is visible and enabled;
' exit ends the program as a user who kills it would.
' Each message box is written to standard output as MSG|<caption>|<text>.
Imports System.Reflection

Module Driver

    Private actions As Queue(Of String)

    Function Main(ByVal args() As String) As Integer
        actions = New Queue(Of String)(args(1).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries))
        Dim program As Assembly = Assembly.LoadFrom(args(0))
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, AddressOf Act
        timer.Start()
        Dim entry As MethodInfo = program.EntryPoint
        Dim rest() As String = args.Skip(2).ToArray()
        entry.Invoke(Nothing, If(entry.GetParameters().Length = 0, Nothing, New Object() {rest}))
        Return 0
    End Function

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
