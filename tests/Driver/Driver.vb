' Test helper: loads a program, runs its own entry point in this process and acts as its user.
' Usage: PROGRAM=<program.exe> ACTIONS=<actions> Driver.exe [program arguments]
' (program and actions come from the environment, so that the program sees only its own arguments)
' actions, comma-separated, done in order: Yes/No/OK/Cancel/... answers the next message box;
' click:<name> clicks a control or bar item (a field of an open window) once it is visible and enabled;
' set:<name>=<text> types text into such a control (its EditValue, else its Text), set:<view>.<field>=<text> into a grid cell;
' type:<name>=<text> enters it as a user does: focuses the field, sets it (a list editor opens its list and closes it
' on that entry), then goes on to the next field (its Leave and Validating run); type:<view>.<field>=<text> sends
' the text key by key into that grid cell's editor; \, in a text keeps a comma;
' in a file dialog set:fileNameComboBox=<path>,click:openSaveButton picks a file, in a folder dialog
' set:folderBrowserTreeView=<path>,click:okButton a folder;
' show:<view>.<field> writes that field of each row a grid view shows as SHOW|<view>.<field>|<value>;<value>...
' (show:<name> the text a field shows);
' input:<text> types text into an input box (Interaction.InputBox, a plain form) and clicks its OK;
' a save dialog's overwrite question is a message box (Yes); key:<name>=<keys> sends keys (e.g. Alt+Control+Shift+D)
' to the window holding <name>, as its KeyDown sees them with KeyPreview;
' wait waits until no modal window is open, wait:<ms> lets the program work that long before the next action;
' exit ends the program as a user who kills it would.
' Each message box is written to standard output as MSG|<caption>|<text>, each other window once shown as FORM|<caption>.
Imports System.IO
Imports System.Reflection

