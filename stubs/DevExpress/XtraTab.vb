' Stand-in for DevExpress.XtraTab: XtraTabControl is a WinForms TabControl whose page list also keeps hidden pages (PageVisible).
Imports System.ComponentModel

Namespace DevExpress.XtraTab

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As XtraTabPage
        Public ReadOnly Property PrevPage As XtraTabPage
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True
        Friend TabOwner As XtraTabControl
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If TabOwner IsNot Nothing Then TabOwner.SyncPages()
            End Set
        End Property
    End Class

    ' All pages of the control, hidden ones included; the WinForms TabPages hold only the visible ones.
    Public Class XtraTabPageCollection
        Inherits Utils.OwnedCollection(Of XtraTabPage)
        Friend Sub New(owner As XtraTabControl)
            Attach = Sub(p) p.TabOwner = owner
            Detach = Sub(p) p.TabOwner = Nothing
            Changed = AddressOf owner.SyncPages
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the DevExpress XtraTabControl and XtraTabPage, which do not derive from the WinForms
    ''' TabControl and TabPage, these classes do, so all TabControl members are reachable here.
    ''' MyBase.TabPages is also reachable and holds only the visible pages.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Private ReadOnly _pages As XtraTabPageCollection
        Private _wanted As XtraTabPage
        Private _prev As XtraTabPage
        Private _sync As Boolean
        Private _init As Boolean
        Private _showHeader As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default

        ' False hides the tab strip (flat, one-pixel headers); the pages stay switchable by code.
        Public Property ShowTabHeader As DevExpress.Utils.DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                _showHeader = value
                If value = DevExpress.Utils.DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                Else
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                End If
            End Set
        End Property

        Public Sub New()
            _pages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                _wanted = value
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        ' Puts the visible pages, in collection order, into the WinForms tab list.
        Friend Sub SyncPages()
            Dim sel = SelectedTabPage
            _sync = True
            Try
                Dim i As Integer = 0
                For Each p As XtraTabPage In _pages
                    If p.PageVisible Then
                        Dim at = MyBase.TabPages.IndexOf(p)
                        If at <> i Then
                            If at >= 0 Then MyBase.TabPages.Remove(p)
                            MyBase.TabPages.Insert(i, p)
                        End If
                        i += 1
                    End If
                Next
                For j As Integer = MyBase.TabPages.Count - 1 To 0 Step -1
                    Dim p = TryCast(MyBase.TabPages(j), XtraTabPage)
                    If p Is Nothing OrElse Not _pages.Contains(p) OrElse Not p.PageVisible Then MyBase.TabPages.RemoveAt(j)
                Next
            Finally
                _sync = False
            End Try
            If _wanted IsNot Nothing AndAlso MyBase.TabPages.Contains(_wanted) Then
                SelectedTab = _wanted
            ElseIf sel IsNot Nothing AndAlso MyBase.TabPages.Contains(sel) Then
                SelectedTab = sel
            End If
            FireChanged()
        End Sub

        Private Sub FireChanged()
            Dim cur = SelectedTabPage
            If cur Is _prev Then Return
            ' Between BeginInit and EndInit (the designer's InitializeComponent) no page events are raised.
            If _init Then _prev = cur : Return
            Dim old = _prev
            _prev = cur
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(old, cur))
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _sync Then Return
            _wanted = SelectedTabPage
            FireChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
            _prev = SelectedTabPage
        End Sub
    End Class

End Namespace
