' Stand-in for DevExpress.XtraBars (BarManager, bars, bar items, popup menus), built on WinForms ToolStrips.
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Top = 4
        Bottom = 16
        All = 63
    End Enum

    Public Enum BarItemCaptionAlignment
        Bottom
        Right
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    Public Enum MenuDrawMode
        [Default]
        LargeImagesText
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Private ReadOnly _item As BarItem
        Public Sub New(item As BarItem)
            _item = item
        End Sub
        Public ReadOnly Property Item As BarItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    ' One place where an item is shown: in a bar, a ribbon group, a menu or a status bar.
    Public Class BarItemLink
        Private ReadOnly _item As BarItem
        Friend Owner As BarItemLinkCollection
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Sub New(item As BarItem, beginGroup As Boolean)
            _item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
            Get
                Return _item
            End Get
        End Property
        Friend ReadOnly Property Manager As BarManager
            Get
                If _item.Manager IsNot Nothing Then Return _item.Manager
                If Owner IsNot Nothing AndAlso Owner.Host IsNot Nothing Then Return Owner.Host.HostManager
                Return Nothing
            End Get
        End Property
    End Class

    ' What holds an item-link list and shows it.
    Friend Interface ILinkHost
        Sub LinksChanged()
        ReadOnly Property HostManager As BarManager
    End Interface

    Public Class BarItemLinkCollection
        Inherits OwnedCollection(Of BarItemLink)
        Friend Host As ILinkHost
        Friend Sub New(host As ILinkHost)
            Me.Host = host
            Attach = Sub(l) l.Owner = Me
            If host IsNot Nothing Then Changed = AddressOf host.LinksChanged
        End Sub
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Return Add(item, beginGroup, "", "", True)
        End Function
        ''' <summary>
        ''' The keyTip and dropDownKeyTip arguments are ignored in this stub, so links get no key
        ''' tips, whereas DevExpress stores them on the new link for keyboard navigation of the
        ''' ribbon.
        ''' </summary>
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean, keyTip As String, dropDownKeyTip As String, visible As Boolean) As BarItemLink
            Dim l As New BarItemLink(item, beginGroup) With {.Visible = visible}
            MyBase.Add(l)
            Return l
        End Function
    End Class

    Public Class LinkPersistInfo
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Sub New(item As BarItem)
            Me.New(item, False)
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
    End Class

    ' The designer's LinksPersistInfo: each entry becomes a link of the owner.
    Public Class LinksInfo
        Inherits OwnedCollection(Of LinkPersistInfo)
        Friend Sub New(links As BarItemLinkCollection)
            Attach = Sub(info) If info.Item IsNot Nothing Then links.Add(info.Item, info.BeginGroup)
        End Sub
    End Class

    ' Builds ToolStrip items for item links.
    Friend Module BarStrips
        Private _keepOpen As Boolean
        Friend Sub FillNew(items As ToolStripItemCollection, links As IEnumerable(Of BarItemLink), kind As LinkKind)
            Clear(items)
            Fill(items, links, kind)
        End Sub
        Friend Sub Fill(items As ToolStripItemCollection, links As IEnumerable(Of BarItemLink), kind As LinkKind)
            For Each l In links
                If TypeOf l.Item Is BarLinkContainerItem AndAlso kind = LinkKind.Menu Then
                    Dim c = DirectCast(l.Item, BarLinkContainerItem)
                    If c.Visibility = BarItemVisibility.Always Then Fill2(items, c.ItemLinks, kind, l.BeginGroup)
                    Continue For
                End If
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                items.Add(l.Item.CreateView(l, If(kind = LinkKind.Large AndAlso Not l.Item.LargeInRibbon, LinkKind.Bar, kind)))
            Next
        End Sub
        Private Sub Fill2(items As ToolStripItemCollection, links As BarItemLinkCollection, kind As LinkKind, beginGroup As Boolean)
            Dim tmp As New ToolStrip()
            FillNew(tmp.Items, links, kind)
            If beginGroup AndAlso items.Count > 0 AndAlso tmp.Items.Count > 0 Then items.Add(New ToolStripSeparator())
            While tmp.Items.Count > 0
                items.Add(tmp.Items(0))
            End While
            tmp.Dispose()
        End Sub
        Friend Sub Clear(items As ToolStripItemCollection)
            Dim old = items.Cast(Of ToolStripItem)().ToList()
            items.Clear()
            For Each ti In old
                Dim l = TryCast(ti.Tag, BarItemLink)
                If l IsNot Nothing Then l.Item.Views.Remove(ti)
                Dim dd = TryCast(ti, ToolStripDropDownItem)
                If dd IsNot Nothing AndAlso dd.HasDropDownItems Then Clear(dd.DropDownItems)
                ti.Dispose()
            Next
        End Sub
        ' A dropdown that shows the current links each time it opens.
        Friend Sub Attach(dd As ToolStripDropDownItem, getLinks As Func(Of IEnumerable(Of BarItemLink)))
            FillNew(dd.DropDownItems, getLinks(), LinkKind.Menu)
            AddHandler dd.DropDownOpening, Sub() FillNew(dd.DropDownItems, getLinks(), LinkKind.Menu)
            ' Items with CloseSubMenuOnClick = False leave their menu open.
            AddHandler dd.DropDown.ItemClicked, Sub(s, e)
                                                    Dim b = TryCast(TryCast(e.ClickedItem.Tag, BarItemLink)?.Item, BarButtonItem)
                                                    _keepOpen = b IsNot Nothing AndAlso Not b.CloseSubMenuOnClick
                                                End Sub
            AddHandler dd.DropDown.Closing, Sub(s, e) If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked AndAlso _keepOpen Then e.Cancel = True
        End Sub
    End Module

    Friend Enum LinkKind
        Bar
        Large
        Menu
        Status
    End Enum

    Public MustInherit Class BarItem
        Inherits Component
        Private _caption As String = "", _enabled As Boolean = True, _vis As BarItemVisibility = BarItemVisibility.Always
        Private _glyph, _largeGlyph As Image, _hint As String = "", _update As Integer
        Friend ReadOnly Views As New List(Of ToolStripItem)
        Friend _manager As BarManager
        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Description As String = ""
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property LargeImageIndex As Integer = -1
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property ItemShortcut As BarShortcut
        Public Property ShortcutKeyDisplayString As String
        Public Property RibbonStyle As Ribbon.RibbonItemStyles = Ribbon.RibbonItemStyles.All

        Public ReadOnly Property Manager As BarManager
            Get
                Return _manager
            End Get
        End Property
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : UpdateViews()
            End Set
        End Property
        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = If(value, "") : UpdateViews()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : UpdateViews()
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _vis
            End Get
            Set(value As BarItemVisibility)
                _vis = value : UpdateViews()
            End Set
        End Property
        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value : UpdateViews()
            End Set
        End Property
        Public Property LargeGlyph As Image
            Get
                Return _largeGlyph
            End Get
            Set(value As Image)
                _largeGlyph = value : UpdateViews()
            End Set
        End Property

        Friend Overridable ReadOnly Property LargeInRibbon As Boolean
            Get
                Return RibbonStyle = Ribbon.RibbonItemStyles.Large OrElse (RibbonStyle = Ribbon.RibbonItemStyles.All AndAlso (_largeGlyph IsNot Nothing OrElse TypeOf Me Is BarLargeButtonItem))
            End Get
        End Property

        Public Sub BeginUpdate()
            _update += 1
        End Sub
        Public Sub EndUpdate()
            If _update > 0 Then _update -= 1
            UpdateViews()
        End Sub

        Public Sub PerformClick()
            OnClick(If(Views.Count > 0, DirectCast(Views(0).Tag, BarItemLink), Nothing))
        End Sub

        Friend Overridable Sub OnClick(link As BarItemLink)
            If Not _enabled Then Return
            Dim m = If(link IsNot Nothing, link.Manager, _manager)
            If m IsNot Nothing Then m.PressedLink = link
            RaiseEvent ItemClick(If(CObj(m), Me), New ItemClickEventArgs(Me))
        End Sub

        Friend Function IsShown(link As BarItemLink) As Boolean
            Return (_vis = BarItemVisibility.Always OrElse _vis = BarItemVisibility.OnlyInRuntime) AndAlso (link Is Nothing OrElse link.Visible)
        End Function

        Friend Sub UpdateViews()
            If _update > 0 Then Return
            For Each v In Views.ToArray()
                ApplyTo(v, DirectCast(v.Tag, BarItemLink))
            Next
        End Sub

        ' The ToolStrip item that shows one link of this item.
        Friend Function CreateView(link As BarItemLink, kind As LinkKind) As ToolStripItem
            Dim ti = CreateStripItem(kind)
            ti.Tag = link
            ti.Name = Name
            If kind = LinkKind.Large Then ti.TextImageRelation = TextImageRelation.ImageAboveText
            ' Large items scale to their strip's 32-pixel image size, the others keep their own size.
            ti.ImageScaling = If(kind = LinkKind.Large, ToolStripItemImageScaling.SizeToFit, ToolStripItemImageScaling.None)
            Views.Add(ti)
            ApplyTo(ti, link)
            Return ti
        End Function

        Friend Overridable Function CreateStripItem(kind As LinkKind) As ToolStripItem
            Dim ti As ToolStripItem = If(kind = LinkKind.Menu, New ToolStripMenuItem(), CType(New ToolStripButton(), ToolStripItem))
            AddHandler ti.Click, Sub(s, e) OnClick(DirectCast(DirectCast(s, ToolStripItem).Tag, BarItemLink))
            Return ti
        End Function

        Friend Overridable Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            Dim inMenu = TypeOf ti.Owner Is ToolStripDropDown OrElse TypeOf ti Is ToolStripMenuItem
            Dim large = ti.TextImageRelation = TextImageRelation.ImageAboveText
            Dim img As Image = If(large, If(_largeGlyph, _glyph), If(_glyph, _largeGlyph))
            If img Is Nothing AndAlso LargeImageIndex >= 0 AndAlso _manager IsNot Nothing AndAlso _manager.LargeImages IsNot Nothing Then
                Try
                    img = CType(_manager.LargeImages.Images(LargeImageIndex), Image)
                Catch
                End Try
            End If
            ti.Text = _caption
            ti.Image = img
            If inMenu OrElse img Is Nothing Then
                ti.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ElseIf PaintStyle = BarItemPaintStyle.Caption Then
                ti.DisplayStyle = ToolStripItemDisplayStyle.Text
            ElseIf PaintStyle = BarItemPaintStyle.CaptionGlyph OrElse large OrElse TypeOf ti Is ToolStripLabel Then
                ti.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Else
                ti.DisplayStyle = If(TypeOf link.Owner?.Host Is Ribbon.RibbonPageGroup, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
            End If
            ' SuperTip is never shown in this stub: the tooltip is only the hint, or the caption
            ' when the hint is empty. DevExpress shows an item's SuperTip when one is set.
            ti.ToolTipText = If(_hint <> "", _hint, _caption)
            ti.Enabled = _enabled
            ti.Available = IsShown(link)
            ti.Alignment = If(Alignment = BarItemLinkAlignment.Right AndAlso Not inMenu, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            If large AndAlso img IsNot Nothing AndAlso Not inMenu Then
                ' Mono's ToolStrip leaves the image out of the size of large items, so size them here.
                ti.AutoSize = False
                ti.Size = New Size(Math.Max(TextRenderer.MeasureText(ti.Text, ti.Font).Width, 32) + If(TypeOf ti Is ToolStripDropDownItem, 22, 12), 66)
            End If
            Dim mi = TryCast(ti, ToolStripMenuItem)
            ' ItemShortcut here only puts the key text on menu items. No key handler reads it, so
            ' pressing the keys does not raise ItemClick, unlike DevExpress, where the bar manager
            ' runs the item for its shortcut.
            If mi IsNot Nothing AndAlso ItemShortcut IsNot Nothing Then mi.ShortcutKeyDisplayString = If(ShortcutKeyDisplayString, New KeysConverter().ConvertToString(ItemShortcut.Key))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Private _down As Boolean
        Public Property ButtonStyle As BarButtonStyle
        Public Property ActAsDropDown As Boolean
        Public Property CloseSubMenuOnClick As Boolean = True
        Public Property GroupIndex As Integer
        Public Property DropDownControl As PopupControl

        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(value As Boolean)
                If _down = value Then Return
                _down = value
                If value AndAlso GroupIndex <> 0 AndAlso Manager IsNot Nothing Then
                    For Each o In Manager.Items.OfType(Of BarButtonItem)()
                        If o IsNot Me AndAlso o.GroupIndex = GroupIndex Then o.Down = False
                    Next
                End If
                UpdateViews()
            End Set
        End Property

        Friend Overrides Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then Down = If(GroupIndex <> 0, True, Not _down)
            MyBase.OnClick(link)
        End Sub

        Friend Overrides Function CreateStripItem(kind As LinkKind) As ToolStripItem
            Dim pm = TryCast(DropDownControl, PopupMenu)
            If pm Is Nothing OrElse (ButtonStyle <> BarButtonStyle.DropDown AndAlso ButtonStyle <> BarButtonStyle.CheckDropDown) Then
                Return MyBase.CreateStripItem(kind)
            End If
            Dim dd As ToolStripDropDownItem
            If kind = LinkKind.Menu Then
                dd = New ToolStripMenuItem()
                AddHandler dd.Click, Sub(s, e) If Not ActAsDropDown Then OnClick(DirectCast(DirectCast(s, ToolStripItem).Tag, BarItemLink))
            ElseIf ActAsDropDown Then
                dd = New ToolStripDropDownButton()
            Else
                Dim sb As New ToolStripSplitButton()
                AddHandler sb.ButtonClick, Sub(s, e) OnClick(DirectCast(DirectCast(s, ToolStripItem).Tag, BarItemLink))
                dd = sb
            End If
            Attach(dd, Function() pm.ItemLinks)
            Return dd
        End Function

        Friend Overrides Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            MyBase.ApplyTo(ti, link)
            If TypeOf ti Is ToolStripButton Then DirectCast(ti, ToolStripButton).Checked = _down
            If TypeOf ti Is ToolStripMenuItem Then DirectCast(ti, ToolStripMenuItem).Checked = _down
        End Sub
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem
        Public Property CaptionAlignment As BarItemCaptionAlignment
        Public Property ShowCaptionOnBar As Boolean = True

        Friend Overrides Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            MyBase.ApplyTo(ti, link)
            If TypeOf ti Is ToolStripMenuItem Then Return
            If Not ShowCaptionOnBar AndAlso ti.Image IsNot Nothing Then ti.DisplayStyle = ToolStripItemDisplayStyle.Image
            If TypeOf link.Owner?.Host Is Bar Then
                ti.Image = If(LargeGlyph, Glyph)
                ti.ImageScaling = ToolStripItemImageScaling.None
                ti.TextImageRelation = If(CaptionAlignment = BarItemCaptionAlignment.Right, TextImageRelation.ImageBeforeText, TextImageRelation.ImageAboveText)
            End If
        End Sub
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                UpdateViews()
                RaiseEvent CheckedChanged(If(CObj(Manager), Me), New ItemClickEventArgs(Me))
            End Set
        End Property

        Friend Overrides Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            Checked = Not _checked
            MyBase.OnClick(link)
        End Sub

        Friend Overrides Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            MyBase.ApplyTo(ti, link)
            If TypeOf ti Is ToolStripButton Then DirectCast(ti, ToolStripButton).Checked = _checked
            If TypeOf ti Is ToolStripMenuItem Then DirectCast(ti, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Public Property Width As Integer
        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer

        Friend Overrides Function CreateStripItem(kind As LinkKind) As ToolStripItem
            Dim ti As ToolStripItem = If(kind = LinkKind.Status, New ToolStripStatusLabel(), New ToolStripLabel())
            AddHandler ti.Click, Sub(s, e) OnClick(DirectCast(DirectCast(s, ToolStripItem).Tag, BarItemLink))
            Return ti
        End Function

        Friend Overrides Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            MyBase.ApplyTo(ti, link)
            ti.TextAlign = If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            ti.Padding = New Padding(LeftIndent, 0, RightIndent, 0)
            If Width > 0 Then ti.AutoSize = False : ti.Width = Width
        End Sub
    End Class

    ' An item that shows an editor (text, date, progress, list) taken from its repository item.
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object, _setting As Boolean
        Public Event EditValueChanged As EventHandler
        Public Property Edit As RepositoryItem
        Public Property EditHeight As Integer = -1
        Public Property Width As Integer = 100
        Public Property AutoFillWidth As Boolean
        Public Property CanOpenEdit As Boolean = True

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                UpdateViews()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Only progress-bar and date repository items get a control of their own in this stub.
        ''' Every other repository item, such as a combo box or spin edit, shows as a plain text
        ''' box, whereas DevExpress builds the editor its repository item describes.
        ''' </summary>
        Friend Overrides Function CreateStripItem(kind As LinkKind) As ToolStripItem
            Dim c As Control
            If TypeOf Edit Is RepositoryItemProgressBar Then
                c = New ProgressBar()
            ElseIf TypeOf Edit Is RepositoryItemDateEdit Then
                c = New DateTimePicker() With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True}
                AddHandler DirectCast(c, DateTimePicker).ValueChanged, Sub(s, e) FromControl(c)
            Else
                c = New TextBox()
                AddHandler c.TextChanged, Sub(s, e) FromControl(c)
            End If
            c.Width = Width
            Return New EditHost(c) With {.AutoSize = False, .Width = Width}
        End Function

        ' Mono's ToolStripControlHost disposes its control from the finalizer too, which fails there.
        Private Class EditHost
            Inherits ToolStripControlHost
            Public Sub New(c As Control)
                MyBase.New(c)
            End Sub
            Protected Overrides Sub Dispose(disposing As Boolean)
                If disposing Then MyBase.Dispose(disposing)
            End Sub
            Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
                Return New Size(Width, MyBase.GetPreferredSize(constrainingSize).Height)
            End Function
        End Class

        Private Sub FromControl(c As Control)
            If _setting Then Return
            Dim dtp = TryCast(c, DateTimePicker)
            If dtp IsNot Nothing Then
                EditValue = If(dtp.Checked, CObj(dtp.Value.Date), Nothing)
            Else
                EditValue = c.Text
            End If
        End Sub

        Friend Overrides Sub ApplyTo(ti As ToolStripItem, link As BarItemLink)
            Dim c = DirectCast(ti, ToolStripControlHost).Control
            c.Enabled = Enabled
            ti.Available = IsShown(link)
            ti.ToolTipText = If(Hint <> "", Hint, Caption)
            ti.Alignment = If(Alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            If Edit IsNot Nothing Then
                c.BackColor = If(Edit.Appearance.BackColor.IsEmpty, SystemColors.Window, Edit.Appearance.BackColor)
            End If
            _setting = True
            Try
                If TypeOf c Is ProgressBar Then
                    Dim pb = DirectCast(c, ProgressBar), pr = DirectCast(Edit, RepositoryItemProgressBar)
                    pb.Minimum = pr.Minimum : pb.Maximum = Math.Max(pr.Minimum, pr.Maximum)
                    Dim v As Integer
                    If _value IsNot Nothing AndAlso Integer.TryParse(_value.ToString(), v) Then pb.Value = Math.Min(pb.Maximum, Math.Max(pb.Minimum, v))
                ElseIf TypeOf c Is DateTimePicker Then
                    Dim dtp = DirectCast(c, DateTimePicker)
                    If TypeOf _value Is Date Then
                        dtp.Value = CDate(_value) : dtp.Checked = True
                    Else
                        dtp.Checked = False
                    End If
                Else
                    Dim s = If(_value Is Nothing OrElse IsDBNull(_value), "", _value.ToString())
                    If c.Text <> s Then c.Text = s
                End If
            Finally
                _setting = False
            End Try
        End Sub
    End Class

    ' Base of items that hold links of their own (sub menus).
    Public MustInherit Class BarCustomContainerItem
        Inherits BarItem
        Implements ILinkHost
        Private ReadOnly _links As BarItemLinkCollection, _info As LinksInfo
        Public Property MenuDrawMode As MenuDrawMode
        Public Sub New()
            _links = New BarItemLinkCollection(Me)
            _info = New LinksInfo(_links)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Public ReadOnly Property LinksPersistInfo As LinksInfo
            Get
                Return _info
            End Get
        End Property
        Private Sub LinksChanged() Implements ILinkHost.LinksChanged
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                If Manager IsNot Nothing Then Return Manager
                For Each v In Views
                    Dim m = DirectCast(v.Tag, BarItemLink).Manager
                    If m IsNot Nothing Then Return m
                Next
                Return Nothing
            End Get
        End Property
        Friend Overrides Function CreateStripItem(kind As LinkKind) As ToolStripItem
            Dim dd As ToolStripDropDownItem = If(kind = LinkKind.Menu, New ToolStripMenuItem(), CType(New ToolStripDropDownButton(), ToolStripDropDownItem))
            Attach(dd, Function() _links)
            Return dd
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarCustomContainerItem
    End Class

    Public Class BarLinkContainerItem
        Inherits BarCustomContainerItem
    End Class

    Public Class BarListItem
        Inherits BarLinkContainerItem
    End Class

    Public Class PopupControl
        Inherits Component
    End Class

    ' A popup menu; it shows as the dropdown of a button whose DropDownControl it is.
    Public Class PopupMenu
        Inherits PopupControl
        Implements ILinkHost, ISupportInitialize
        Private ReadOnly _links As BarItemLinkCollection
        Public Property Name As String = ""
        Public Property Ribbon As Ribbon.RibbonControl
        Public Property MenuDrawMode As MenuDrawMode
        Public Sub New()
            _links = New BarItemLinkCollection(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return _links
            End Get
        End Property
        Private Sub LinksChanged() Implements ILinkHost.LinksChanged
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                Return If(Ribbon Is Nothing, Nothing, Ribbon.Manager)
            End Get
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
    End Class

    ' A toolbar of a BarManager; shown as a ToolStrip (a StatusStrip for the manager's StatusBar).
    Public Class Bar
        Implements ILinkHost
        Private ReadOnly _links As BarItemLinkCollection, _info As LinksInfo
        Friend Strip As ToolStrip
        Friend _manager As BarManager
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public Sub New()
            _links = New BarItemLinkCollection(Me)
            _info = New LinksInfo(_links)
        End Sub
        Public ReadOnly Property LinksPersistInfo As LinksInfo
            Get
                Return _info
            End Get
        End Property
        Friend Sub LinksChanged() Implements ILinkHost.LinksChanged
            If Strip IsNot Nothing Then FillNew(Strip.Items, _links, If(TypeOf Strip Is StatusStrip, LinkKind.Status, LinkKind.Bar))
        End Sub
        Private ReadOnly Property HostManager As BarManager Implements ILinkHost.HostManager
            Get
                Return _manager
            End Get
        End Property
    End Class

    ' The strip along one side of the form where bars dock.
    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class Bars
        Inherits OwnedCollection(Of Bar)
        Friend Sub New(m As BarManager)
            Attach = Sub(b) b._manager = m
        End Sub
    End Class

    Public Class BarItems
        Inherits OwnedCollection(Of BarItem)
        Friend Sub New(m As BarManager)
            Attach = Sub(i) i._manager = m
        End Sub
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control, _init As Boolean, _built As Boolean
        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' Nothing in this stub reads AllowCustomization, and bars offer no customization menu
        ''' whatever its value. In DevExpress, true lets the user customize bars at run time.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True
        Public Property StatusBar As Bar
        Public Property LargeImages As Object
        Public Property PressedLink As BarItemLink

        Public Sub New()
            Bars = New Bars(Me)
            Items = New BarItems(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If Not _init Then Build()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
            Build()
        End Sub

        ' Puts each bar as a ToolStrip into the dock control on its side of the form.
        Private Sub Build()
            ' Build runs only once, on the first call that has a form and is not inside
            ' BeginInit/EndInit. A bar added to Bars after that never gets a strip in this stub,
            ' unlike DevExpress, which shows bars added at run time. Links added later to an
            ' existing bar still show, because LinksChanged refills its strip.
            If _form Is Nothing OrElse _built Then Return
            _built = True
            For Each b In Bars.OrderBy(Function(x) x.DockRow).ThenBy(Function(x) x.DockCol)
                Dim isStatus = b Is StatusBar
                b.Strip = If(isStatus, New StatusStrip(), New ToolStrip())
                b.Strip.Text = b.Text
                ' With the grip hidden and CanDockStyle never read, the user cannot drag bars or
                ' redock them in this stub, unlike DevExpress, where bars can be moved and docked
                ' within their CanDockStyle.
                b.Strip.GripStyle = ToolStripGripStyle.Hidden
                b.LinksChanged()
                ' BarDockStyle.None maps to Top here, so a bar set to float docks at the top
                ' instead of floating as in DevExpress. DockRow and DockCol only set the order in
                ' which strips are added, not a row or column position.
                Dim d As DockStyle = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, If(b.DockStyle = BarDockStyle.Left, DockStyle.Left, If(b.DockStyle = BarDockStyle.Right, DockStyle.Right, DockStyle.Top)))
                If d = DockStyle.Left OrElse d = DockStyle.Right Then b.Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                b.Strip.Dock = d
                Dim host As Control = DockControls.FirstOrDefault(Function(x) x.Dock = d)
                If host Is Nothing Then host = _form
                host.Controls.Add(b.Strip)
                b.Strip.BringToFront()
            Next
            For Each dc In DockControls
                Dim strips = dc.Controls.OfType(Of ToolStrip)().ToList()
                If strips.Count = 0 Then Continue For
                If dc.Dock = DockStyle.Left OrElse dc.Dock = DockStyle.Right Then
                    dc.Width = strips.Sum(Function(s) s.PreferredSize.Width)
                Else
                    dc.Height = strips.Sum(Function(s) s.PreferredSize.Height)
                End If
            Next
        End Sub
    End Class

    Public Class MenuAppearance
        Public ReadOnly Property Menu As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property MenuBar As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property SideStrip As New DevExpress.Utils.AppearanceObject()
    End Class

End Namespace
