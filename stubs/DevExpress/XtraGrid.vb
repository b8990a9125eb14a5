' Stand-in for DevExpress.XtraGrid: GridControl (a WinForms DataGridView showing its main view), format conditions, navigator.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid
    Public Enum ColumnSortMode
        [Default]
        DisplayText
        Custom
    End Enum
    Public Enum ColumnFilterMode
        Value
        DisplayText
    End Enum
    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
    End Enum

    Public Class GridColumnSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property DisplayFormat As String = ""
    End Class

    Public Class StyleFormatCondition
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Column As GridColumn
        Public Property Condition As FormatConditionEnum
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property ApplyToRow As Boolean
        Friend Function Matches(v As Object) As Boolean
            If v Is Nothing OrElse IsDBNull(v) Then Return Condition = FormatConditionEnum.Equal AndAlso (Value1 Is Nothing OrElse IsDBNull(Value1))
            Dim c1 = Cmp(v, Value1), c2 = Cmp(v, Value2)
            Select Case Condition
                Case FormatConditionEnum.Equal : Return c1 = 0
                Case FormatConditionEnum.NotEqual : Return c1 <> 0
                Case FormatConditionEnum.Less : Return c1 < 0
                Case FormatConditionEnum.LessOrEqual : Return c1 <= 0
                Case FormatConditionEnum.Greater : Return c1 > 0
                Case FormatConditionEnum.GreaterOrEqual : Return c1 >= 0
                Case FormatConditionEnum.Between : Return c1 >= 0 AndAlso c2 <= 0
                Case FormatConditionEnum.NotBetween : Return c1 < 0 OrElse c2 > 0
            End Select
            Return False
        End Function
        Private Shared Function Cmp(v As Object, other As Object) As Integer
            If other Is Nothing OrElse IsDBNull(other) Then Return 1
            Try
                Return Comparer.Default.Compare(Convert.ChangeType(v, other.GetType()), other)
            Catch ex As Exception
                Return String.Compare(v.ToString(), other.ToString(), StringComparison.CurrentCulture)
            End Try
        End Function
    End Class
    Public Class StyleFormatConditionCollection
        Inherits List(Of StyleFormatCondition)
    End Class

    Public Class GridNavigatorButton
        Friend ReadOnly Item As ToolStripButton
        Friend Sub New(text As String, handler As EventHandler)
            Item = New ToolStripButton(text)
            AddHandler Item.Click, handler
        End Sub
        Public Property Visible As Boolean
            Get
                Return Item.Available
            End Get
            Set(value As Boolean)
                Item.Available = value
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return Item.Enabled
            End Get
            Set(value As Boolean)
                Item.Enabled = value
            End Set
        End Property
    End Class
    Public Class GridControlNavigatorButtons
        Public ReadOnly Property First As GridNavigatorButton
        Public ReadOnly Property Prev As GridNavigatorButton
        Public ReadOnly Property [Next] As GridNavigatorButton
        Public ReadOnly Property Last As GridNavigatorButton
        Public ReadOnly Property Append As GridNavigatorButton
        Public ReadOnly Property Remove As GridNavigatorButton
        Public ReadOnly Property Edit As GridNavigatorButton
        Public ReadOnly Property EndEdit As GridNavigatorButton
        Public ReadOnly Property CancelEdit As GridNavigatorButton
        Friend Sub New(grid As GridControl, strip As ToolStrip)
            Dim v As Func(Of ColumnView) = Function() TryCast(grid.MainView, ColumnView)
            First = New GridNavigatorButton("|<", Sub(s, e) If v() IsNot Nothing Then v().FocusedRowHandle = 0)
            Prev = New GridNavigatorButton("<", Sub(s, e) If v() IsNot Nothing AndAlso v().FocusedRowHandle > 0 Then v().FocusedRowHandle -= 1)
            [Next] = New GridNavigatorButton(">", Sub(s, e) If v() IsNot Nothing Then v().FocusedRowHandle += 1)
            Last = New GridNavigatorButton(">|", Sub(s, e) If v() IsNot Nothing Then v().FocusedRowHandle = v().RowCount - 1)
            Append = New GridNavigatorButton("+", Sub(s, e) If v() IsNot Nothing Then v().AddNewRow())
            Remove = New GridNavigatorButton("-", Sub(s, e) If v() IsNot Nothing Then v().DeleteRow(v().FocusedRowHandle))
            Edit = New GridNavigatorButton("Bearbeiten", Sub(s, e) If v() IsNot Nothing Then v().ShowEditor())
            EndEdit = New GridNavigatorButton("OK", Sub(s, e) If v() IsNot Nothing Then v().UpdateCurrentRow())
            CancelEdit = New GridNavigatorButton("X", Sub(s, e) If v() IsNot Nothing Then v().CancelUpdateCurrentRow())
            For Each b In {First, Prev, [Next], Last, Append, Remove, Edit, EndEdit, CancelEdit}
                strip.Items.Add(b.Item)
            Next
        End Sub
    End Class
    Public Class GridControlNavigator
        Friend ReadOnly Strip As New ToolStrip With {.Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Public ReadOnly Property Buttons As GridControlNavigatorButtons
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ButtonStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property Name As String = ""
        Friend Sub New(grid As GridControl)
            Buttons = New GridControlNavigatorButtons(grid, Strip)
        End Sub
    End Class

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 2
        Friend ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2,
            .BackgroundColor = SystemColors.Window, .RowHeadersWidth = 24}
        Private ReadOnly _groupPanel As New Label With {.Dock = DockStyle.Top, .Height = 22, .Visible = False, .ForeColor = SystemColors.GrayText, .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _footer As New Label With {.Dock = DockStyle.Bottom, .Height = 20, .Visible = False, .TextAlign = ContentAlignment.MiddleRight}
        Private _ds As Object, _dm As String = "", _main As BaseView
        Friend Initializing As Boolean
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property EmbeddedNavigator As GridControlNavigator

        Public Sub New()
            EmbeddedNavigator = New GridControlNavigator(Me)
            Controls.Add(Grid)
            Controls.Add(_groupPanel)
            Controls.Add(_footer)
            Controls.Add(EmbeddedNavigator.Strip)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            BindView()
        End Sub

        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : BindView()
            End Set
        End Property
        ''' <summary>
        ''' DataMember is read-only and stays the empty string in this stub, unlike DevExpress,
        ''' where GridControl.DataMember can be set. BindView and RefreshDataSource therefore always
        ''' read the whole DataSource list.
        ''' </summary>
        Public ReadOnly Property DataMember As String
            Get
                Return _dm
            End Get
        End Property
        Public Property MainView As BaseView
            Get
                Return _main
            End Get
            Set(value As BaseView)
                If value Is _main Then Return
                _main = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                    value.Attach()
                End If
                BindView()
            End Set
        End Property
        ''' <summary>
        ''' In this stub, FocusedView is always the main view. In DevExpress it returns the view
        ''' that has focus, which can be an open detail view rather than MainView.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _main
            End Get
        End Property
        ''' <summary>
        ''' In this stub, LookAndFeel returns the shared UserLookAndFeel.Default, so a setting made
        ''' through one grid reaches every user of the default. In DevExpress each GridControl has
        ''' its own LookAndFeel object.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return DevExpress.LookAndFeel.UserLookAndFeel.Default
            End Get
        End Property
        Private _useNav As Boolean
        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return _useNav
            End Get
            Set(value As Boolean)
                _useNav = value : EmbeddedNavigator.Strip.Visible = value
            End Set
        End Property
        Public Overrides Property ContextMenuStrip As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                Grid.ContextMenuStrip = value
            End Set
        End Property

        Friend Sub BindView()
            Dim v = TryCast(_main, ColumnView)
            If Initializing OrElse v Is Nothing OrElse v.Initializing Then Return
            Dim list As IList = Nothing
            If _ds IsNot Nothing Then list = TryCast(ListBindingHelper.GetList(_ds, _dm), IList)
            v.SetList(list)
        End Sub
        Public Sub RefreshDataSource()
            Dim v = TryCast(_main, ColumnView)
            If v Is Nothing Then Return
            If v.DataSource Is Nothing OrElse (_ds IsNot Nothing AndAlso ListBindingHelper.GetList(_ds, _dm) IsNot v.DataSource) Then BindView() Else v.RefreshData()
        End Sub
        Friend Sub ShowPanels(groupPanel As Boolean, groupText As String, footer As Boolean)
            _groupPanel.Visible = groupPanel : _groupPanel.Text = groupText
            _footer.Visible = footer
        End Sub
        Friend Sub SetFooter(text As String)
            _footer.Text = text
        End Sub
        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            If Not Grid.Focused Then Grid.Focus()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Design
    Public Class XViewsPrinting
        Public Sub New(grid As GridControl, preview As Boolean)
        End Sub
    End Class
End Namespace
