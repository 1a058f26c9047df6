' Stand-in for ComponentOne's C1.Win.C1Command: commands kept by a command holder and shown through links on
' main menus (MenuStrip), toolbars (ToolStrip) in command docks (a panel docked at the top), docking tabs
' (TabControl) and topic bars (a panel of titled pages of links). A command's Click reaches its handlers with
' the link that was clicked (e.CallerLink.Command.Name); its Text, image, Enabled, Visible and Checked show on
' every menu item and button linked to it. Appearance settings (visual styles, button look) are accepted and
' mostly ignored.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2010Blue
    End Enum

    Public Enum ButtonLayoutEnum
        TextAfterImage
        TextBelowImage
        TextBelow
        TextUnderIcon
    End Enum

    <Flags>
    Public Enum ButtonLookFlags
        [Default] = 0
        Text = 1
        Image = 2
        TextAndImage = 3
    End Enum

    Public Enum TabStyleEnum
        [Default]
        Office2007
    End Enum

    ''' <summary>Carries the link through which a command was invoked.</summary>
    Public Class ClickEventArgs
        Inherits EventArgs

        Private ReadOnly _callerLink As C1CommandLink

        Public Sub New(ByVal callerLink As C1CommandLink)
            _callerLink = callerLink
        End Sub

        Public ReadOnly Property CallerLink As C1CommandLink
            Get
                Return _callerLink
            End Get
        End Property
    End Class

    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As ClickEventArgs)

    ' ---------------------------------------------------------------------------------------------------------
    ' Commands and links
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>A command: a name, text, image and state, and a Click event.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class C1Command
        Inherits Component

        Private _text As String = ""
        Private _imageIndex As Integer = -1
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Private _checked As Boolean

        Public Event Click As ClickEventHandler
        ''' <summary>Raised when something the menu items and buttons show has changed.</summary>
        Friend Event StateChanged As EventHandler

        Public Property Name As String = ""

        Friend Property Holder As C1CommandHolder

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                OnStateChanged()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value
                OnStateChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                OnStateChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                OnStateChanged()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                OnStateChanged()
            End Set
        End Property

        ''' <summary>Invokes the command as if clicked, through a link made for the purpose.</summary>
        Public Sub PerformClick()
            Dim link As New C1CommandLink()
            link.Command = Me
            Invoke(link)
        End Sub

        Friend Sub Invoke(ByVal link As C1CommandLink)
            If _enabled Then RaiseEvent Click(Me, New ClickEventArgs(link))
        End Sub

        Friend Function GetImage(ByVal fallbackHolder As C1CommandHolder) As Image
            Dim h As C1CommandHolder = If(Holder, fallbackHolder)
            If _imageIndex < 0 OrElse h Is Nothing OrElse h.ImageList Is Nothing Then Return Nothing
            If _imageIndex >= h.ImageList.Images.Count Then Return Nothing
            Return h.ImageList.Images(_imageIndex)
        End Function

        Protected Sub OnStateChanged()
            RaiseEvent StateChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A command that shows a submenu of links.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class C1CommandMenu
        Inherits C1Command

        Private ReadOnly _links As New C1CommandLinks()

        ''' <summary>
        ''' HideNonRecentLinks, ShowToolTips and the visual styles are stored and never read in this
        ''' stub, so menus show every link, with no tooltips and the default look. In C1Command
        ''' these settings hide seldom-used links, show tooltips and change the appearance.
        ''' </summary>
        Public Property HideNonRecentLinks As Boolean
        Public Property ShowToolTips As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public ReadOnly Property CommandLinks As C1CommandLinks
            Get
                Return _links
            End Get
        End Property
    End Class

    ''' <summary>A command listing the MDI child windows.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class C1CommandMdiList
        Inherits C1Command

        ''' <summary>
        ''' This stub adds no window list: DropDown is ignored, and the command is built as an
        ''' ordinary item whose click raises Click. C1Command's MDI list shows the open MDI child
        ''' windows.
        ''' </summary>
        Public Property DropDown As Boolean
    End Class

    ''' <summary>One appearance of a command on a menu or toolbar.</summary>
    <ToolboxItem(False), DesignTimeVisible(False)>
    Public Class C1CommandLink
        Inherits Component

        Private _command As C1Command
        Private _delimiter As Boolean
        Private _text As String = ""

        ''' <summary>Raised when the link shows another command: the list it is in is built again.</summary>
        Friend Event CommandChanged As EventHandler
        ''' <summary>Raised when the link's own text or delimiter has changed.</summary>
        Friend Event LinkChanged As EventHandler

        Public Property Command As C1Command
            Get
                Return _command
            End Get
            Set(ByVal value As C1Command)
                _command = value
                RaiseEvent CommandChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>A separator line before the link.</summary>
        Public Property Delimiter As Boolean
            Get
                Return _delimiter
            End Get
            Set(ByVal value As Boolean)
                _delimiter = value
                RaiseEvent LinkChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Text shown instead of the command's text when not empty.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                RaiseEvent LinkChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SortOrder As Integer
        Public Property AlwaysRecent As Boolean

        Friend ReadOnly Property DisplayText As String
            Get
                If _text <> "" Then Return _text
                If _command Is Nothing Then Return ""
                Return _command.Text
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A collection that raises ListChanged when items are added, removed or replaced, or when one of them raises
    ''' the event that Watch hooks.
    ''' </summary>
    Public MustInherit Class ListedItems(Of T)
        Inherits Collection(Of T)

        Friend Event ListChanged As EventHandler

        ''' <summary>Hooks (or unhooks) OnListChanged to the item's change event.</summary>
        Friend MustOverride Sub Watch(ByVal item As T, ByVal watching As Boolean)

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Watch(item, True)
            OnListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Watch(Items(index), False)
            MyBase.RemoveItem(index)
            OnListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            Watch(Items(index), False)
            MyBase.SetItem(index, item)
            Watch(item, True)
            OnListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As T In Items
                Watch(item, False)
            Next
            MyBase.ClearItems()
            OnListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Friend Sub OnListChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The links of a menu or toolbar, in the order they are shown; a link showing another command changes the list.</summary>
    Public Class C1CommandLinks
        Inherits ListedItems(Of C1CommandLink)

        Public Sub AddRange(ByVal links As C1CommandLink())
            For Each link As C1CommandLink In links
                Items.Add(link)
                Watch(link, True)
            Next
            OnListChanged(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Sub Watch(ByVal item As C1CommandLink, ByVal watching As Boolean)
            If watching Then AddHandler item.CommandChanged, AddressOf OnListChanged Else RemoveHandler item.CommandChanged, AddressOf OnListChanged
        End Sub
    End Class

    ''' <summary>Keeps a form's commands and the image list their ImageIndex refers to.</summary>
    <ToolboxItem(False)>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _commands As New C1Commands(Me)

        Public ReadOnly Property Commands As C1Commands
            Get
                Return _commands
            End Get
        End Property

        Public Property ImageList As ImageList
        Public Property Owner As Form
        Public Property VisualStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Commands
        Inherits Collection(Of C1Command)

        Private ReadOnly _holder As C1CommandHolder

        Friend Sub New(ByVal holder As C1CommandHolder)
            _holder = holder
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As C1Command)
            MyBase.InsertItem(index, item)
            item.Holder = _holder
        End Sub
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' Menus and toolbars: each link becomes a ToolStrip item kept in step with its link and command
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>Builds and updates the items that show a list of links.</summary>
    Friend NotInheritable Class LinkItemBuilder
        Private Sub New()
        End Sub

        ''' <summary>Fills items from links: a separator before each delimited link, a submenu for a menu.</summary>
        Friend Shared Sub Fill(ByVal items As ToolStripItemCollection, ByVal links As C1CommandLinks,
                               ByVal holder As C1CommandHolder, ByVal toolBar As C1ToolBar)
            Dim old As New List(Of ToolStripItem)
            For Each item As ToolStripItem In items
                old.Add(item)
            Next
            items.Clear()
            For Each item As ToolStripItem In old
                item.Dispose()
            Next
            For Each link As C1CommandLink In links
                If link.Command Is Nothing Then Continue For
                Dim separator As New ToolStripSeparator()
                Dim item As ToolStripItem
                If toolBar Is Nothing Then
                    item = New ToolStripMenuItem()
                ElseIf TypeOf link.Command Is C1CommandMenu Then
                    item = New ToolStripDropDownButton()
                Else
                    item = New ToolStripButton()
                End If
                items.Add(separator)
                items.Add(item)
                Dim binder As New LinkItemBinder(link, item, separator, holder, toolBar)
                binder.Update()
            Next
        End Sub
    End Class

    ''' <summary>Ties one item (and the separator before it) to a link and its command.</summary>
    Friend Class LinkItemBinder
        Private ReadOnly _link As C1CommandLink
        Private ReadOnly _command As C1Command
        Private ReadOnly _item As ToolStripItem
        Private ReadOnly _separator As ToolStripSeparator
        Private ReadOnly _holder As C1CommandHolder
        Private ReadOnly _toolBar As C1ToolBar

        Friend Sub New(ByVal link As C1CommandLink, ByVal item As ToolStripItem, ByVal separator As ToolStripSeparator,
                       ByVal holder As C1CommandHolder, ByVal toolBar As C1ToolBar)
            _link = link
            _command = link.Command
            _item = item
            _separator = separator
            _holder = holder
            _toolBar = toolBar
            AddHandler _command.StateChanged, AddressOf OnChanged
            AddHandler _link.LinkChanged, AddressOf OnChanged
            Dim menu As C1CommandMenu = TryCast(_command, C1CommandMenu)
            If menu IsNot Nothing Then
                AddHandler menu.CommandLinks.ListChanged, AddressOf OnSubLinksChanged
                FillSubItems()
            Else
                AddHandler _item.Click, AddressOf OnItemClick
            End If
            AddHandler _item.Disposed, AddressOf OnItemDisposed
        End Sub

        Private Sub OnItemDisposed(ByVal sender As Object, ByVal e As EventArgs)
            RemoveHandler _command.StateChanged, AddressOf OnChanged
            RemoveHandler _link.LinkChanged, AddressOf OnChanged
            Dim menu As C1CommandMenu = TryCast(_command, C1CommandMenu)
            If menu IsNot Nothing Then RemoveHandler menu.CommandLinks.ListChanged, AddressOf OnSubLinksChanged
        End Sub

        Private Sub OnItemClick(ByVal sender As Object, ByVal e As EventArgs)
            _command.Invoke(_link)
        End Sub

        Private Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
            Update()
        End Sub

        Private Sub OnSubLinksChanged(ByVal sender As Object, ByVal e As EventArgs)
            FillSubItems()
        End Sub

        Private Sub FillSubItems()
            Dim menu As C1CommandMenu = DirectCast(_command, C1CommandMenu)
            LinkItemBuilder.Fill(DirectCast(_item, ToolStripDropDownItem).DropDownItems, menu.CommandLinks, _holder, Nothing)
        End Sub

        Friend Sub Update()
            _item.Text = _link.DisplayText
            _item.Name = _command.Name
            _item.Enabled = _command.Enabled
            _item.Available = _command.Visible
            _separator.Available = _link.Delimiter AndAlso _command.Visible
            Dim image As Image = _command.GetImage(_holder)
            _item.Image = image
            Dim menuItem As ToolStripMenuItem = TryCast(_item, ToolStripMenuItem)
            If menuItem IsNot Nothing Then menuItem.Checked = _command.Checked
            Dim button As ToolStripButton = TryCast(_item, ToolStripButton)
            If button IsNot Nothing Then button.Checked = _command.Checked
            If _toolBar IsNot Nothing Then _toolBar.ApplyLook(_item)
        End Sub
    End Class

    ''' <summary>A form's main menu.</summary>
    Public Class C1MainMenu
        Inherits MenuStrip

        Private ReadOnly _links As New C1CommandLinks()
        Private _holder As C1CommandHolder

        Public Sub New()
            Dock = DockStyle.Top
            AddHandler _links.ListChanged, AddressOf OnLinksChanged
        End Sub

        Public Property CommandHolder As C1CommandHolder
            Get
                Return _holder
            End Get
            Set(ByVal value As C1CommandHolder)
                _holder = value
                OnLinksChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property CommandLinks As C1CommandLinks
            Get
                Return _links
            End Get
        End Property

        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Private Sub OnLinksChanged(ByVal sender As Object, ByVal e As EventArgs)
            LinkItemBuilder.Fill(Items, _links, _holder, Nothing)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            ' Built again once the form is complete, so that images the designer gives the holder late show.
            LinkItemBuilder.Fill(Items, _links, _holder, Nothing)
            MyBase.OnHandleCreated(e)
        End Sub
    End Class

    ''' <summary>A toolbar of command buttons.</summary>
    Public Class C1ToolBar
        Inherits ToolStrip

        Private ReadOnly _links As New C1CommandLinks()
        Private _holder As C1CommandHolder
        Private _layout As ButtonLayoutEnum = ButtonLayoutEnum.TextAfterImage
        Private _look As ButtonLookFlags = ButtonLookFlags.Default
        Private _buttonWidth As Integer

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            GripStyle = ToolStripGripStyle.Hidden

            AddHandler _links.ListChanged, AddressOf OnLinksChanged
        End Sub

        Public Property CommandHolder As C1CommandHolder
            Get
                Return _holder
            End Get
            Set(ByVal value As C1CommandHolder)
                _holder = value
                OnLinksChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property CommandLinks As C1CommandLinks
            Get
                Return _links
            End Get
        End Property

        Public Property ButtonLayoutHorz As ButtonLayoutEnum
            Get
                Return _layout
            End Get
            Set(ByVal value As ButtonLayoutEnum)
                _layout = value
                ApplyLookAll()
            End Set
        End Property

        Public Property ButtonLookHorz As ButtonLookFlags
            Get
                Return _look
            End Get
            Set(ByVal value As ButtonLookFlags)
                _look = value
                ApplyLookAll()
            End Set
        End Property

        ''' <summary>The least width of a button.</summary>
        Public Property ButtonWidth As Integer
            Get
                Return _buttonWidth
            End Get
            Set(ByVal value As Integer)
                _buttonWidth = value
                ApplyLookAll()
            End Set
        End Property

        ''' <summary>
        ''' Movable is stored and never read, and the grip is hidden, so this toolbar cannot be
        ''' dragged within its dock as a C1Command toolbar can.
        ''' </summary>
        Public Property Movable As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Private Sub OnLinksChanged(ByVal sender As Object, ByVal e As EventArgs)
            LinkItemBuilder.Fill(Items, _links, _holder, Me)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            ' Built again once the form is complete, so that images the designer gives the holder late show.
            LinkItemBuilder.Fill(Items, _links, _holder, Me)
            MyBase.OnHandleCreated(e)
        End Sub


        Private Sub ApplyLookAll()
            For Each item As ToolStripItem In Items
                If Not TypeOf item Is ToolStripSeparator Then ApplyLook(item)
            Next
        End Sub

        Friend Sub ApplyLook(ByVal item As ToolStripItem)
            Dim showText As Boolean = (_look And ButtonLookFlags.Text) <> 0 OrElse _look = ButtonLookFlags.Default
            Dim showImage As Boolean = (_look And ButtonLookFlags.Image) <> 0 OrElse _look = ButtonLookFlags.Default
            If item.Image Is Nothing Then showImage = False
            If showText AndAlso showImage Then
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ElseIf showImage Then
                item.DisplayStyle = ToolStripItemDisplayStyle.Image
            Else
                item.DisplayStyle = ToolStripItemDisplayStyle.Text
            End If
            item.TextImageRelation = If(_layout = ButtonLayoutEnum.TextAfterImage,
                                        TextImageRelation.ImageBeforeText, TextImageRelation.ImageAboveText)
            item.AutoSize = True
            If _buttonWidth > 0 Then
                Dim preferred As Size = item.GetPreferredSize(Size.Empty)
                If preferred.Width < _buttonWidth Then
                    item.AutoSize = False
                    item.Size = New Size(_buttonWidth, preferred.Height)
                End If
            End If
        End Sub
    End Class

    ''' <summary>The strip along the top of a form that holds its toolbars.</summary>
    Public Class C1CommandDock
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Dock = DockStyle.Top
        End Sub

        ''' <summary>
        ''' This stub is a plain top-docked panel with Id stored and unused. Toolbars inside it
        ''' cannot be rearranged or floated as C1Command's dock allows.
        ''' </summary>
        Public Property Id As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' Docking tabs
    ' ---------------------------------------------------------------------------------------------------------

    ''' <summary>A set of tab pages.</summary>
    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>
        ''' These settings are stored and ignored, so tabs look like a plain TabControl rather than
        ''' taking C1Command's tab styles.
        ''' </summary>
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

    ' ---------------------------------------------------------------------------------------------------------
    ' Topic bars
    ' ---------------------------------------------------------------------------------------------------------

    Public Class C1TopicBarClickEventArgs
        Inherits EventArgs

        Private ReadOnly _link As C1TopicLink

        Public Sub New(ByVal link As C1TopicLink)
            _link = link
        End Sub

        Public ReadOnly Property Link As C1TopicLink
            Get
                Return _link
            End Get
        End Property
    End Class

    Public Delegate Sub C1TopicBarClickEventHandler(ByVal sender As Object, ByVal e As C1TopicBarClickEventArgs)

    ''' <summary>A link on a topic page.</summary>
    Public Class C1TopicLink
        Private _text As String = ""

        Friend Event LinkChanged As EventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                RaiseEvent LinkChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class C1TopicLinks
        Inherits ListedItems(Of C1TopicLink)

        Friend Overrides Sub Watch(ByVal item As C1TopicLink, ByVal watching As Boolean)
            If watching Then AddHandler item.LinkChanged, AddressOf OnListChanged Else RemoveHandler item.LinkChanged, AddressOf OnListChanged
        End Sub
    End Class

    ''' <summary>A titled page of links on a topic bar.</summary>
    Public Class C1TopicPage
        Private _text As String = ""
        Private ReadOnly _links As New C1TopicLinks()

        Friend Event PageChanged As EventHandler

        Public Sub New()
            AddHandler _links.ListChanged, AddressOf OnChanged
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property Links As C1TopicLinks
            Get
                Return _links
            End Get
        End Property

        Public Property ImageList As ImageList

        Private Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent PageChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class C1TopicPages
        Inherits ListedItems(Of C1TopicPage)

        Friend Overrides Sub Watch(ByVal item As C1TopicPage, ByVal watching As Boolean)
            If watching Then AddHandler item.PageChanged, AddressOf OnListChanged Else RemoveHandler item.PageChanged, AddressOf OnListChanged
        End Sub
    End Class

    ''' <summary>
    ''' A bar of pages, each a title over its links; clicking a title folds the page, clicking a link raises
    ''' LinkClick.
    ''' </summary>
    Public Class C1TopicBar
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _pages As New C1TopicPages()
        Private ReadOnly _folded As New HashSet(Of C1TopicPage)
        Private _pagePadding As New Padding(4)
        Private _initializing As Boolean
        Private _dirty As Boolean

        Public Event LinkClick As C1TopicBarClickEventHandler

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            AddHandler _pages.ListChanged, AddressOf OnPagesChanged
        End Sub

        Public ReadOnly Property Pages As C1TopicPages
            Get
                Return _pages
            End Get
        End Property

        ''' <summary>Space between the bar's edge and its pages.</summary>
        Public Property PagePadding As Padding
            Get
                Return _pagePadding
            End Get
            Set(ByVal value As Padding)
                _pagePadding = value
                Rebuild()
            End Set
        End Property

        ''' <summary>
        ''' ImageList and the visual styles are stored and never read here. Links show text only, in
        ''' the fixed colours set in Rebuild, whereas C1Command's topic bar can show link images
        ''' from its ImageList.
        ''' </summary>
        Public Property ImageList As ImageList
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If _dirty Then Rebuild()
        End Sub

        Private Sub OnPagesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Rebuild()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If Not _initializing Then LayoutItems()
        End Sub

        ''' <summary>Makes a title label per page and a link label per link.</summary>
        Private Sub Rebuild()
            If _initializing Then
                _dirty = True
                Return
            End If
            _dirty = False
            SuspendLayout()
            Dim old As New List(Of Control)
            For Each c As Control In Controls
                old.Add(c)
            Next
            Controls.Clear()
            For Each c As Control In old
                c.Dispose()
            Next
            For Each page As C1TopicPage In _pages
                Dim title As New Label()
                title.Text = page.Text
                title.Tag = page
                title.AutoSize = False
                title.TextAlign = ContentAlignment.MiddleLeft
                title.Font = New Font(Font, FontStyle.Bold)
                title.ForeColor = Color.FromArgb(21, 66, 139)
                title.BackColor = Color.FromArgb(191, 219, 255)
                title.Padding = New Padding(6, 0, 0, 0)
                title.Cursor = Cursors.Hand
                AddHandler title.Click, AddressOf OnTitleClick
                Controls.Add(title)
                For Each link As C1TopicLink In page.Links
                    Dim label As New LinkLabel()
                    label.Text = link.Text
                    label.Tag = link
                    label.AutoSize = False
                    label.LinkBehavior = LinkBehavior.HoverUnderline
                    label.BackColor = Color.Transparent
                    label.TextAlign = ContentAlignment.MiddleLeft
                    AddHandler label.LinkClicked, AddressOf OnLinkLabelClicked
                    Controls.Add(label)
                Next
            Next
            LayoutItems()
            ResumeLayout()
        End Sub

        ''' <summary>Stacks titles and links from the top, leaving out the links of folded pages.</summary>
        Private Sub LayoutItems()
            Dim lineHeight As Integer = Math.Max(20, Font.Height + 8)
            Dim width As Integer = Math.Max(20, ClientSize.Width - _pagePadding.Horizontal)
            Dim y As Integer = _pagePadding.Top + AutoScrollPosition.Y
            Dim x As Integer = _pagePadding.Left + AutoScrollPosition.X
            Dim folded As Boolean = False
            Dim first As Boolean = True
            For Each c As Control In Controls
                Dim page As C1TopicPage = TryCast(c.Tag, C1TopicPage)
                If page IsNot Nothing Then
                    If Not first Then y += _pagePadding.Top
                    first = False
                    folded = _folded.Contains(page)
                    c.SetBounds(x, y, width, lineHeight + 4)
                    y += lineHeight + 4
                ElseIf folded Then
                    c.Visible = False
                Else
                    ' Links are indented under their page's title.
                    c.Visible = True
                    c.SetBounds(x + 12, y, width - 12, lineHeight)
                    y += lineHeight
                End If

            Next
        End Sub

        Private Sub OnTitleClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim page As C1TopicPage = DirectCast(DirectCast(sender, Control).Tag, C1TopicPage)
            If Not _folded.Remove(page) Then _folded.Add(page)
            LayoutItems()
        End Sub

        Private Sub OnLinkLabelClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            OnLinkClick(New C1TopicBarClickEventArgs(DirectCast(DirectCast(sender, Control).Tag, C1TopicLink)))
        End Sub

        Protected Overridable Sub OnLinkClick(ByVal e As C1TopicBarClickEventArgs)
            RaiseEvent LinkClick(Me, e)
        End Sub
    End Class

End Namespace