Module Driver

    Private actions As Queue(Of String)
    Private waitUntil As Date = Date.MinValue
    Private ReadOnly shown As New HashSet(Of Form)

    Function Main(ByVal args() As String) As Integer
        ' The program runs in a domain of its own, so that it is the entry assembly there and its .config is read.
        Dim program As String = Path.GetFullPath(Environment.GetEnvironmentVariable("PROGRAM"))
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"})
        ' Its command line names the program, not the driver, as when it is started itself: Mono's
        ' Application.ExecutablePath is its first entry, whose file version the program reads as its own.
        mono_runtime_set_main_args(args.Length + 1, {program}.Concat(args).ToArray())
        domain.DoCallBack(AddressOf StartActing)
        Return domain.ExecuteAssembly(program, args)
    End Function

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv() As String) As Integer
    End Function

    Private Sub StartActing()
        actions = New Queue(Of String)(Environment.GetEnvironmentVariable("ACTIONS").Replace("\,", vbNullChar).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(a) a.Replace(vbNullChar, ",")))
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, AddressOf Act
        timer.Start()
    End Sub

    Private Sub Act(ByVal sender As Object, ByVal e As EventArgs)
        ' a job that pumps messages while it runs (DoEvents, as under a progress window) has not ended: the user waits for it
        For Each frame As StackFrame In New StackTrace().GetFrames()
            If frame.GetMethod().Name = "RunLoop" Then Exit For
            If frame.GetMethod().Name = "DoEvents" Then Return
        Next
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim box As Form = forms.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
        If box IsNot Nothing Then
            Dim text As Object = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
            Console.WriteLine("MSG|" & box.Text & "|" & CStr(text).Replace(vbCr, " ").Replace(vbLf, " "))
            Dim answer As String = If(actions.Count > 0 AndAlso Not actions.Peek().Contains(":") AndAlso actions.Peek() <> "exit" AndAlso actions.Peek() <> "wait", actions.Dequeue(), "OK")
            box.DialogResult = CType([Enum].Parse(GetType(DialogResult), answer), DialogResult)
            Return
        End If
        For Each f As Form In forms.Where(Function(x) x.Visible AndAlso shown.Add(x))
            Console.WriteLine("FORM|" & f.Text)
        Next
        ' wait: until no modal window is open (the job that the last click started has ended)
        If actions.Count > 0 AndAlso actions.Peek() = "wait" Then
            If forms.Any(Function(f) f.Modal AndAlso f.Visible) Then Return
            actions.Dequeue()
            Console.WriteLine("WAIT")
            Return
        End If
        If actions.Count > 0 AndAlso actions.Peek().StartsWith("wait:") Then
            If waitUntil = Date.MinValue Then waitUntil = Date.Now.AddMilliseconds(CInt(actions.Peek().Substring(5)))
            If Date.Now >= waitUntil Then actions.Dequeue() : waitUntil = Date.MinValue
            Return
        End If
        Dim ask As Form = forms.LastOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)
        If actions.Count > 0 AndAlso actions.Peek().StartsWith("input:") AndAlso ask IsNot Nothing Then
            Console.WriteLine("INPUT|" & ask.Text & "|" & actions.Peek().Substring(6))
            ask.Controls.OfType(Of TextBox)().First().Text = actions.Dequeue().Substring(6)
            ask.AcceptButton.PerformClick()
            Return
        End If
        If actions.Count > 0 AndAlso actions.Peek() = "exit" Then Console.WriteLine("EXIT") : Environment.Exit(0)
        If actions.Count = 0 OrElse Not {"click:", "set:", "show:", "key:", "type:"}.Any(Function(a) actions.Peek().StartsWith(a)) Then Return
        Dim action As String = actions.Peek()
        Dim name As String = action.Substring(action.IndexOf(":"c) + 1)
        Dim value As String = Nothing
        If name.Contains("="c) Then value = name.Substring(name.IndexOf("="c) + 1) : name = name.Substring(0, name.IndexOf("="c))
        Dim field As String = Nothing
        If name.Contains(".") Then field = name.Substring(name.IndexOf("."c) + 1) : name = name.Substring(0, name.IndexOf("."c))
        ' the newest window first, as the user acts in the dialog on top (the main window has grids and fields of its own)
        For Each f As Form In Enumerable.Reverse(forms).Where(Function(x) x.Visible)
            Dim flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase
            Dim member As PropertyInfo = f.GetType().GetProperty(name, flags)
            Dim target As Object = If(member IsNot Nothing, member.GetValue(f, Nothing), f.GetType().GetField(name, flags)?.GetValue(f))
            ' the window of a common dialog (Mono's file dialogs): its controls are fields of the dialog behind it
            Dim owner As Object = If(target Is Nothing, f.GetType().GetField("owner", flags)?.GetValue(f), Nothing)
            Dim t As Type = owner?.GetType()
            Do Until t Is Nothing OrElse target IsNot Nothing
                target = t.GetField(name, flags Or BindingFlags.DeclaredOnly)?.GetValue(owner)
                t = t.BaseType
            Loop
            If target Is Nothing Then Continue For
            Dim enabled As PropertyInfo = target.GetType().GetProperty("Enabled")
            If TypeOf target Is Control AndAlso Not DirectCast(target, Control).Visible OrElse enabled IsNot Nothing AndAlso Not CBool(enabled.GetValue(target, Nothing)) Then Continue For
            actions.Dequeue()
            Console.WriteLine(action.Replace(":", "|"))
            If action.StartsWith("show:") Then
                Console.WriteLine("SHOW|" & action.Substring(5) & "|" & If(field Is Nothing, CStr(target.Text), String.Join(";", Enumerable.Range(0, CInt(target.RowCount)).Select(Function(i) CStr(target.GetRowCellValue(i, field))))))
                Return
            End If
            If field IsNot Nothing Then
                ' a grid view: set:<view>.<field>=<text> types into that cell of the focused row
                Dim grid As DataGridView = DirectCast(target.GridControl, Control).Controls.OfType(Of DataGridView)().First()
                Dim column As Object = target.Columns(field)
                Dim shown As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c) c.Tag Is column)
                If shown Is Nothing OrElse target.FocusedRowHandle < 0 Then Console.WriteLine("NOCELL|" & field) : Return
                grid.CurrentCell = grid.Rows(target.FocusedRowHandle).Cells(shown.Index)
                If TypeOf grid.CurrentCell Is DataGridViewCheckBoxCell Then
                    ' clicked as a user clicks it: the grid toggles the box and raises CellContentClick (the view validates and posts it)
                    If CBool(If(grid.CurrentCell.EditedFormattedValue, False)) <> CBool(value) Then
                        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex)})
                    End If
                Else
                    grid.BeginEdit(True)
                    If grid.EditingControl IsNot Nothing Then
                        grid.EditingControl.Text = value
                    Else ' the grid hosts the column's own editor once it has shown it
                        ' once it is there, typed into its text box, as a user types (a list editor then takes the entry its text begins)
                        Dim typeIn As MethodInvoker = Nothing
                        typeIn = Sub()
                                     If target.ActiveEditor Is Nothing Then grid.BeginEdit(True) : f.BeginInvoke(typeIn) : Return
                                     Dim typed As TextBox = DirectCast(target.ActiveEditor, Control).Controls.OfType(Of TextBox)().FirstOrDefault()
                                     If typed Is Nothing Then target.ActiveEditor.Text = value : Return
                                     If Not action.StartsWith("type:") Then typed.Text = value : Return
                                     ' type: key by key, each key (WM_CHAR) to the control that has the focus then
                                     typed.Focus() : typed.SelectAll()
                                     Dim getFocus As MethodInfo = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("GetFocus", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
                                     For Each c As Char In value
                                         Dim focus As IntPtr = CType(getFocus.Invoke(Nothing, Nothing), IntPtr)
                                         Dim has As Control = Control.FromHandle(focus)
                                         has?.GetType().GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(has, New Object() {Message.Create(focus, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
                                         Application.DoEvents()
                                     Next
                                 End Sub
                        f.BeginInvoke(typeIn)
                    End If
                End If
                Return
            End If
            If action.StartsWith("key:") Then
                f.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {New KeyEventArgs(CType([Enum].Parse(GetType(Keys), value.Replace("+", ",")), Keys))})
                Return
            End If
            If value IsNot Nothing Then
                Dim edit As PropertyInfo = If(If(target.GetType().GetProperty("EditValue"), target.GetType().GetProperty("SelectedPath")), target.GetType().GetProperty("Text"))
                ' after this tick, as a click, so that a window the new value opens finds the timer running
                f.BeginInvoke(New MethodInvoker(Sub()
                                                If action.StartsWith("type:") Then target.Focus()
                                                edit.SetValue(target, value, Nothing)
                                                If action.StartsWith("type:") Then
                                                    If target.GetType().GetMethod("ShowPopup", Type.EmptyTypes) IsNot Nothing Then target.ShowPopup() : target.ClosePopup()
                                                    Dim nextOne As Control = target
                                                    Do
                                                        nextOne = f.GetNextControl(nextOne, True)
                                                    Loop Until nextOne Is Nothing OrElse Not target.Contains(nextOne) AndAlso nextOne.CanSelect
                                                    nextOne?.Focus()
                                                End If
                                            End Sub))
                Return
            End If
            ' a grid is clicked where its user clicks it: on its rows
            If target.GetType().Name = "GridControl" Then target = DirectCast(target, Control).Controls.OfType(Of DataGridView)().First()
            Dim click As MethodInfo = target.GetType().GetMethod("PerformClick", Type.EmptyTypes)
            ' after this tick has ended, so that a window the click opens finds the timer running
            f.BeginInvoke(New MethodInvoker(Sub()
                                                If click IsNot Nothing Then click.Invoke(target, Nothing) Else target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
                                            End Sub))
            Return
        Next
    End Sub

End Module
