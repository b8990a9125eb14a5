' Stand-in for DevExpress.XtraEditors forms and plain controls: XtraForm, PanelControl, GroupControl, LabelControl, SimpleButton,
' XtraScrollableControl, ListBoxControl, CheckedListBoxControl, DataNavigator and XtraMessageBox, each on its WinForms twin.
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        TopCenter
        MiddleCenter
        MiddleRight
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum LineLocation
        [Default]
        Bottom
    End Enum

    Public Enum LabelLineOrientation
        [Default]
        Horizontal
    End Enum

    Public Enum NavigatorButtonsTextLocation
        None
        Center
        [End]
    End Enum

    Public Class XtraForm
        Inherits Form
        ' Windows Forms raises only FormClosing when Application.Exit closes the forms; Mono raises Closing too.
        Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
            If New System.Diagnostics.StackTrace().GetFrames().Any(Function(f) f.GetMethod().DeclaringType Is GetType(Application) AndAlso f.GetMethod().Name = "Exit") Then Return
            MyBase.OnClosing(e)
        End Sub
        ''' <summary>
        ''' The appearance is created but never linked to the form, so its colours and font do not
        ''' reach it. On a DevExpress XtraForm, Appearance settings are applied to the form.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        ' The designer stores the form's background through these.
        Public Property BackgroundImageStore As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property
        Public Property BackgroundImageLayoutStore As ImageLayout
            Get
                Return BackgroundImageLayout
            End Get
            Set(value As ImageLayout)
                BackgroundImageLayout = value
            End Set
        End Property
    End Class


    ' Appearance of a plain control: used colours and font go onto the control when they change.
    Friend Module AppearanceLink
        Public Sub Link(app As AppearanceObject, c As Control)
            AddHandler app.Changed, Sub() app.ApplyTo(c)
        End Sub
        Public Function ToContent(h As HorzAlignment, v As VertAlignment, fallback As ContentAlignment) As ContentAlignment
            If h = HorzAlignment.Default AndAlso v = VertAlignment.Default Then Return fallback
            Dim col = If(h = HorzAlignment.Center, 1, If(h = HorzAlignment.Far, 2, 0))
            Dim row = If(v = VertAlignment.Top, 0, If(v = VertAlignment.Bottom, 2, 1))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Module

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Private _border As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' LookAndFeel is only held here, and nothing reads it, so skin and style settings change
        ''' nothing. A DevExpress PanelControl paints according to its look and feel.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Sub New()
            AppearanceLink.Link(Appearance, Me)
            MyBase.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        End Sub
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None,
                    If(value = BorderStyles.Style3D, Windows.Forms.BorderStyle.Fixed3D, Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Private _caption As String = ""
        Private _showCaption As Boolean = True
        ''' <summary>
        ''' Stored only: the group box border stays as GroupBox draws it. The DevExpress
        ''' GroupControl draws the chosen border style.
        ''' </summary>
        Public Property BorderStyle As BorderStyles
        ' Without caption the group box draws no title (its Text still holds it).
        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                MyBase.Text = If(value, _caption, "")
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                MyBase.Text = If(_showCaption, _caption, "")
            End Set
        End Property
        Public Sub New()
            AppearanceLink.Link(Appearance, Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraScrollableControl
        Inherits Panel
        Public Sub New()
            AutoScroll = True
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Private _mode As LabelAutoSizeMode
        Private _border As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' LookAndFeel is only held here, and nothing reads it, so skin and style settings leave
        ''' the label as a plain Label.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' LineColor, LineLocation, LineVisible and LineOrientation are only stored, and no line is
        ''' ever drawn. A DevExpress LabelControl draws a line beside its text when LineVisible is
        ''' set.
        ''' </summary>
        Public Property LineColor As Color
        Public Property LineLocation As LineLocation
        Public Property LineVisible As Boolean
        Public Property LineOrientation As LabelLineOrientation
        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub()
                                               Appearance.ApplyTo(Me)
                                               If Appearance.Image IsNot Nothing Then Image = Appearance.Image
                                               TextAlign = AppearanceLink.ToContent(Appearance.TextOptions.HAlignment, Appearance.TextOptions.VAlignment, ContentAlignment.TopLeft)
                                           End Sub
        End Sub
        Public Property ToolTip As String
            Get
                Return ToolTipController.DefaultController.Tip.GetToolTip(Me)
            End Get
            Set(value As String)
                ToolTipController.DefaultController.SetToolTip(Me, value)
            End Set
        End Property
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder OrElse value = BorderStyles.Default, Windows.Forms.BorderStyle.None,
                    If(value = BorderStyles.Style3D, Windows.Forms.BorderStyle.Fixed3D, Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _mode
            End Get
            Set(value As LabelAutoSizeMode)
                _mode = value
                AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property
        ' Vertical auto-size: the width stays, the height follows the wrapped text.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If _mode = LabelAutoSizeMode.Vertical AndAlso Width > 0 Then
                Height = TextRenderer.MeasureText(Text, Font, New Size(Width, Integer.MaxValue), TextFormatFlags.WordBreak).Height + Padding.Vertical
            End If
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Private _loc As ImageLocation
        Private _tip As SuperToolTip
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            AppearanceLink.Link(Appearance, Me)
        End Sub
        Public Property ImageLocation As ImageLocation
            Get
                Return _loc
            End Get
            Set(value As ImageLocation)
                _loc = value
                Select Case value
                    Case ImageLocation.MiddleCenter
                        ImageAlign = ContentAlignment.MiddleCenter
                        TextImageRelation = If(Text = "", TextImageRelation.Overlay, TextImageRelation.ImageBeforeText)
                    Case ImageLocation.TopCenter
                        TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.MiddleRight
                        TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else
                        TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
            End Set
        End Property
        Public Property SuperTip As SuperToolTip
            Get
                Return _tip
            End Get
            Set(value As SuperToolTip)
                _tip = value
                ToolTipController.DefaultController.SetSuperTip(Me, value)
            End Set
        End Property
        Public Property ToolTip As String
            Get
                Return ToolTipController.DefaultController.Tip.GetToolTip(Me)
            End Get
            Set(value As String)
                ToolTipController.DefaultController.SetToolTip(Me, value)
            End Set
        End Property
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If Image IsNot Nothing AndAlso Text <> "" AndAlso TextImageRelation = TextImageRelation.Overlay Then TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    ' A ListBox whose SelectedValue also works with plain Items (as DevExpress does).
    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub New()
            IntegralHeight = False
        End Sub
        Public Function GetItemValue(index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            If DataSource IsNot Nothing AndAlso ValueMember <> "" Then Return FilterItemOnProperty(Items(index), ValueMember)
            Return Items(index)
        End Function
        Public Shadows Property SelectedValue As Object
            Get
                If DataSource IsNot Nothing Then Return MyBase.SelectedValue
                Return GetItemValue(SelectedIndex)
            End Get
            Set(value As Object)
                If DataSource IsNot Nothing Then
                    MyBase.SelectedValue = value
                    Return
                End If
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(Items(i), value) OrElse (value IsNot Nothing AndAlso String.Equals(Convert.ToString(Items(i)), value.ToString())) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A CheckedListBox over CheckedListBoxItems; ItemCheck reports the new state after it is set, by user or code.
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        ''' <summary>
        ''' This ItemCheck passes arguments that hold neither the item's index nor its new state, so
        ''' handlers must read Items to find what changed. The DevExpress arguments carry both.
        ''' </summary>
        Public Shadows Event ItemCheck As ItemCheckEventHandler
        Private ReadOnly _items As New CheckedListBoxItemCollection
        Private _sync As Boolean
        Public Sub New()
            IntegralHeight = False
            AddHandler _items.CollectionChanged, Sub() SyncItems()
            AddHandler _items.ItemStateChanged, Sub(s, e)
                                                    Dim i = _items.IndexOf(DirectCast(s, CheckedListBoxItem))
                                                    If i >= 0 AndAlso i < MyBase.Items.Count Then SetItemCheckState(i, _items(i).CheckState)
                                                End Sub
        End Sub
        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
            Get
                Return _items
            End Get
        End Property
        Private Sub SyncItems()
            _sync = True
            BeginUpdate()
            MyBase.Items.Clear()
            For Each it In _items
                MyBase.Items.Add(it, it.CheckState)
            Next
            EndUpdate()
            _sync = False
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Protected Overrides Sub OnItemCheck(ice As Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If _sync OrElse ice.Index >= _items.Count Then Return
            If Not _items(ice.Index).Enabled AndAlso ice.NewValue <> ice.CurrentValue Then
                ice.NewValue = ice.CurrentValue
                Return
            End If
            _items(ice.Index).SetState(ice.NewValue)
            RaiseEvent ItemCheck(Me, New Controls.ItemCheckEventArgs())
        End Sub
    End Class

    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Shows the standard Windows Forms message box rather than a skinned DevExpress dialog.
        ''' Every argument is passed straight through to MessageBox.Show.
        ''' </summary>
        Public Shared Function Show(text As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.None, Optional defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
    End Class

    ' ---- Navigator (DataNavigator here; the grid's embedded navigator can use the same button set) ----
    Public Enum NavigatorButtonType
        Custom
        First
        PrevPage
        Prev
        [Next]
        NextPage
        Last
        Append
        Remove
        Edit
        EndEdit
        CancelEdit
    End Enum

    Public Class NavigatorButton
        Public Event Changed As EventHandler
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Public ReadOnly Property ButtonType As NavigatorButtonType
        Public Property ImageIndex As Integer = -1
        Public Sub New(type As NavigatorButtonType)
            ButtonType = type
        End Sub
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class NavigatorButtonsBase
        Public Event Changed As EventHandler
        Public ReadOnly Property ButtonByType As New Dictionary(Of NavigatorButtonType, NavigatorButton)
        Public Sub New()
            For Each t As NavigatorButtonType In [Enum].GetValues(GetType(NavigatorButtonType))
                If t = NavigatorButtonType.Custom Then Continue For
                Dim b As New NavigatorButton(t)
                AddHandler b.Changed, Sub() RaiseEvent Changed(Me, EventArgs.Empty)
                ButtonByType(t) = b
            Next
        End Sub
        Public ReadOnly Property Append As NavigatorButton
            Get
                Return ButtonByType(NavigatorButtonType.Append)
            End Get
        End Property
        Public ReadOnly Property Remove As NavigatorButton
            Get
                Return ButtonByType(NavigatorButtonType.Remove)
            End Get
        End Property
        Public ReadOnly Property EndEdit As NavigatorButton
            Get
                Return ButtonByType(NavigatorButtonType.EndEdit)
            End Get
        End Property
        Public ReadOnly Property CancelEdit As NavigatorButton
            Get
                Return ButtonByType(NavigatorButtonType.CancelEdit)
            End Get
        End Property
    End Class

    Public Class NavigatorButtonClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As NavigatorButton
        Public Property Handled As Boolean
        Public Sub New(button As NavigatorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub NavigatorButtonClickEventHandler(sender As Object, e As NavigatorButtonClickEventArgs)

    ' Buttons that move through DataSource with the form's CurrencyManager, add, remove, end and cancel edits.
    Public Class DataNavigator
        Inherits FlowLayoutPanel
        Public Event ButtonClick As NavigatorButtonClickEventHandler
        Private _ds As Object
        Private _cm As CurrencyManager
        Private ReadOnly _label As New Label With {.AutoSize = True, .Margin = New Padding(4, 5, 4, 0)}
        Private ReadOnly _map As New Dictionary(Of NavigatorButton, Button)
        Public ReadOnly Property Buttons As New NavigatorButtonsBase
        Public Property TextStringFormat As String = "Record {0} of {1}"
        Public Property TextLocation As NavigatorButtonsTextLocation = NavigatorButtonsTextLocation.Center

        Public Sub New()
            WrapContents = False
            Dim caps = {"|◄", "◄◄", "◄", "►", "►►", "►|", "+", "-", "✎", "✓", "×"}
            Dim k = 0
            For Each t As NavigatorButtonType In [Enum].GetValues(GetType(NavigatorButtonType))
                If t = NavigatorButtonType.Custom Then Continue For
                Dim nb = Buttons.ButtonByType(t)
                Dim b As New Button With {.Text = caps(k), .Width = 26, .Height = 22, .Margin = New Padding(1), .TabStop = False}
                k += 1
                AddHandler b.Click, Sub() DoClick(nb)
                _map(nb) = b
                Controls.Add(b)
            Next
            Controls.Add(_label)
            AddHandler Buttons.Changed, Sub() UpdateState()
            UpdateState()
        End Sub

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value
                Bind()
            End Set
        End Property


        Private Sub Bind()
            If _cm IsNot Nothing Then
                RemoveHandler _cm.PositionChanged, AddressOf OnCmChanged
                RemoveHandler _cm.ListChanged, AddressOf OnCmChanged
            End If
            _cm = Nothing
            If _ds IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                _cm = DirectCast(BindingContext(_ds), CurrencyManager)
                AddHandler _cm.PositionChanged, AddressOf OnCmChanged
                AddHandler _cm.ListChanged, AddressOf OnCmChanged
            End If
            UpdateState()
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            MyBase.OnBindingContextChanged(e)
            Bind()
        End Sub

        Private Sub OnCmChanged(sender As Object, e As EventArgs)
            UpdateState()
        End Sub

        Private Sub UpdateState()
            Dim n = If(_cm Is Nothing, 0, _cm.Count)
            Dim p = If(_cm Is Nothing, -1, _cm.Position)
            For Each kv In _map
                Dim t = kv.Key.ButtonType
                Dim can = _cm IsNot Nothing AndAlso (Not (t = NavigatorButtonType.First OrElse t = NavigatorButtonType.Prev OrElse t = NavigatorButtonType.PrevPage) OrElse p > 0) AndAlso
                          (Not (t = NavigatorButtonType.Last OrElse t = NavigatorButtonType.Next OrElse t = NavigatorButtonType.NextPage) OrElse p < n - 1) AndAlso
                          (t <> NavigatorButtonType.Remove OrElse n > 0)
                kv.Value.Visible = kv.Key.Visible
                kv.Value.Enabled = kv.Key.Enabled AndAlso can
            Next
            _label.Visible = TextLocation <> NavigatorButtonsTextLocation.None
            _label.Text = String.Format(If(TextStringFormat, ""), If(n = 0, 0, p + 1), n)
        End Sub

        Private Sub DoClick(nb As NavigatorButton)
            Dim a As New NavigatorButtonClickEventArgs(nb)
            RaiseEvent ButtonClick(Me, a)
            If a.Handled OrElse _cm Is Nothing Then Return
            Select Case nb.ButtonType
                Case NavigatorButtonType.First : _cm.Position = 0
                Case NavigatorButtonType.PrevPage : _cm.Position = Math.Max(0, _cm.Position - 10)
                Case NavigatorButtonType.Prev : _cm.Position -= 1
                Case NavigatorButtonType.Next : _cm.Position += 1
                Case NavigatorButtonType.NextPage : _cm.Position = Math.Min(_cm.Count - 1, _cm.Position + 10)
                Case NavigatorButtonType.Last : _cm.Position = _cm.Count - 1
                Case NavigatorButtonType.Append : _cm.AddNew()
                Case NavigatorButtonType.Remove : If _cm.Count > 0 Then _cm.RemoveAt(_cm.Position)
                Case NavigatorButtonType.EndEdit : _cm.EndCurrentEdit()
                Case NavigatorButtonType.CancelEdit : _cm.CancelCurrentEdit()
            End Select
            UpdateState()
        End Sub
    End Class

End Namespace
