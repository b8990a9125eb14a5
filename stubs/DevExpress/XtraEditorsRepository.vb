' Stand-in for DevExpress.XtraEditors.Repository and .Mask: the editors' settings (RepositoryItem*), shared by a stand-alone
' editor (its Properties) and by grid columns and bar items, which get a live WinForms editor from CreateEditor().
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
    End Enum

    Public Enum AutoCompleteType
        [Default]
        Strong
        Optimistic
    End Enum

    Public Class MaskProperties
        Public Event Changed As EventHandler
        Private _type As MaskType = MaskType.None
        Private _mask As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property AutoComplete As AutoCompleteType
        Public Property MaskType As MaskType
            Get
                Return _type
            End Get
            Set(value As MaskType)
                _type = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property EditMask As String
            Get
                Return _mask
            End Get
            Set(value As String)
                _mask = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public ReadOnly Property IsDate As Boolean
            Get
                Return _type = MaskType.DateTime OrElse _type = MaskType.DateTimeAdvancingCaret
            End Get
        End Property
        ' Text of a value under a numeric or date mask; Nothing when the mask does not format.
        Public Function Format(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If _mask = "" OrElse Not (IsDate OrElse _type = MaskType.Numeric) Then Return Nothing
            Try
                If _type = MaskType.Numeric Then Return String.Format("{0:" & _mask & "}", CDec(v))
                Return String.Format("{0:" & _mask & "}", CDate(v))
            Catch ex As Exception
                Return Convert.ToString(v)
            End Try
        End Function
        ' Parses text under the mask: True with the value (Nothing for empty) or False if the text does not fit.
        Public Function TryParse(text As String, ByRef value As Object) As Boolean
            value = text
            If _type = MaskType.Numeric Then
                If text.Trim() = "" Then value = Nothing : Return True
                Dim d As Decimal
                Dim t = text.Replace(Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Replace("%", "").Trim()
                If Not Decimal.TryParse(t, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return False
                value = d
            ElseIf IsDate Then
                If text.Trim() = "" Then value = Nothing : Return True
                Dim d As Date
                Dim ok = (_mask <> "" AndAlso _mask.Length > 1 AndAlso Date.TryParseExact(text, _mask, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d)) OrElse Date.TryParse(text, d)
                If Not ok Then Return False
                value = d
            End If
            Return True
        End Function
        ' Keys that a numeric mask refuses.
        Public Function RejectsChar(c As Char) As Boolean
            If _type <> MaskType.Numeric OrElse Char.IsControl(c) OrElse Char.IsDigit(c) Then Return False
            Dim nf = Globalization.NumberFormatInfo.CurrentInfo
            Return Not (c = "-"c OrElse nf.NumberDecimalSeparator.Contains(c) OrElse nf.NumberGroupSeparator.Contains(c))
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ScrollThumbStyle
        Bar
        ArrowDownRight
    End Enum

    ' Settings and events of an editor. The events are raised by the editor that uses the item, with itself as sender;
    ' value events stay silent between BeginInit and EndInit (while the designer sets the editor up).
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Event PropertiesChanged As EventHandler
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event Leave As EventHandler

        Private _readOnly As Boolean
        Private _border As BorderStyles
        Protected Initializing As Integer
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property AllowFocused As Boolean = True
        Public Property UseParentBackground As Boolean
        Public Property NullText As String = ""
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf OnSubChanged
            AddHandler DisplayFormat.Changed, AddressOf OnSubChanged
        End Sub

        Protected Sub OnSubChanged(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        Protected Sub OnPropertiesChanged()
            If Initializing = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnPropertiesChanged()
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value : OnPropertiesChanged()
            End Set
        End Property


        ' A new WinForms editor that works with this item's settings and raises this item's events (grid cells, bar items).
        Public Function CreateEditor() As BaseEdit
            Dim ed = CreateEditorInstance()
            ed.SetProperties(Me)
            Return ed
        End Function

        Protected Overridable Function CreateEditorInstance() As BaseEdit
            Return New TextEdit
        End Function

        ' The text a cell or bar item shows for a value.
        Public Overridable Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Return DisplayFormat.GetDisplayText(editValue)
        End Function


        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing += 1
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            If Initializing > 0 Then Initializing -= 1
            OnPropertiesChanged()
        End Sub

        Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            If Initializing > 0 Then Return
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            If Initializing > 0 Then Return
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _max As Integer
        Private _pwd As Char
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property ValidateOnEnterKey As Boolean
        Public Sub New()
            AddHandler Mask.Changed, AddressOf OnSubChanged
        End Sub
        Public Property MaxLength As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property PasswordChar As Char
            Get
                Return _pwd
            End Get
            Set(value As Char)
                _pwd = value : OnPropertiesChanged()
            End Set
        End Property
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New TextEdit
        End Function
        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            If Mask.UseMaskAsDisplayFormat OrElse DisplayFormat.IsEmpty Then
                Dim s = Mask.Format(editValue)
                If s IsNot Nothing Then Return s
            End If
            Return MyBase.GetDisplayText(editValue)
        End Function
        ' The text shown while the value is edited.
        Public Overridable Function GetEditText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Dim s = Mask.Format(editValue)
            If s IsNot Nothing Then Return s
            If Not EditFormat.IsEmpty Then Return EditFormat.GetDisplayText(editValue)
            Return Convert.ToString(editValue)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property LinesCount As Integer
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New MemoEdit
        End Function
    End Class


    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        Private _style As TextEditStyles
        Private _defaultOnly As Boolean
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Sub New()
            Buttons.Add(New EditorButton(DefaultButtonKind))
            _defaultOnly = True
            AddHandler Buttons.CollectionChanged, AddressOf OnSubChanged
        End Sub
        Protected Overridable ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Ellipsis
            End Get
        End Property
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value : OnPropertiesChanged()
            End Set
        End Property
        ' The designer lists every button, the default one included: it replaces the button made by the constructor.
        Public Overrides Sub BeginInit()
            If _defaultOnly AndAlso Initializing = 0 Then Buttons.Clear()
            MyBase.BeginInit()
        End Sub
        Public Overrides Sub EndInit()
            If _defaultOnly AndAlso Buttons.Count = 0 Then Buttons.Add(New EditorButton(DefaultButtonKind))
            _defaultOnly = False
            MyBase.EndInit()
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New ButtonEdit
        End Function
        Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Event QueryPopUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Public Property ActionButtonIndex As Integer
        Public Property ShowDropDown As ShowDropDown = ShowDropDown.SingleClick
        Public Property PopupWidth As Integer
        Public Property ShowPopupShadow As Boolean = True
        Protected Overrides ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Combo
            End Get
        End Property
        Friend Sub RaiseQueryPopUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
        Friend Sub RaiseClosed(sender As Object, e As ClosedEventArgs)
            RaiseEvent Closed(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New MemoExEdit
        End Function
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Sub New()
            AddHandler Items.CollectionChanged, AddressOf OnSubChanged
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New ComboBoxEdit
        End Function
        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            If Initializing > 0 Then Return
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
        Public Sub New()
            For Each f In FontFamily.Families
                Items.Add(f.Name)
            Next
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New FontEdit
        End Function
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New CheckedComboBoxEdit
        End Function
        ' "a, b" from the checked items' values.
        Public Function GetCheckedItemsText() As String
            Return String.Join(", ", Items.Where(Function(i) i.CheckState = CheckState.Checked).Select(Function(i) Convert.ToString(i.Value)))
        End Function
        Public Sub SetCheckedItems(value As Object)
            Dim parts = Convert.ToString(If(IsDBNull(value), "", value)).Split(","c).Select(Function(p) p.Trim()).ToList()
            For Each i In Items
                i.SetState(If(parts.Contains(Convert.ToString(i.Value)), CheckState.Checked, CheckState.Unchecked))
            Next
        End Sub
    End Class

    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _ds As Object
        Private _display As String = ""
        Private _value As String = ""
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property DisplayMember As String
            Get
                Return _display
            End Get
            Set(value As String)
                _display = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Public Property ValueMember As String
            Get
                Return _value
            End Get
            Set(value As String)
                _value = If(value, "") : OnPropertiesChanged()
            End Set
        End Property

        ' The rows of DataSource (DataTable, DataView, DataSet, BindingSource or any list).
        Public Function GetRows() As IList
            If _ds Is Nothing Then Return New ArrayList
            Return ListBindingHelper.GetList(_ds, "")
        End Function

        Public Function GetFieldValue(row As Object, fieldName As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return row
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                Return If(drv.Row.Table.Columns.Contains(fieldName), drv(fieldName), Nothing)
            End If
            Dim pd = TypeDescriptor.GetProperties(row).Find(fieldName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(row))
        End Function

        Friend Shared Function SameKey(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse IsDBNull(a) OrElse b Is Nothing OrElse IsDBNull(b) Then Return False
            Return Object.Equals(a, b) OrElse String.Equals(a.ToString(), b.ToString())
        End Function

        Public Function GetDataSourceRowIndex(fieldName As String, value As Object) As Integer
            Dim rows = GetRows()
            For i As Integer = 0 To rows.Count - 1
                If SameKey(GetFieldValue(rows(i), fieldName), value) Then Return i
            Next
            Return -1
        End Function

        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Dim i = GetDataSourceRowIndex(_value, keyValue)
            Return If(i < 0, Nothing, GetRows()(i))
        End Function

        Public Function GetDataSourceValue(fieldName As String, rowIndex As Integer) As Object
            Dim rows = GetRows()
            If rowIndex < 0 OrElse rowIndex >= rows.Count Then Return Nothing
            Return GetFieldValue(rows(rowIndex), fieldName)
        End Function



        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Dim row = GetDataSourceRowByKeyValue(editValue)
            If row Is Nothing Then Return ""
            Return DisplayFormat.GetDisplayText(GetFieldValue(row, If(_display = "", _value, _display)))
        End Function

    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property SearchMode As SearchMode = SearchMode.AutoComplete
        Public Sub New()
            NullText = "[EditValue is null]"
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New LookUpEdit
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Event DateTimeChanged As EventHandler
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MinValue
        Public Property ShowToday As Boolean = True
        Public Property ShowWeekNumbers As Boolean
        Public Property VistaEditTime As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "d"
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime : Mask.EditMask = "d"
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New DateEdit
        End Function
        Friend Sub RaiseDateTimeChanged(sender As Object, e As EventArgs)
            If Initializing > 0 Then Return
            RaiseEvent DateTimeChanged(sender, e)
        End Sub
        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Return DisplayFormat.GetDisplayText(editValue)
        End Function
        Public Overrides Function GetEditText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Return If(EditFormat.IsEmpty, DisplayFormat, EditFormat).GetDisplayText(editValue)
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "t"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "t"
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime : Mask.EditMask = "t"
        End Sub
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New TimeEdit
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Event CheckedChanged As EventHandler
        Private _caption As String = "Check"
        Private _style As CheckStyles
        Private _pc, _pu As Image
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property GlyphAlignment As HorzAlignment
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : OnPropertiesChanged()
            End Set
        End Property
        Public Property CheckStyle As CheckStyles
            Get
                Return _style
            End Get
            Set(value As CheckStyles)
                _style = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property PictureChecked As Image
            Get
                Return _pc
            End Get
            Set(value As Image)
                _pc = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property PictureUnchecked As Image
            Get
                Return _pu
            End Get
            Set(value As Image)
                _pu = value : OnPropertiesChanged()
            End Set
        End Property
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New CheckEdit
        End Function
        ' Checked for a value, as the editor reads it.
        Public Function IsChecked(editValue As Object) As Boolean
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return False
            If Object.Equals(editValue, ValueChecked) Then Return True
            If Object.Equals(editValue, ValueUnchecked) Then Return False
            Try
                Return CBool(editValue)
            Catch ex As Exception
                Return String.Equals(editValue.ToString(), Convert.ToString(ValueChecked), StringComparison.OrdinalIgnoreCase)
            End Try
        End Function
        Public Overrides Function GetDisplayText(editValue As Object) As String
            Return If(IsChecked(editValue), "Checked", "Unchecked")
        End Function
        Friend Sub RaiseCheckedChanged(sender As Object, e As EventArgs)
            If Initializing > 0 Then Return
            RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public Event SelectedIndexChanged As EventHandler
        Private _cols As Integer
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Sub New()
            AddHandler Items.CollectionChanged, AddressOf OnSubChanged
        End Sub
        Public Property Columns As Integer
            Get
                Return _cols
            End Get
            Set(value As Integer)
                _cols = value : OnPropertiesChanged()
            End Set
        End Property
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New RadioGroup
        End Function
        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim i = Items.GetItemIndexByValue(editValue)
            Return If(i < 0, "", Items(i).Description)
        End Function
        Friend Sub RaiseSelectedIndexChanged(sender As Object, e As EventArgs)
            If Initializing > 0 Then Return
            RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _size As PictureSizeMode
        Public Property ShowMenu As Boolean = True
        Public Property SizeMode As PictureSizeMode
            Get
                Return _size
            End Get
            Set(value As PictureSizeMode)
                _size = value : OnPropertiesChanged()
            End Set
        End Property
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New PictureEdit
        End Function
        Public Overrides Function GetDisplayText(editValue As Object) As String
            Return ""
        End Function
    End Class

    Public Class RepositoryItemBaseProgressBar
        Inherits RepositoryItem
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressViewStyle As ProgressViewStyle
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItemBaseProgressBar
        Private _min As Integer
        Private _max As Integer = 100
        Public Property [Step] As Integer = 10
        ''' <summary>
        ''' Minimum is read-only and stays 0 in this stub, unlike DevExpress, where
        ''' RepositoryItemProgressBar.Minimum can be set like Maximum.
        ''' </summary>
        Public ReadOnly Property Minimum As Integer
            Get
                Return _min
            End Get
        End Property
        Public Property Maximum As Integer
            Get
                Return _max
            End Get
            Set(value As Integer)
                _max = value : OnPropertiesChanged()
            End Set
        End Property
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New ProgressBarControl
        End Function
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemBaseProgressBar
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New MarqueeProgressBarControl
        End Function
    End Class

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
        Public Property ScrollThumbStyle As ScrollThumbStyle
        Protected Overrides Function CreateEditorInstance() As BaseEdit
            Return New ZoomTrackBarControl
        End Function
    End Class

End Namespace
