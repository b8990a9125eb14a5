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
        Public ReadOnly Property Appearance As New XtraTabPageAppearance
        Public Property Image As Image
        Public Property TooltipTitle As String
        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property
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

    Public Class XtraTabPageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property PageClient As New DevExpress.Utils.AppearanceObject
    End Class

    ' All pages of the control, hidden ones included; the WinForms TabPages hold only the visible ones.
    Public Class XtraTabPageCollection
        Inherits Collections.ObjectModel.Collection(Of XtraTabPage)
        Private ReadOnly _owner As XtraTabControl
        Friend Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub
        Public Sub AddRange(pages As XtraTabPage())
            For Each p As XtraTabPage In pages
                Add(p)
            Next
        End Sub
        Public Overloads Function Add(text As String) As XtraTabPage
            Dim p As New XtraTabPage With {.Text = text}
            Add(p)
            Return p
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As XtraTabPage)
            MyBase.InsertItem(index, item)
            item.TabOwner = _owner
            _owner.SyncPages()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim p = Me(index)
            MyBase.RemoveItem(index)
            p.TabOwner = Nothing
            _owner.SyncPages()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each p In Me
                p.TabOwner = Nothing
            Next
            MyBase.ClearItems()
            _owner.SyncPages()
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler
        Private ReadOnly _pages As XtraTabPageCollection
        Private _wanted As XtraTabPage
        Private _prev As XtraTabPage
        Private _sync As Boolean
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property BorderStylePage As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property HeaderLocation As TabHeaderLocation = TabHeaderLocation.Top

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

        Public Property SelectedTabPageIndex As Integer
            Get
                Return _pages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < _pages.Count Then SelectedTabPage = _pages(value)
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
            Dim old = _prev
            _prev = cur
            If cur IsNot Nothing Then _wanted = cur
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(old, cur))
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If _sync Then Return
            Dim a As New TabPageChangingEventArgs(SelectedTabPage, TryCast(e.TabPage, XtraTabPage))
            RaiseEvent SelectedPageChanging(Me, a)
            e.Cancel = a.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _sync Then FireChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TabPageChangingEventArgs
        Inherits TabPageChangedEventArgs
        Public Property Cancel As Boolean
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            MyBase.New(prevPage, page)
        End Sub
    End Class

    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

End Namespace
