' Stand-in for DevExpress.XtraBars.Ribbon (RibbonControl, pages, groups, application menu, status bar, RibbonForm) on WinForms ToolStrips.
Imports System.ComponentModel
Imports System.Linq
Imports System.Xml.Linq

Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Hide
    End Enum

    ' The manager of a ribbon's items: the sender of their ItemClick.
    Public Class RibbonBarManager
        Inherits BarManager
    End Class

    Public Delegate Sub RibbonPageGroupEventHandler(sender As Object, e As RibbonPageGroupEventArgs)

    Public Class RibbonPageGroupEventArgs
        Inherits EventArgs
    End Class

    ' A group of a ribbon page: a ToolStrip of its links with the caption (and caption button) below.
    Public Class RibbonPageGroup
        Inherits Component
        Implements ILinkHost
        Private ReadOnly _links As BarItemLinkCollection
        Private _text As String = "", _visible As Boolean = True, _showButton As Boolean = True
        Friend Page As RibbonPage
        Friend Panel As FlowLayoutPanel, Strip As ToolStrip, CaptionLabel As Label, CaptionButton As Label
        Public Event CaptionButtonClick As RibbonPageGroupEventHandler
        Public Property Name As String = ""
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property Glyph As Image
        Public Property AllowTextClipping As Boolean = True

        Public Sub New()
            _links = New BarItemLinkCollection(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If CaptionLabel IsNot Nothing Then CaptionLabel.Text = _text
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Panel IsNot Nothing Then Panel.Visible = value
            End Set
        End Property
        Public Property ShowCaptionButton As Boolean
            Get
                Return _showButton
            End Get
            Set(value As Boolean)
                _showButton = value
                If CaptionButton IsNot Nothing Then CaptionButton.Visible = value
            End Set
        End Property

        Protected Overridable Sub OnCaptionButtonClick()
            RaiseEvent CaptionButtonClick(Me, New RibbonPageGroupEventArgs())
        End Sub

        Friend Function Build() As Control
            Panel = New FlowLayoutPanel() With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .BorderStyle = BorderStyle.FixedSingle, .Margin = New Padding(2), .Visible = _visible}
            Strip = New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = True, .CanOverflow = False, .ImageScalingSize = New Size(32, 32), .MinimumSize = New Size(0, 70)}
            CaptionLabel = New Label() With {.Text = _text, .AutoSize = True, .ForeColor = SystemColors.GrayText}
            CaptionButton = New Label() With {.Text = "»", .AutoSize = True, .BorderStyle = BorderStyle.FixedSingle, .Cursor = Cursors.Hand, .Visible = _showButton}
            AddHandler CaptionButton.Click, Sub() OnCaptionButtonClick()
            Dim bottom As New FlowLayoutPanel() With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = New Padding(0)}
            bottom.Controls.Add(CaptionLabel)
            bottom.Controls.Add(CaptionButton)
            Panel.Controls.Add(Strip)
            Panel.Controls.Add(bottom)
            LinksChanged()
            Return Panel
        End Function

        Private Sub LinksChanged() Implements ILinkHost.LinksChanged
            If Strip IsNot Nothing Then FillNew(Strip.Items, _links, LinkKind.Large)
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                Return If(Page Is Nothing OrElse Page.Ribbon Is Nothing, Nothing, Page.Ribbon.Manager)
            End Get
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits Utils.OwnedCollection(Of RibbonPageGroup)
        Friend Sub New(page As RibbonPage)
            Attach = Sub(g) g.Page = page
        End Sub
    End Class

    ' A page: a header button in the ribbon and a row of groups shown while it is selected.
    Public Class RibbonPage
        Inherits Component
        Private _text As String = "", _visible As Boolean = True
        Friend Ribbon As RibbonControl, Body As FlowLayoutPanel, Header As ToolStripButton
        Public Property Name As String = ""
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                If Header IsNot Nothing Then Header.Text = _text
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Ribbon IsNot Nothing Then Ribbon.UpdatePages()
            End Set
        End Property
    End Class

    Public Class RibbonPageCollection
        Inherits Utils.OwnedCollection(Of RibbonPage)
        Friend Sub New(ribbon As RibbonControl)
            Attach = Sub(p) p.Ribbon = ribbon
        End Sub
    End Class

    ' The quick access toolbar above the page headers.
    Public Class RibbonQuickAccessToolbar
        Implements ILinkHost
        Private ReadOnly _ribbon As RibbonControl, _links As BarItemLinkCollection
        Friend Strip As ToolStrip
        ''' <summary>
        ''' Only stored: no customize button is added to the strip, unlike DevExpress, which shows a
        ''' drop-down for customizing the toolbar while this is True.
        ''' </summary>
        Public Property ShowCustomizeItem As Boolean = True
        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
            _links = New BarItemLinkCollection(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Friend Sub LinksChanged() Implements ILinkHost.LinksChanged
            If Strip Is Nothing Then Return
            FillNew(Strip.Items, _links, LinkKind.Bar)
            Strip.Visible = _links.Count > 0
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                Return _ribbon.Manager
            End Get
        End Property
        Public Sub SaveLayoutToXml(path As String)
            Dim x As New XElement("QuickAccessToolbar", _links.Select(Function(l) New XElement("Link", New XAttribute("Item", l.Item.Name), New XAttribute("BeginGroup", l.BeginGroup))))
            x.Save(path)
        End Sub
        Public Sub RestoreLayoutFromXml(path As String)
            Dim x = XElement.Load(path)
            Dim found = x.Elements("Link").Select(Function(e) New With {.Item = _ribbon.Items.FirstOrDefault(Function(i) i.Name = CStr(e.Attribute("Item"))), .BeginGroup = CStr(e.Attribute("BeginGroup")) = "true"}).Where(Function(f) f.Item IsNot Nothing).ToList()
            _links.Clear()
            For Each f In found
                _links.Add(f.Item, f.BeginGroup)
            Next
        End Sub
    End Class

    ' The ribbon: application button and page headers in a MenuStrip, the selected page's groups below.
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _manager As RibbonBarManager, _pages As RibbonPageCollection, _toolbar As RibbonQuickAccessToolbar
        Private _selected As RibbonPage, _init As Boolean, _header As MenuStrip, _body As Panel, _appButton As ToolStripMenuItem
        Public Property ApplicationButtonDropDownControl As PopupControl
        Public Property ApplicationCaption As String = ""
        Public Property ApplicationIcon As Bitmap
        Public Property ApplicationButtonAccessibleName As String
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property ShowCategoryInCaption As Boolean = True
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property TransparentEditors As Boolean

        Public Sub New()
            _manager = New RibbonBarManager()
            _pages = New RibbonPageCollection(Me)
            _toolbar = New RibbonQuickAccessToolbar(Me)
            Dock = DockStyle.Top
        End Sub
        Public ReadOnly Property Manager As RibbonBarManager
            Get
                Return _manager
            End Get
        End Property
        Public ReadOnly Property Items As BarItems
            Get
                Return _manager.Items
            End Get
        End Property
        Public ReadOnly Property RepositoryItems As List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
            Get
                Return _manager.RepositoryItems
            End Get
        End Property
        Public ReadOnly Property Pages As RibbonPageCollection
            Get
                Return _pages
            End Get
        End Property
        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
            Get
                Return _toolbar
            End Get
        End Property
        Public Property LargeImages As Object
            Get
                Return _manager.LargeImages
            End Get
            Set(value As Object)
                _manager.LargeImages = value
            End Set
        End Property
        Public Property SelectedPage As RibbonPage
            Get
                Return _selected
            End Get
            Set(value As RibbonPage)
                _selected = value
                UpdatePages()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
            Build()
        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _header Is Nothing Then Build()
        End Sub

        Private Sub Build()
            ' Build runs once: pages and groups added after the first build get no header or panel
            ' and never show, unlike DevExpress, which shows pages added at run time.
            If _header IsNot Nothing Then Return
            SuspendLayout()
            _header = New MenuStrip() With {.Dock = DockStyle.Top}
            _appButton = New ToolStripMenuItem(ApplicationCaption, ApplicationIcon) With {.Name = "AppBtn", .AccessibleName = ApplicationButtonAccessibleName}
            ' Only a PopupMenu is hooked to the application button; a popup control of any other
            ' kind set in ApplicationButtonDropDownControl never drops down here, unlike
            ' DevExpress.
            Dim pm = TryCast(ApplicationButtonDropDownControl, PopupMenu)
            If pm IsNot Nothing Then Attach(_appButton, Function() pm.ItemLinks)
            _header.Items.Add(_appButton)
            _toolbar.Strip = New ToolStrip() With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
            _toolbar.LinksChanged()
            _body = New Panel() With {.Dock = DockStyle.Fill}
            Dim h = 0
            For Each p In _pages
                p.Header = New ToolStripButton(p.Text) With {.Name = p.Name}
                Dim pg = p
                AddHandler p.Header.Click, Sub() SelectedPage = pg
                _header.Items.Add(p.Header)
                p.Body = New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True, .Visible = False}
                For Each g In p.Groups
                    p.Body.Controls.Add(g.Build())
                Next
                _body.Controls.Add(p.Body)
                h = Math.Max(h, p.Body.GetPreferredSize(Size.Empty).Height)
            Next
            Controls.Add(_header)
            Controls.Add(_toolbar.Strip)
            Controls.Add(_body)
            _body.BringToFront()
            Height = _header.PreferredSize.Height + _toolbar.Strip.PreferredSize.Height + Math.Max(h, 90) + 20
            If _selected Is Nothing Then _selected = _pages.FirstOrDefault(Function(x) x.Visible)
            UpdatePages()
            ResumeLayout()
        End Sub

        Friend Sub UpdatePages()
            If _header Is Nothing Then Return
            If _selected IsNot Nothing AndAlso Not _selected.Visible Then _selected = _pages.FirstOrDefault(Function(x) x.Visible)
            For Each p In _pages
                If p.Header Is Nothing Then Continue For
                p.Header.Available = p.Visible AndAlso ShowPageHeadersMode <> ShowPageHeadersMode.Hide
                p.Header.Checked = p Is _selected
                p.Body.Visible = p Is _selected
            Next
        End Sub
    End Class

    Public Class ApplicationMenu
        Inherits PopupMenu
        Public ReadOnly Property MenuAppearance As New MenuAppearance()
        Public Property BottomPaneControlContainer As Object
        Public Property RightPaneControlContainer As Object
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ' The ribbon's status bar: its links as items of a StatusStrip.
    Public Class RibbonStatusBar
        Inherits StatusStrip
        Implements ILinkHost
        Private ReadOnly _links As BarItemLinkCollection
        Public Property Ribbon As RibbonControl
        Public Sub New()
            _links = New BarItemLinkCollection(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Private Sub LinksChanged() Implements ILinkHost.LinksChanged
            FillNew(Items, _links, LinkKind.Status)
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                Return If(Ribbon Is Nothing, Nothing, Ribbon.Manager)
            End Get
        End Property
    End Class

    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar

        ' The ribbon items' ItemShortcut keys.
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If Ribbon IsNot Nothing Then
                For Each i In Ribbon.Items
                    If i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = keyData AndAlso i.Enabled AndAlso i.Visibility = BarItemVisibility.Always Then
                        i.PerformClick()
                        Return True
                    End If
                Next
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
