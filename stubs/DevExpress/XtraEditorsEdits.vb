' Stand-in for the DevExpress.XtraEditors editors (BaseEdit and its kin): each is a WinForms control hosting the WinForms
' control that does the work (TextBox, MonthCalendar, ListBox, ListView, CheckBox, RadioButtons, PictureBox, ProgressBar, TrackBar).
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ' Holds EditValue and raises the events of its Properties (a RepositoryItem) with itself as sender.
    Public Class BaseEdit
        Inherits Control
        Private _props As RepositoryItem
        Private _lastBack As Color
        Protected Friend _value As Object
        Protected Updating As Integer
        Protected ReadOnly Inner As Control

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _props = CreateRepositoryItem()
            AddHandler _props.PropertiesChanged, AddressOf OnPropertiesChanged
            Inner = CreateInner()
            If Inner IsNot Nothing Then
                Inner.Dock = DockStyle.Fill
                Controls.Add(Inner)
                HookInner(Inner)
            End If
            Size = New Size(100, 20)
            ApplyProperties()
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem
        End Function

        Protected Overridable Function CreateInner() As Control
            Return Nothing
        End Function

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _props
            End Get
        End Property


        ' Makes this editor use (and raise the events of) a shared repository item.
        Friend Sub SetProperties(item As RepositoryItem)
            RemoveHandler _props.PropertiesChanged, AddressOf OnPropertiesChanged
            _props = item
            AddHandler item.PropertiesChanged, AddressOf OnPropertiesChanged
            ApplyProperties()
        End Sub

        Private Sub OnPropertiesChanged(sender As Object, e As EventArgs)
            ApplyProperties()
        End Sub

        ' Puts the settings of Properties on the hosted WinForms controls.
        Protected Overridable Sub ApplyProperties()
            If Inner Is Nothing Then Return
            _props.Appearance.ApplyTo(Inner)
            UpdateDisplay()
        End Sub

        ' Shows the current value in the hosted control.
        Protected Overridable Sub UpdateDisplay()
        End Sub

        Protected Sub HookInner(c As Control)
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.PreviewKeyDown, Sub(s, e) OnPreviewKeyDown(e)
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler c.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler c.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler c.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler c.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler c.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                SetEditValue(value, False)
            End Set
        End Property

        ' Raises EditValueChanging (which may cancel) and EditValueChanged; fromUser keeps the text being typed.
        Protected Function SetEditValue(v As Object, fromUser As Boolean) As Boolean
            If Object.Equals(v, _value) AndAlso (v Is Nothing OrElse _value Is Nothing OrElse v.GetType() Is _value.GetType()) Then
                If Not fromUser Then UpdateDisplay()
                Return True
            End If
            Dim a As New ChangingEventArgs(v)
            _props.RaiseEditValueChanging(Me, a)
            If a.Cancel Then
                UpdateDisplay()
                Return False
            End If
            _value = a.NewValue
            If Not fromUser Then UpdateDisplay()
            OnEditValueChanged()
            Return True
        End Function

        Protected Overridable Sub OnEditValueChanged()
            _props.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler _props.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler _props.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                _props.RaiseEditValueChanged(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event EditValueChanging As ChangingEventHandler
            AddHandler(value As ChangingEventHandler)
                AddHandler _props.EditValueChanging, value
            End AddHandler
            RemoveHandler(value As ChangingEventHandler)
                RemoveHandler _props.EditValueChanging, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ChangingEventArgs)
                _props.RaiseEditValueChanging(sender, e)
            End RaiseEvent
        End Event

        ' The text shown for the current value.
        Public Overridable Function GetDisplayText() As String
            Return _props.GetDisplayText(_value)
        End Function

        Public Overrides Property Text As String
            Get
                Return GetDisplayText()
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                MyBase.BackColor = value
                _lastBack = value
                If Inner IsNot Nothing Then
                    Try
                        Inner.BackColor = value
                    Catch ex As ArgumentException
                    End Try
                End If
            End Set
        End Property

        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Public ReadOnly Property EditorContainsFocus As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property


        Public Shadows Function Focus() As Boolean
            If Inner IsNot Nothing AndAlso Inner.CanFocus Then Return Inner.Focus()
            Return MyBase.Focus()
        End Function

        Public Shadows Sub [Select]()
            If Inner IsNot Nothing Then Inner.Select() Else MyBase.Select()
        End Sub

        Public Overridable Sub DeselectAll()
        End Sub


        Protected Overrides Sub OnTabStopChanged(e As EventArgs)
            MyBase.OnTabStopChanged(e)
            If Inner IsNot Nothing Then Inner.TabStop = TabStop
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            _props.RaiseKeyDown(Me, e)
        End Sub
        ' Focus given to the editor itself goes on to the hosted control.
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Inner IsNot Nothing AndAlso Inner.CanFocus AndAlso Not Inner.Focused Then Inner.Focus()
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            _props.RaiseLeave(Me, e)
        End Sub
        ' The value as a date (DateTime, Time); MinValue when it is none.
        Protected Function ValueAsDate() As Date
            If TypeOf _value Is Date Then Return CDate(_value)
            Dim d As Date
            If _value IsNot Nothing AndAlso Not IsDBNull(_value) AndAlso Date.TryParse(_value.ToString(), d) Then Return d
            Return Date.MinValue
        End Function
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Function CreateInner() As Control
            Dim tb As New TextBox
            AddHandler tb.TextChanged, AddressOf BoxTextChanged
            Return tb
        End Function

        Protected ReadOnly Property Box As TextBox
            Get
                Return DirectCast(Inner, TextBox)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            Dim p = Properties
            Box.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            Box.PasswordChar = p.PasswordChar
            Box.ReadOnly = p.ReadOnly
            Box.BorderStyle = If(p.BorderStyle = BorderStyles.NoBorder, BorderStyle.None, BorderStyle.Fixed3D)
            If p.Appearance.Options.UseTextOptions Then Box.TextAlign = p.Appearance.TextOptions.GetContentAlignment(HorizontalAlignment.Left)
            MyBase.ApplyProperties()
        End Sub

        Protected Overridable ReadOnly Property ShowsEditText As Boolean
            Get
                Return ContainsFocus AndAlso Not Properties.ReadOnly
            End Get
        End Property

        Protected Overrides Sub UpdateDisplay()
            Updating += 1
            Try
                Box.Text = If(ShowsEditText, Properties.GetEditText(_value), GetDisplayText())
            Finally
                Updating -= 1
            End Try
        End Sub

        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If Updating = 0 Then OnUserTextChanged()
        End Sub

        ' Typed text becomes the EditValue (parsed under the mask); a cancelled change restores the text.
        Protected Overridable Sub OnUserTextChanged()
            Dim v As Object = Nothing
            If Properties.Mask.TryParse(Box.Text, v) Then SetEditValue(v, True)
        End Sub

        Public Overrides Property Text As String
            Get
                If (_value Is Nothing OrElse IsDBNull(_value)) AndAlso Not ShowsEditText Then Return ""
                Return Box.Text
            End Get
            Set(value As String)
                Dim v As Object = Nothing
                If Not Properties.Mask.TryParse(If(value, ""), v) Then v = value
                EditValue = v
            End Set
        End Property

        Public Overrides Sub DeselectAll()
            Box.DeselectAll()
        End Sub



        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Properties.Mask.RejectsChar(e.KeyChar) Then e.Handled = True
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            UpdateDisplay()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            UpdateDisplay()
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides Sub ApplyProperties()
            Box.Multiline = True
            Box.ScrollBars = Properties.ScrollBars
            Box.WordWrap = Properties.WordWrap
            Box.AcceptsReturn = True
            MyBase.ApplyProperties()
        End Sub
    End Class

    ' A text box with the editor buttons of Properties.Buttons beside it.
    Public Class ButtonEdit
        Inherits TextEdit
        Private _btns As List(Of Button)
        Private _sig As String

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
                Properties.RaiseButtonClick(sender, e)
            End RaiseEvent
        End Event


        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If Properties.TextEditStyle <> TextEditStyles.Standard Then
                Box.ReadOnly = True
                If Not Properties.Appearance.Options.UseBackColor Then Box.BackColor = SystemColors.Window
            End If
            RebuildButtons()
        End Sub

        ' The WinForms buttons, made again whenever the button list changes.
        Protected Overridable Function GetShownButtons() As IEnumerable(Of EditorButton)
            Return Properties.Buttons.Where(Function(b) b.Visible)
        End Function

        Protected Sub RebuildButtons()
            If _btns Is Nothing Then _btns = New List(Of Button)
            Dim shown = GetShownButtons().ToList()
            Dim sig = String.Join("|", shown.Select(Function(b) String.Join(",", Runtime.CompilerServices.RuntimeHelpers.GetHashCode(b), b.Caption, b.Enabled, b.IsLeft, b.Width, If(b.Image Is Nothing, 0, b.Image.GetHashCode()))))
            If sig = _sig AndAlso _btns.Count = shown.Count Then Return
            _sig = sig
            For Each b In _btns
                Controls.Remove(b)
                b.Dispose()
            Next
            _btns.Clear()
            For Each eb In shown
                Dim cap = eb.GetDisplayCaption()
                Dim w = If(eb.Width > 0, eb.Width, If(eb.Image Is Nothing AndAlso cap.Length > 3, TextRenderer.MeasureText(cap, Font).Width + 10, 20))
                Dim b As New Button With {.Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right), .Width = w, .TabStop = False,
                    .Text = If(eb.Image Is Nothing, cap, ""), .Image = eb.Image, .Enabled = eb.Enabled, .Tag = eb,
                    .FlatStyle = FlatStyle.System, .Padding = Padding.Empty, .Margin = Padding.Empty}
                Dim target = eb
                AddHandler b.Click, Sub(s, e) OnEditorButtonClick(target)
                If eb.ToolTip <> "" Then ToolTipController.DefaultController.SetToolTip(b, eb.ToolTip)
                _btns.Add(b)
                Controls.Add(b)
            Next
        End Sub

        Protected Overridable Sub OnEditorButtonClick(eb As EditorButton)
            Dim a As New ButtonPressedEventArgs(eb)
            Properties.RaiseButtonClick(Me, a)
        End Sub

    End Class

    ' A button edit whose action button (Properties.ActionButtonIndex) or Alt+Down opens a drop-down (ToolStripDropDown).
    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Private _dd As ToolStripDropDown
        Private _host As ToolStripControlHost
        Private _closing As Boolean

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property

        Public Custom Event QueryPopUp As CancelEventHandler
            AddHandler(value As CancelEventHandler)
                AddHandler Properties.QueryPopUp, value
            End AddHandler
            RemoveHandler(value As CancelEventHandler)
                RemoveHandler Properties.QueryPopUp, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As CancelEventArgs)
                Properties.RaiseQueryPopUp(sender, e)
            End RaiseEvent
        End Event


        Public Custom Event CloseUp As CloseUpEventHandler
            AddHandler(value As CloseUpEventHandler)
                AddHandler Properties.CloseUp, value
            End AddHandler
            RemoveHandler(value As CloseUpEventHandler)
                RemoveHandler Properties.CloseUp, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As CloseUpEventArgs)
                Properties.RaiseCloseUp(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event Closed As ClosedEventHandler
            AddHandler(value As ClosedEventHandler)
                AddHandler Properties.Closed, value
            End AddHandler
            RemoveHandler(value As ClosedEventHandler)
                RemoveHandler Properties.Closed, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ClosedEventArgs)
                Properties.RaiseClosed(sender, e)
            End RaiseEvent
        End Event

        ' Mono's ToolStripControlHost also disposes its control from the finalizer, which fails there.
        Private Class PopupHost
            Inherits ToolStripControlHost
            Public Sub New(c As Control)
                MyBase.New(c)
            End Sub
            Protected Overrides Sub Dispose(disposing As Boolean)
                If disposing Then MyBase.Dispose(disposing)
            End Sub
        End Class

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _dd IsNot Nothing Then
                _dd.Dispose()
                _dd = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _dd IsNot Nothing AndAlso _dd.Visible
            End Get
        End Property

        Protected Overridable Function CreatePopupControl() As Control
            Return New ListBox
        End Function

        ' Loads the popup control with the choices and the current value.
        Protected Overridable Sub FillPopup(c As Control)
        End Sub

        ' The value picked in the popup.
        Protected Overridable Function GetPopupValue(c As Control) As Object
            Return _value
        End Function

        Protected Overridable Function GetPopupSize(c As Control) As Size
            Return New Size(Math.Max(Width, Properties.PopupWidth), 150)
        End Function

        ' Whether closing the popup by clicking outside keeps the choice made in it.
        Protected Overridable ReadOnly Property AcceptOnOuterClose As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub ShowPopup()
            If IsPopupOpen OrElse Properties.ReadOnly OrElse Not Enabled Then Return
            Dim a As New CancelEventArgs
            Properties.RaiseQueryPopUp(Me, a)
            If a.Cancel Then Return
            If _dd Is Nothing Then
                Dim c = CreatePopupControl()
                _host = New PopupHost(c) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False}
                _dd = New ToolStripDropDown With {.Padding = Padding.Empty, .AutoClose = True}
                _dd.Items.Add(_host)
                AddHandler _dd.Closed, AddressOf DropDownClosed
            End If
            FillPopup(_host.Control)
            _host.Size = GetPopupSize(_host.Control)
            _dd.Show(Me, New Point(0, Height))
            _host.Control.Focus()
        End Sub

        Public Sub ClosePopup()
            ClosePopup(True)
        End Sub

        Public Sub CancelPopup()
            ClosePopup(False)
        End Sub

        Protected Sub ClosePopup(accept As Boolean)
            If Not IsPopupOpen Then Return
            Dim v = If(accept, GetPopupValue(_host.Control), _value)
            _closing = True
            _dd.Close()
            _closing = False
            FinishClose(v, accept)
        End Sub

        Private Sub FinishClose(v As Object, accept As Boolean)
            Dim e As New CloseUpEventArgs(v, accept)
            Properties.RaiseCloseUp(Me, e)
            If e.AcceptValue Then SetEditValue(e.Value, False)
            Properties.RaiseClosed(Me, New ClosedEventArgs())
            If Box.CanFocus Then Box.Focus()
        End Sub

        Private Sub DropDownClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            If _closing Then Return
            If AcceptOnOuterClose Then
                FinishClose(GetPopupValue(_host.Control), True)
            Else
                FinishClose(_value, False)
            End If
        End Sub

        Protected Overrides Sub OnEditorButtonClick(eb As EditorButton)
            Dim a As New ButtonPressedEventArgs(eb)
            If eb.Index = Properties.ActionButtonIndex Then
                If IsPopupOpen Then CancelPopup() Else ShowPopup()
            End If
            Properties.RaiseButtonClick(Me, a)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If (e.Alt AndAlso e.KeyCode = Keys.Down) OrElse e.KeyCode = Keys.F4 Then
                ShowPopup()
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If Properties.TextEditStyle <> TextEditStyles.Standard AndAlso Properties.ShowDropDown = ShowDropDown.SingleClick Then ShowPopup()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If Properties.TextEditStyle <> TextEditStyles.Standard AndAlso Properties.ShowDropDown = ShowDropDown.DoubleClick Then ShowPopup()
        End Sub

        ' Keys in the popup list: Enter takes the choice, Escape drops it.
        Protected Sub HookPopupKeys(c As Control)
            AddHandler c.KeyDown, Sub(s, e)
                                      If e.KeyCode = Keys.Enter Then
                                          ClosePopup(True) : e.Handled = True
                                      ElseIf e.KeyCode = Keys.Escape Then
                                          ClosePopup(False) : e.Handled = True
                                      End If
                                  End Sub
        End Sub
    End Class

    ' A date box; the popup is a MonthCalendar.
    Public Class DateEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        ''' <summary>
        ''' DateTime can only be read in this stub, unlike DevExpress, where setting
        ''' DateEdit.DateTime also sets the EditValue; here a date has to be set through EditValue.
        ''' </summary>
        Public ReadOnly Property DateTime As Date
            Get
                Return ValueAsDate()
            End Get
        End Property

        Private Function InRange(d As Date) As Boolean
            If Properties.MinValue <> Date.MinValue AndAlso d < Properties.MinValue Then Return False
            If Properties.MaxValue <> Date.MinValue AndAlso d > Properties.MaxValue Then Return False
            Return True
        End Function

        ' Typed text counts once it is a whole date in range; an empty box clears the date unless nulls are barred.
        Protected Overrides Sub OnUserTextChanged()
            Dim v As Object = Nothing
            If Not Properties.Mask.TryParse(Box.Text, v) Then Return
            If v Is Nothing AndAlso Properties.AllowNullInput = DefaultBoolean.False Then Return
            If v IsNot Nothing AndAlso Not InRange(CDate(v)) Then Return
            SetEditValue(v, True)
        End Sub

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Properties.RaiseDateTimeChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function CreatePopupControl() As Control
            Dim mc As New MonthCalendar With {.MaxSelectionCount = 1}
            AddHandler mc.DateSelected, Sub(s, e) ClosePopup(True)
            HookPopupKeys(mc)
            Return mc
        End Function

        Protected Overrides Sub FillPopup(c As Control)
            Dim mc = DirectCast(c, MonthCalendar)
            mc.ShowToday = Properties.ShowToday
            mc.ShowWeekNumbers = Properties.ShowWeekNumbers
            mc.MinDate = If(Properties.MinValue <> Date.MinValue, Properties.MinValue, New Date(1753, 1, 1))
            mc.MaxDate = If(Properties.MaxValue <> Date.MinValue, Properties.MaxValue, New Date(9998, 12, 31))
            Dim d = If(TypeOf _value Is Date, CDate(_value), Date.Today)
            If d >= mc.MinDate AndAlso d <= mc.MaxDate Then mc.SetDate(d)
        End Sub

        Protected Overrides Function GetPopupValue(c As Control) As Object
            Return DirectCast(c, MonthCalendar).SelectionStart.Date
        End Function

        Protected Overrides Function GetPopupSize(c As Control) As Size
            Return New Size(250, 200)
        End Function
    End Class

    ' A time box (mask HH:mm and the like) with spin buttons and the Up/Down keys.
    Public Class TimeEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Public Property Time As Date
            Get
                Return ValueAsDate()
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Private _spin As Panel

        ' The spin buttons sit stacked in one narrow column, as in DevExpress.
        Protected Overrides Function GetShownButtons() As IEnumerable(Of EditorButton)
            If _spin Is Nothing Then
                _spin = New Panel With {.Dock = DockStyle.Right, .Width = 16}
                Dim up As New Button With {.Text = "▲", .Dock = DockStyle.Top, .TabStop = False, .Padding = Padding.Empty, .Font = New Font(FontFamily.GenericSansSerif, 5.0F)}
                Dim dn As New Button With {.Text = "▼", .Dock = DockStyle.Fill, .TabStop = False, .Padding = Padding.Empty, .Font = up.Font}
                AddHandler _spin.Resize, Sub() up.Height = _spin.Height \ 2
                AddHandler up.Click, Sub() Spin(True)
                AddHandler dn.Click, Sub() Spin(False)
                _spin.Controls.Add(dn)
                _spin.Controls.Add(up)
                Controls.Add(_spin)
            End If
            Return New EditorButton() {}
        End Function

        ' Typed time keeps the date part of the value it replaces.
        Protected Overrides Sub OnUserTextChanged()
            Dim v As Object = Nothing
            If Not Properties.Mask.TryParse(Box.Text, v) Then Return
            If v IsNot Nothing AndAlso TypeOf _value Is Date Then v = CDate(_value).Date + CDate(v).TimeOfDay
            SetEditValue(v, True)
        End Sub

        Private Sub Spin(up As Boolean)
            If Properties.ReadOnly Then Return
            Dim t = If(TypeOf _value Is Date, CDate(_value), Date.Today)
            Dim hours = Box.SelectionStart < 3
            Dim n = If(up, 1, -1)
            EditValue = If(hours, t.AddHours(n), t.AddMinutes(n))
            Box.SelectionStart = If(hours, 0, Math.Min(3, Box.Text.Length))
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                Spin(e.KeyCode = Keys.Up)
                e.Handled = True
            End If
        End Sub
    End Class

    ' A text box with a ListBox of Properties.Items as popup.
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Private _lastIndex As Integer = -1

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property

        Public Custom Event SelectedIndexChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.SelectedIndexChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.SelectedIndexChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseSelectedIndexChanged(sender, e)
            End RaiseEvent
        End Event

        Private Function IndexOfValue(v As Object) As Integer
            If v Is Nothing OrElse IsDBNull(v) Then Return -1
            Dim items = Properties.Items
            For i As Integer = 0 To items.Count - 1
                If Object.Equals(items(i), v) Then Return i
            Next
            For i As Integer = 0 To items.Count - 1
                If items(i) IsNot Nothing AndAlso String.Equals(items(i).ToString(), v.ToString()) Then Return i
            Next
            Return -1
        End Function

        Public Property SelectedIndex As Integer
            Get
                Return IndexOfValue(_value)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value), Nothing)
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, Properties.Items(i), _value)
            End Get
            Set(value As Object)
                ' Only an element of Items (or Nothing) is taken, as in DevExpress.
                If value Is Nothing OrElse IndexOfValue(value) >= 0 Then EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Function CreatePopupControl() As Control
            Dim lb As New ListBox With {.IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle}
            AddHandler lb.MouseClick, Sub(s, e) If lb.IndexFromPoint(e.Location) >= 0 Then ClosePopup(True)
            HookPopupKeys(lb)
            Return lb
        End Function

        Protected Overrides Sub FillPopup(c As Control)
            Dim lb = DirectCast(c, ListBox)
            lb.BeginUpdate()
            lb.Items.Clear()
            For Each it In Properties.Items
                lb.Items.Add(If(it, ""))
            Next
            lb.EndUpdate()
            lb.SelectedIndex = SelectedIndex
        End Sub

        Protected Overrides Function GetPopupValue(c As Control) As Object
            Dim i = DirectCast(c, ListBox).SelectedIndex
            Return If(i >= 0, Properties.Items(i), _value)
        End Function

        Protected Overrides Function GetPopupSize(c As Control) As Size
            Dim lb = DirectCast(c, ListBox)
            Dim rows = Math.Max(1, Math.Min(Properties.Items.Count, Properties.DropDownRows))
            Return New Size(Math.Max(Width, Properties.PopupWidth), rows * lb.ItemHeight + 4)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse IsPopupOpen OrElse Properties.ReadOnly OrElse e.Alt Then Return
            If (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) AndAlso Properties.Items.Count > 0 Then
                Dim i = SelectedIndex + If(e.KeyCode = Keys.Down, 1, -1)
                SelectedIndex = Math.Max(0, Math.Min(Properties.Items.Count - 1, i))
                e.Handled = True
            End If
        End Sub
    End Class

    ' A one-line box whose popup edits the whole multi-line text.
    Public Class MemoExEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoExEdit
        End Function
        Protected Overrides Function CreatePopupControl() As Control
            Return New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical}
        End Function
        Protected Overrides Sub FillPopup(c As Control)
            c.Text = Convert.ToString(If(IsDBNull(_value), "", _value))
        End Sub
        Protected Overrides Function GetPopupValue(c As Control) As Object
            Return c.Text
        End Function
        Protected Overrides ReadOnly Property AcceptOnOuterClose As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Public Class FontEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemFontEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemFontEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemFontEdit)
            End Get
        End Property
    End Class

    ' Checked values as "a, b"; the popup is a CheckedListBox.
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckedComboBoxEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property AcceptOnOuterClose As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides Function CreatePopupControl() As Control
            Dim lb As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False}
            HookPopupKeys(lb)
            Return lb
        End Function
        Protected Overrides Sub FillPopup(c As Control)
            Dim lb = DirectCast(c, CheckedListBox)
            Properties.SetCheckedItems(_value)
            lb.Items.Clear()
            For Each it In Properties.Items
                lb.Items.Add(it, it.CheckState)
            Next
        End Sub
        Protected Overrides Function GetPopupValue(c As Control) As Object
            Dim lb = DirectCast(c, CheckedListBox)
            For i As Integer = 0 To lb.Items.Count - 1
                Properties.Items(i).SetState(lb.GetItemCheckState(i))
            Next
            Return Properties.GetCheckedItemsText()
        End Function
        Protected Overrides Function GetPopupSize(c As Control) As Size
            Return New Size(Math.Max(Width, Properties.PopupWidth), Math.Max(1, Math.Min(Properties.Items.Count, 10)) * 18 + 6)
        End Function
    End Class

    ' Lists the rows of Properties.DataSource in a ListView popup and yields the ValueMember of the picked row.
    Public Class LookUpEdit
        Inherits PopupBaseEdit
        Private _typed As Boolean

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property

        Public Function GetColumnValue(fieldName As String) As Object
            Return Properties.GetFieldValue(Properties.GetDataSourceRowByKeyValue(_value), fieldName)
        End Function


        ''' <summary>
        ''' ItemIndex can only be read in this stub, unlike DevExpress, where setting
        ''' LookUpEdit.ItemIndex picks that row of the data source; here a row has to be picked by
        ''' setting EditValue to its ValueMember value.
        ''' </summary>
        Public ReadOnly Property ItemIndex As Integer
            Get
                Return Properties.GetDataSourceRowIndex(Properties.ValueMember, _value)
            End Get
        End Property

        Protected Overrides ReadOnly Property ShowsEditText As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub OnUserTextChanged()
            _typed = True
        End Sub

        ' A text given in code picks the row that shows it, as typing does.
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim dm = If(Properties.DisplayMember = "", Properties.ValueMember, Properties.DisplayMember)
                Dim row = Properties.GetRows().Cast(Of Object)().FirstOrDefault(Function(r) Convert.ToString(Properties.GetFieldValue(r, dm)) = value)
                If row Is Nothing Then MyBase.Text = value Else EditValue = Properties.GetFieldValue(row, Properties.ValueMember)
            End Set
        End Property

        ' Typed text picks the first row whose display text starts with it; empty text clears the value.
        Private Sub CommitTyped()
            If Not _typed Then Return
            _typed = False
            Dim t = Box.Text
            If t = "" Then
                SetEditValue(Nothing, False)
                Return
            End If
            Dim dm = If(Properties.DisplayMember = "", Properties.ValueMember, Properties.DisplayMember)
            For Each row In Properties.GetRows()
                If Convert.ToString(Properties.GetFieldValue(row, dm)).StartsWith(t, StringComparison.CurrentCultureIgnoreCase) Then
                    SetEditValue(Properties.GetFieldValue(row, Properties.ValueMember), False)
                    Return
                End If
            Next
            UpdateDisplay()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            CommitTyped()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then CommitTyped()
            MyBase.OnKeyDown(e)
        End Sub

        Private Function ShownColumns() As List(Of LookUpColumnInfo)
            Dim cols = Properties.Columns.Where(Function(c) c.Visible).ToList()
            If cols.Count = 0 Then cols.Add(New LookUpColumnInfo(If(Properties.DisplayMember = "", Properties.ValueMember, Properties.DisplayMember)))
            Return cols
        End Function

        Protected Overrides Function CreatePopupControl() As Control
            Dim lv As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
            AddHandler lv.MouseClick, Sub(s, e) If lv.GetItemAt(e.X, e.Y) IsNot Nothing Then ClosePopup(True)
            HookPopupKeys(lv)
            Return lv
        End Function

        Protected Overrides Sub FillPopup(c As Control)
            Dim lv = DirectCast(c, ListView)
            Dim cols = ShownColumns()
            lv.BeginUpdate()
            lv.Items.Clear()
            lv.Columns.Clear()
            lv.HeaderStyle = ColumnHeaderStyle.Nonclickable
            For Each col In cols
                lv.Columns.Add(col.Caption, Math.Max(col.Width, 40) + 20,
                               If(col.Alignment = HorzAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left))
            Next
            Dim rows = Properties.GetRows()
            Dim order = Enumerable.Range(0, rows.Count).ToList()
            Dim sortCol = Properties.Columns.FirstOrDefault(Function(k) k.SortOrder <> DevExpress.Data.ColumnSortOrder.None)
            If sortCol IsNot Nothing Then
                Dim key = Function(i As Integer) Properties.GetFieldValue(rows(i), sortCol.FieldName)
                Dim cmp As Comparison(Of Integer) = Function(a, b) Collections.Comparer.Default.Compare(If(IsDBNull(key(a)), Nothing, key(a)), If(IsDBNull(key(b)), Nothing, key(b)))
                order.Sort(If(sortCol.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, cmp, Function(a, b) cmp(b, a)))
            End If
            Dim current = ItemIndex
            For Each i In order
                Dim texts = cols.Select(Function(col) col.FormatInfo.GetDisplayText(Properties.GetFieldValue(rows(i), col.FieldName))).ToArray()
                Dim it As New ListViewItem(texts) With {.Tag = i}
                lv.Items.Add(it)
                If i = current Then it.Selected = True : it.Focused = True
            Next
            lv.EndUpdate()
            If lv.SelectedItems.Count > 0 Then lv.SelectedItems(0).EnsureVisible()
        End Sub

        Protected Overrides Function GetPopupValue(c As Control) As Object
            Dim lv = DirectCast(c, ListView)
            If lv.SelectedItems.Count = 0 Then Return _value
            Return Properties.GetDataSourceValue(Properties.ValueMember, CInt(lv.SelectedItems(0).Tag))
        End Function

        Protected Overrides Function GetPopupSize(c As Control) As Size
            Dim lv = DirectCast(c, ListView)
            Dim w = SystemInformation.VerticalScrollBarWidth + 8
            For Each ch As ColumnHeader In lv.Columns
                w += ch.Width
            Next
            Dim rows = Math.Max(1, Math.Min(lv.Items.Count, Properties.DropDownRows))
            Return New Size(Math.Max(Math.Max(Width, Properties.PopupWidth), w), (rows + 1) * (lv.Font.Height + 8) + 8)
        End Function
    End Class

    ' A check box; EditValue is ValueChecked or ValueUnchecked of Properties.
    Public Class CheckEdit
        Inherits BaseEdit
        Private _wasChecked As Boolean

        Public Sub New()
            _value = Properties.ValueUnchecked
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Protected Overrides Function CreateInner() As Control
            Dim cb As New CheckBox With {.AutoCheck = False}
            AddHandler cb.Click, Sub(s, e) Toggle()
            Return cb
        End Function

        Public Custom Event CheckedChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.CheckedChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.CheckedChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseCheckedChanged(sender, e)
            End RaiseEvent
        End Event

        Private Sub Toggle()
            If Properties.ReadOnly Then Return
            Checked = Not Checked
        End Sub

        Public Property Checked As Boolean
            Get
                Return Properties.IsChecked(_value)
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property


        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            If Checked <> _wasChecked Then
                _wasChecked = Checked
                Properties.RaiseCheckedChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub ApplyProperties()
            Dim cb = DirectCast(Inner, CheckBox)
            cb.Text = Properties.Caption
            cb.CheckAlign = If(Properties.GlyphAlignment = HorzAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            cb.TextAlign = ContentAlignment.MiddleLeft
            MyBase.ApplyProperties()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            Dim cb = DirectCast(Inner, CheckBox)
            cb.Checked = Checked
            If Properties.CheckStyle = CheckStyles.UserDefined Then
                cb.Image = If(Checked, Properties.PictureChecked, Properties.PictureUnchecked)
                cb.ImageAlign = ContentAlignment.MiddleLeft
                cb.TextImageRelation = TextImageRelation.ImageBeforeText
            End If
        End Sub

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
    End Class

    ' Radio buttons for Properties.Items; EditValue is the picked item's Value.
    Public Class RadioGroup
        Inherits BaseEdit
        Private _radios As List(Of RadioButton)
        Private _lastIndex As Integer = -1

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Protected Overrides Function CreateInner() As Control
            Return New Panel
        End Function

        Public Custom Event SelectedIndexChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.SelectedIndexChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.SelectedIndexChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseSelectedIndexChanged(sender, e)
            End RaiseEvent
        End Event

        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.GetItemIndexByValue(_value)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
            End If
            MyBase.OnEditValueChanged()
        End Sub

        Protected Overrides Sub ApplyProperties()
            If _radios Is Nothing Then _radios = New List(Of RadioButton)
            For Each r In _radios
                Inner.Controls.Remove(r)
                r.Dispose()
            Next
            _radios.Clear()
            For Each it In Properties.Items
                Dim r As New RadioButton With {.AutoCheck = False, .Text = it.Description, .Enabled = it.Enabled, .Tag = it}
                Dim item = it
                AddHandler r.Click, Sub(s, e)
                                        If Not Properties.ReadOnly Then EditValue = item.Value
                                        OnClick(e)
                                    End Sub
                AddHandler r.MouseDown, Sub(s, e) OnMouseDown(e)
                AddHandler r.KeyDown, Sub(s, e) OnKeyDown(e)
                _radios.Add(r)
                Inner.Controls.Add(r)
            Next
            LayoutRadios()
            MyBase.ApplyProperties()
        End Sub

        ' Items fill columns (Properties.Columns, or as many rows as the height holds).
        Private Sub LayoutRadios()
            If _radios Is Nothing OrElse _radios.Count = 0 Then Return
            Dim n = _radios.Count
            Dim rows As Integer
            If Properties.Columns > 0 Then
                rows = CInt(Math.Ceiling(n / Properties.Columns))
            Else
                rows = Math.Max(1, Math.Min(n, (Height - 4) \ 20))
            End If
            Dim cols = CInt(Math.Ceiling(n / rows))
            Dim w = Math.Max(20, (Width - 4) \ cols)
            Dim h = Math.Max(16, (Height - 4) \ rows)
            For i As Integer = 0 To n - 1
                _radios(i).SetBounds(2 + (i \ rows) * w, 2 + (i Mod rows) * h, w, Math.Min(h, 24))
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutRadios()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If _radios Is Nothing Then Return
            Dim sel = SelectedIndex
            For i As Integer = 0 To _radios.Count - 1
                _radios(i).Checked = (i = sel)
                _radios(i).TabStop = (i = sel) OrElse (sel < 0 AndAlso i = 0)
            Next
        End Sub

        Public Shadows Function Focus() As Boolean
            Dim i = Math.Max(0, SelectedIndex)
            If _radios IsNot Nothing AndAlso i < _radios.Count Then Return _radios(i).Focus()
            Return MyBase.Focus()
        End Function
    End Class

    ' A PictureBox; EditValue is an Image or the bytes of one.
    Public Class PictureEdit
        Inherits BaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property

        Protected Overrides Function CreateInner() As Control
            Return New PictureBox
        End Function

        Public Property Image As Image
            Get
                If TypeOf _value Is Image Then Return DirectCast(_value, Image)
                If TypeOf _value Is Byte() Then
                    Try
                        Return Image.FromStream(New IO.MemoryStream(DirectCast(_value, Byte())))
                    Catch ex As ArgumentException
                    End Try
                End If
                Return Nothing
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            Dim pb = DirectCast(Inner, PictureBox)
            Dim img = Image
            pb.Image = img
            Select Case Properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical
                    pb.SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom
                    pb.SizeMode = PictureBoxSizeMode.Zoom
                Case PictureSizeMode.Squeeze
                    pb.SizeMode = If(img IsNot Nothing AndAlso (img.Width > Width OrElse img.Height > Height), PictureBoxSizeMode.Zoom, PictureBoxSizeMode.CenterImage)
                Case Else
                    pb.SizeMode = PictureBoxSizeMode.CenterImage
            End Select
        End Sub
    End Class

    Public Class BaseStyleProgressBar
        Inherits BaseEdit
        Protected Overrides Function CreateInner() As Control
            Return New ProgressBar
        End Function
        Protected ReadOnly Property Bar As ProgressBar
            Get
                Return DirectCast(Inner, ProgressBar)
            End Get
        End Property
    End Class

    ' A ProgressBar; Position is the EditValue.
    Public Class ProgressBarControl
        Inherits BaseStyleProgressBar

        Public Sub New()
            _value = 0
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property

        Public Property Position As Integer
            Get
                Try
                    Return CInt(_value)
                Catch ex As Exception
                    Return Properties.Minimum
                End Try
            End Get
            Set(value As Integer)
                EditValue = Math.Max(Properties.Minimum, Math.Min(Properties.Maximum, value))
            End Set
        End Property


        Protected Overrides Sub ApplyProperties()
            Bar.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
            Bar.Maximum = Properties.Maximum
            Bar.Step = Properties.Step
            MyBase.ApplyProperties()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            Bar.Value = Math.Max(Bar.Minimum, Math.Min(Bar.Maximum, Position))
            Bar.Refresh()
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits BaseStyleProgressBar

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            Bar.Style = ProgressBarStyle.Marquee
            MyBase.ApplyProperties()
        End Sub
    End Class

    ' A TrackBar; the EditValue is its Value.
    Public Class ZoomTrackBarControl
        Inherits BaseEdit

        Public Sub New()
            _value = 0
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemZoomTrackBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemZoomTrackBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemZoomTrackBar)
            End Get
        End Property

        Protected Overrides Function CreateInner() As Control
            Dim tb As New TrackBar With {.TickStyle = TickStyle.None}
            AddHandler tb.ValueChanged, Sub(s, e) If Updating = 0 Then SetEditValue(tb.Value, True)
            Return tb
        End Function

        ''' <summary>
        ''' Value can only be read in this stub, unlike DevExpress, where the track bar's Value can
        ''' also be set; here a position has to be set through EditValue.
        ''' </summary>
        Public ReadOnly Property Value As Integer
            Get
                Return CInt(_value)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            Dim tb = DirectCast(Inner, TrackBar)
            tb.Minimum = Properties.Minimum
            tb.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            MyBase.ApplyProperties()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            Dim tb = DirectCast(Inner, TrackBar)
            Updating += 1
            tb.Value = Math.Max(tb.Minimum, Math.Min(tb.Maximum, Value))
            Updating -= 1
        End Sub
    End Class

End Namespace
