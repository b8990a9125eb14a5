' Stand-in for DevExpress.XtraEditors.Controls: editor buttons, item collections, look-up columns and the editors' event arguments.
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Close
        Right
        Left
        Up
        Down
        OK
        Combo
        Ellipsis
        Delete
        Undo
        Redo
        Plus
        Minus
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        Search
        Clear
        DropDown
        DateTime
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum CheckStyles
        Standard
        UserDefined
        Style14
        Style16
    End Enum

    Public Enum ShowDropDown
        Never
        SingleClick
        DoubleClick
    End Enum

    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        Squeeze
        StretchHorizontal
        StretchVertical
    End Enum

    Public Enum ProgressViewStyle
        Solid
        Broken
    End Enum

    ' A list that reports every change through CollectionChanged.
    Public Class NotifyCollection(Of T)
        Inherits OwnedCollection(Of T)
        Public Event CollectionChanged As EventHandler
        Private _lock As Integer
        Public Sub New()
            Changed = AddressOf OnChanged
        End Sub
        Protected Sub OnChanged()
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub BeginUpdate()
            _lock += 1
        End Sub
        Public Sub EndUpdate()
            _lock -= 1
            OnChanged()
        End Sub
        Public Overrides Sub AddRange(items As IEnumerable)
            BeginUpdate()
            MyBase.AddRange(items)
            EndUpdate()
        End Sub
    End Class

    Public Class EditorButton
        Public Event Changed As EventHandler
        Friend Collection As EditorButtonCollection
        Private _kind As ButtonPredefines = ButtonPredefines.Combo
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _image As Image
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property ToolTip As String = ""

        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            _kind = kind
        End Sub
        ''' <summary>
        ''' imageAlignment is ignored here, while the DevExpress constructor keeps it for placing
        ''' the image on the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean,
                       isLeft As Boolean, imageAlignment As HorzAlignment, image As Image)
            Me.New(kind)
            _caption = If(caption, "") : Me.Width = width : _enabled = enabled : _visible = visible
            Me.IsLeft = isLeft : _image = image
        End Sub
        ''' <summary>
        ''' Only kind, caption, width, enabled, visible, isLeft, image and toolTip are kept.
        ''' imageLocation, shortcut, appearance, tag, superTip and enableImageTransparency are
        ''' dropped, whereas the DevExpress constructor stores them on the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean,
                       isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut,
                       appearance As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip,
                       enableImageTransparency As Boolean)
            Me.New(kind)
            _caption = If(caption, "") : Me.Width = width : _enabled = enabled : _visible = visible
            Me.IsLeft = isLeft : _image = image
            Me.ToolTip = If(toolTip, "")
        End Sub

        Private Sub Chg()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        ''' <summary>
        ''' Caption, Visible and Image are read-only here, set only through the constructors.
        ''' DevExpress lets them be changed afterwards.
        ''' </summary>
        Public ReadOnly Property Caption As String
            Get
                Return _caption
            End Get
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Chg()
            End Set
        End Property
        Public ReadOnly Property Visible As Boolean
            Get
                Return _visible
            End Get
        End Property
        Public ReadOnly Property Image As Image
            Get
                Return _image
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property
        ' The text a WinForms button shows for this kind.
        Public Function GetDisplayCaption() As String
            Select Case _kind
                Case ButtonPredefines.Glyph : Return If(_image Is Nothing AndAlso _caption = "", "...", _caption)
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.DateTime, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▼"
                Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "▲"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "◄"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "►"
                Case ButtonPredefines.Ellipsis : Return "..."
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "×"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Undo : Return "↶"
                Case ButtonPredefines.Redo : Return "↷"
                Case ButtonPredefines.Search : Return "?"
            End Select
            Return _caption
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyCollection(Of EditorButton)
        Public Sub New()
            Attach = Sub(b)
                         b.Collection = Me
                         AddHandler b.Changed, Sub() OnChanged()
                     End Sub
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Property NewValue As Object
        Public Sub New(newValue As Object)
            Me.NewValue = newValue
        End Sub
    End Class
    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property AcceptValue As Boolean
        Public Sub New(value As Object, acceptValue As Boolean)
            Me.Value = value
            Me.AcceptValue = acceptValue
        End Sub
    End Class
    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Class ClosedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)

    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    ''' <summary>
    ''' Empty in this stub. The DevExpress class carries the checked item's Index and State, which
    ''' this one does not provide.
    ''' </summary>
    Public Class ItemCheckEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public ReadOnly Property FormatInfo As New FormatInfo
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
            Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.New(fieldName)
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, width As Integer, caption As String)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String,
                       visible As Boolean, alignment As HorzAlignment)
            Me.New(fieldName, caption, width)
            FormatInfo.FormatType = formatType
            FormatInfo.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String,
                       visible As Boolean, alignment As HorzAlignment, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotifyCollection(Of LookUpColumnInfo)
        Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyCollection(Of RadioGroupItem)
        Public Function GetItemIndexByValue(value As Object) As Integer
            For i As Integer = 0 To Count - 1
                If Object.Equals(Me(i).Value, value) Then Return i
                If Me(i).Value IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso
                   String.Equals(Me(i).Value.ToString(), value.ToString()) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyCollection(Of Object)
        Public Overloads Function Add(item As Object) As Integer
            MyBase.Add(item)
            Return Count - 1
        End Function
    End Class

    Public Class CheckedListBoxItem
        Friend StateChanged As Action(Of CheckedListBoxItem)
        Private _state As CheckState
        Public Property Value As Object
        Public Property Enabled As Boolean = True
        Public Property CheckState As CheckState
            Get
                Return _state
            End Get
            Set(value As CheckState)
                If _state = value Then Return
                _state = value
                If StateChanged IsNot Nothing Then StateChanged(Me)
            End Set
        End Property
        Friend Sub SetState(value As CheckState)
            _state = value
        End Sub
        Public Sub New(value As Object, checkState As CheckState)
            Me.Value = value
            Me.CheckState = checkState
        End Sub
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Inherits NotifyCollection(Of CheckedListBoxItem)
        Public Event ItemStateChanged As EventHandler
        Public Sub New()
            Attach = Sub(item) item.StateChanged = Sub(it) RaiseEvent ItemStateChanged(it, EventArgs.Empty)
        End Sub
        Public Overloads Sub Add(value As Object, state As CheckState, enabled As Boolean)
            Add(New CheckedListBoxItem(value, state) With {.Enabled = enabled})
        End Sub
    End Class

End Namespace
