' Stand-in for DevExpress XtraBars.Ribbon: the ribbon control (quick access toolbar, application button, page tabs, groups of item buttons).
Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonQuickAccessToolbarLocation
        [Default] = 0
        Above = 1
        Below = 2
    End Enum

    Public Enum RibbonControlStyle
        [Default] = 0
        ''' <summary>
        ''' This stub has only Default and Office2010, while DevExpress's RibbonControlStyle has
        ''' more styles, such as Office2007 and Office2013.
        ''' </summary>
        Office2010 = 1
    End Enum

    Public Enum RibbonControlColorScheme
        ''' <summary>
        ''' Only Default exists here, while DevExpress's color scheme also names colors such as Blue
        ''' and Yellow.
        ''' </summary>
        [Default] = 0
    End Enum

    <Flags()>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        ''' <summary>
        ''' DevExpress also defines All, which combines the three flags. This stub does not.
        ''' </summary>
        SmallWithoutText = 4
    End Enum

    Public Delegate Sub RibbonCustomizationMenuEventHandler(ByVal sender As Object, ByVal e As RibbonCustomizationMenuEventArgs)

    ''' <summary>Raised before the customization menu of a link opens; ShowCustomizationMenu = False keeps it closed.</summary>
    Public Class RibbonCustomizationMenuEventArgs
        Inherits EventArgs

        Private ReadOnly linkValue As BarItemLink

        Friend Sub New(ByVal link As BarItemLink)
            linkValue = link
        End Sub

        Public ReadOnly Property Link As BarItemLink
            Get
                Return linkValue
            End Get
        End Property

        Public Property ShowCustomizationMenu As Boolean = True
    End Class

    ''' <summary>All items of a ribbon; each added item learns its ribbon.</summary>
    Public Class RibbonBarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Private ReadOnly ribbon As RibbonControl

        Friend Sub New(ByVal owner As RibbonControl)
            ribbon = owner
        End Sub

        Public Sub AddRange(ByVal items() As BarItem)
            For Each item As BarItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItem)
            item.Ribbon = ribbon
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The quick access toolbar; its layout (the items' names) is saved to and restored from an XML file.</summary>
    Public Class RibbonQuickAccessToolbar
        Private ReadOnly ribbon As RibbonControl

        Friend Sub New(ByVal owner As RibbonControl)
            ribbon = owner
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()

        ''' <summary>Writes &lt;QuickAccessToolbar Location="..."&gt; with one &lt;Item Name="..." BeginGroup="..."/&gt; per link.</summary>
        Public Sub SaveLayoutToXml(ByVal path As String)
            ' The XML written here is this stub's own simple format, not the layout format
            ' DevExpress writes, so a layout file saved by DevExpress need not load here.
            Dim root As New System.Xml.Linq.XElement("QuickAccessToolbar", New System.Xml.Linq.XAttribute("Location", ribbon.ToolbarLocation.ToString()))
            For Each link As BarItemLink In ItemLinks
                root.Add(New System.Xml.Linq.XElement("Item", New System.Xml.Linq.XAttribute("Name", link.Item.Name), New System.Xml.Linq.XAttribute("BeginGroup", link.BeginGroup)))
            Next
            root.Save(path)
        End Sub

        ''' <summary>Replaces the toolbar's links with the items named in the file (items the ribbon does not know are skipped).</summary>
        Public Sub RestoreLayoutFromXml(ByVal path As String)
            Dim root As System.Xml.Linq.XElement = System.Xml.Linq.XElement.Load(path)
            If root.Name.LocalName <> "QuickAccessToolbar" Then Throw New FormatException("Not a quick access toolbar layout: " & path)
            Dim items As New List(Of BarItem)
            Dim groups As New List(Of Boolean)
            For Each element As System.Xml.Linq.XElement In root.Elements("Item")
                Dim item As BarItem = ribbon.FindItem(CStr(element.Attribute("Name")))
                If item Is Nothing Then Continue For
                items.Add(item)
                groups.Add(element.Attribute("BeginGroup") IsNot Nothing AndAlso CBool(element.Attribute("BeginGroup").Value))
            Next
            ItemLinks.Clear()
            For i As Integer = 0 To items.Count - 1
                ItemLinks.Add(items(i), groups(i))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The ribbon: a row with the quick access toolbar (above or below the rest) and the page header
    ''' items, a row with the application button and a tab for each shown page, and the selected
    ''' page's groups. Clicking a link's button raises its item's ItemClick.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements DevExpress.Utils.Menu.IDXMenuManager, ISupportInitialize

        ''' <summary>
        ''' Row heights are fixed pixel constants in this stub, whereas DevExpress sizes the ribbon
        ''' from its skin and font.
        ''' </summary>
        Private Const ToolbarHeight As Integer = 26
        Private Const TabHeight As Integer = 26
        Private Const PageHeight As Integer = 112

        Private ReadOnly toolbarRow As New Panel()
        Private ReadOnly tabRow As New Panel()
        Private ReadOnly pageArea As New Panel()
        Private ReadOnly toolbarBelowRow As New Panel()
        Private ReadOnly applicationButton As New Button()
        Private ReadOnly tabs As New Dictionary(Of RibbonPage, Button)
        Private ReadOnly pageViews As New Dictionary(Of RibbonPage, RibbonPageView)
        Private ReadOnly shownPages As New List(Of RibbonPage)
        Private ReadOnly toolbarValue As RibbonQuickAccessToolbar
        Private ReadOnly toolbarViews As New List(Of KeyValuePair(Of BarItemLink, Control))
        Private ReadOnly headerViews As New List(Of Control)
        Private selectedPageValue As RibbonPage
        Private toolbarLocationValue As RibbonQuickAccessToolbarLocation
        Friend initializing As Boolean

        Public Event SelectedPageChanged As EventHandler
        Public Event ShowCustomizationMenu As RibbonCustomizationMenuEventHandler
        Public Event ToolbarLocationChanged As EventHandler

        Public Sub New()
            toolbarValue = New RibbonQuickAccessToolbar(Me)
            Items = New RibbonBarItems(Me)
            applicationButton.FlatStyle = FlatStyle.Flat
            applicationButton.BackColor = Color.FromArgb(43, 87, 154)
            applicationButton.ForeColor = Color.White
            applicationButton.FlatAppearance.BorderSize = 0
            AddHandler applicationButton.Click, AddressOf ApplicationButtonClick
            tabRow.Controls.Add(applicationButton)
            pageArea.BackColor = Color.FromArgb(245, 246, 247)
            Controls.AddRange(New Control() {toolbarRow, tabRow, pageArea, toolbarBelowRow})
            AddHandler Pages.Changed, AddressOf PagesChanged
            AddHandler PageCategories.Changed, AddressOf PagesChanged
            AddHandler toolbarValue.ItemLinks.Changed, AddressOf ToolbarChanged
            AddHandler PageHeaderItemLinks.Changed, AddressOf ToolbarChanged
            Height = ToolbarHeight + TabHeight + PageHeight
            RefreshTabs()
            RefreshToolbar()
        End Sub

        Public ReadOnly Property Pages As New RibbonPageCollection()
        Public ReadOnly Property PageCategories As New RibbonPageCategoryCollection()
        Public ReadOnly Property Items As RibbonBarItems
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        Public Property Images As DevExpress.Utils.ImageCollection
        Public Property LargeImages As DevExpress.Utils.ImageCollection
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' Nothing in this file reads RibbonStyle, so setting it changes nothing here. In
        ''' DevExpress it changes how the ribbon is drawn.
        ''' </summary>
        Public Property RibbonStyle As RibbonControlStyle
        Public Property StatusBar As RibbonStatusBar

        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
            Get
                Return toolbarValue
            End Get
        End Property

        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
            Get
                Return toolbarLocationValue
            End Get
            Set(ByVal value As RibbonQuickAccessToolbarLocation)
                If value = toolbarLocationValue Then Return
                toolbarLocationValue = value
                RefreshToolbar()
                RaiseEvent ToolbarLocationChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The control the application button opens: a BackstageViewControl or a popup menu.</summary>
        Public Property ApplicationButtonDropDownControl As Component

        Public Property ApplicationButtonText As String
            Get
                Return applicationButton.Text
            End Get
            Set(ByVal value As String)
                applicationButton.Text = If(String.IsNullOrEmpty(value), "File", value)
                LayOutTabs()
            End Set
        End Property

        ''' <summary>The page whose groups are shown; setting it raises SelectedPageChanged.</summary>
        Public Property SelectedPage As RibbonPage
            Get
                Return selectedPageValue
            End Get
            Set(ByVal value As RibbonPage)
                If value Is selectedPageValue Then Return
                selectedPageValue = value
                ShowSelectedPage()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Closes the backstage view or menu that the application button opened.</summary>
        Public Sub HideApplicationButtonContentControl()
            If TypeOf ApplicationButtonDropDownControl Is BackstageViewControl Then
                DirectCast(ApplicationButtonDropDownControl, BackstageViewControl).Visible = False
            ElseIf TypeOf ApplicationButtonDropDownControl Is PopupMenuBase Then
                DirectCast(ApplicationButtonDropDownControl, PopupMenuBase).HidePopup()
            End If
        End Sub

        Private Sub ApplicationButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf ApplicationButtonDropDownControl Is BackstageViewControl Then
                Dim backstage As BackstageViewControl = DirectCast(ApplicationButtonDropDownControl, BackstageViewControl)
                If backstage.Visible Then
                    backstage.Visible = False
                Else
                    If backstage.Parent IsNot Nothing Then backstage.Parent.Controls.SetChildIndex(backstage, 0)
                    backstage.Visible = True
                End If
            ElseIf TypeOf ApplicationButtonDropDownControl Is PopupMenuBase Then
                Dim bounds As Rectangle = applicationButton.RectangleToScreen(applicationButton.ClientRectangle)
                DirectCast(ApplicationButtonDropDownControl, PopupMenuBase).ShowPopup(New Point(bounds.Left, bounds.Bottom))
            End If
        End Sub

        ''' <summary>Handles a form key: Escape closes the backstage view; an item's ItemShortcut clicks it.</summary>
        Friend Function ProcessShortcut(ByVal keyData As Keys) As Boolean
            If keyData = Keys.Escape AndAlso TypeOf ApplicationButtonDropDownControl Is BackstageViewControl AndAlso DirectCast(ApplicationButtonDropDownControl, BackstageViewControl).Visible Then
                HideApplicationButtonContentControl()
                Return True
            End If
            For Each item As BarItem In Items
                If item.ItemShortcut IsNot Nothing AndAlso item.ItemShortcut.Key = keyData AndAlso item.Enabled Then
                    item.PerformClick()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>The item with this name among the ribbon's items, groups, toolbar and status bar.</summary>
        Friend Function FindItem(ByVal name As String) As BarItem
            If String.IsNullOrEmpty(name) Then Return Nothing
            For Each item As BarItem In Items
                If item.Name = name Then Return item
            Next
            Dim links As New List(Of BarItemLink)(toolbarValue.ItemLinks)
            If StatusBar IsNot Nothing Then links.AddRange(StatusBar.ItemLinks)
            For Each page As RibbonPage In AllPages()
                For Each group As RibbonPageGroup In page.Groups
                    links.AddRange(group.ItemLinks)
                Next
            Next
            For Each link As BarItemLink In links
                If link.Item.Name = name Then Return link.Item
            Next
            Return Nothing
        End Function

        Private Function AllPages() As List(Of RibbonPage)
            Dim result As New List(Of RibbonPage)(Pages)
            For Each category As RibbonPageCategory In PageCategories
                result.AddRange(category.Pages)
            Next
            Return result
        End Function

        Private Sub PagesChanged(ByVal sender As Object, ByVal e As EventArgs)
            RefreshTabs()
        End Sub

        Private Sub ToolbarChanged(ByVal sender As Object, ByVal e As EventArgs)
            RefreshToolbar()
        End Sub

        ''' <summary>Works out the shown pages (visible pages, then visible pages of visible categories) and makes their tabs.</summary>
        Private Sub RefreshTabs()
            If initializing Then Return
            For Each page As RibbonPage In AllPages()
                RemoveHandler page.Changed, AddressOf PagesChanged
                AddHandler page.Changed, AddressOf PagesChanged
            Next
            For Each category As RibbonPageCategory In PageCategories
                RemoveHandler category.Changed, AddressOf PagesChanged
                AddHandler category.Changed, AddressOf PagesChanged
                RemoveHandler category.Pages.Changed, AddressOf PagesChanged
                AddHandler category.Pages.Changed, AddressOf PagesChanged
            Next
            shownPages.Clear()
            For Each page As RibbonPage In Pages
                If page.Visible Then shownPages.Add(page)
            Next
            For Each category As RibbonPageCategory In PageCategories
                If Not category.Visible Then Continue For
                For Each page As RibbonPage In category.Pages
                    If page.Visible Then shownPages.Add(page)
                Next
            Next
            For Each tab As Button In tabs.Values
                tab.Dispose()
            Next
            tabs.Clear()
            For Each page As RibbonPage In shownPages
                Dim shown As RibbonPage = page
                Dim tab As New Button() With {.Text = page.Text, .FlatStyle = FlatStyle.Flat, .UseMnemonic = False}
                tab.FlatAppearance.BorderSize = 0
                If page.Category IsNot Nothing AndAlso Not page.Category.Color.IsEmpty Then tab.ForeColor = page.Category.Color
                AddHandler tab.Click, Sub(sender As Object, e As EventArgs)
                                          HideApplicationButtonContentControl()
                                          SelectedPage = shown
                                      End Sub
                tabs.Add(page, tab)
                tabRow.Controls.Add(tab)
            Next
            LayOutTabs()
            If shownPages.Count > 0 AndAlso Not shownPages.Contains(selectedPageValue) Then
                SelectedPage = shownPages(0)
            Else
                ShowSelectedPage()
            End If
        End Sub

        Private Sub LayOutTabs()
            If applicationButton.Text = "" Then applicationButton.Text = "File"
            applicationButton.Bounds = New Rectangle(0, 0, TextRenderer.MeasureText(applicationButton.Text, applicationButton.Font).Width + 24, TabHeight)
            Dim x As Integer = applicationButton.Right + 2
            For Each page As RibbonPage In shownPages
                Dim tab As Button = tabs(page)
                tab.Bounds = New Rectangle(x, 0, TextRenderer.MeasureText(tab.Text, tab.Font).Width + 18, TabHeight)
                x = tab.Right + 1
            Next
        End Sub

        ''' <summary>Shows the selected page's groups (built the first time the page is shown) and marks its tab.</summary>
        Private Sub ShowSelectedPage()
            If initializing Then Return
            For Each pair As KeyValuePair(Of RibbonPage, Button) In tabs
                Dim selected As Boolean = pair.Key Is selectedPageValue
                pair.Value.BackColor = If(selected, pageArea.BackColor, SystemColors.Control)
                pair.Value.Font = New Font(Font, If(selected, FontStyle.Bold, FontStyle.Regular))
            Next
            LayOutTabs()
            Dim view As RibbonPageView = Nothing
            If selectedPageValue IsNot Nothing AndAlso tabs.ContainsKey(selectedPageValue) AndAlso Not pageViews.TryGetValue(selectedPageValue, view) Then
                view = New RibbonPageView(selectedPageValue) With {.Dock = DockStyle.Fill}
                pageViews.Add(selectedPageValue, view)
                pageArea.Controls.Add(view)
            End If
            For Each other As RibbonPageView In pageViews.Values
                other.Visible = other Is view
            Next
        End Sub

        ''' <summary>Makes the buttons of the toolbar links (above or below) and of the page header links (right of the top row).</summary>
        Private Sub RefreshToolbar()
            For Each row As Panel In New Panel() {toolbarRow, toolbarBelowRow}
                While row.Controls.Count > 0
                    row.Controls(0).Dispose()
                End While
            Next
            toolbarViews.Clear()
            headerViews.Clear()
            Dim target As Panel = If(toolbarLocationValue = RibbonQuickAccessToolbarLocation.Below, toolbarBelowRow, toolbarRow)
            For Each link As BarItemLink In toolbarValue.ItemLinks
                Dim view As Control = BarItemViews.Create(link, BarViewStyle.Toolbar)
                AddHandler view.Resize, Sub(sender As Object, e As EventArgs) ArrangeToolbar()
                target.Controls.Add(view)
                toolbarViews.Add(New KeyValuePair(Of BarItemLink, Control)(link, view))
            Next
            For Each link As BarItemLink In PageHeaderItemLinks
                Dim view As Control = BarItemViews.Create(link, BarViewStyle.Toolbar)
                AddHandler view.Resize, Sub(sender As Object, e As EventArgs) ArrangeToolbar()
                toolbarRow.Controls.Add(view)
                headerViews.Add(view)
            Next
            toolbarBelowRow.Visible = toolbarLocationValue = RibbonQuickAccessToolbarLocation.Below
            ArrangeToolbar()
            PerformLayout()
        End Sub

        ''' <summary>Places the toolbar buttons from the left (a gap before a link that begins a group) and the header buttons at the right.</summary>
        Private Sub ArrangeToolbar()
            Dim x As Integer = 4
            For Each pair As KeyValuePair(Of BarItemLink, Control) In toolbarViews
                If pair.Key.BeginGroup Then x += 6
                x = BarItemViews.LayOutRow(New Control() {pair.Value}, x, ToolbarHeight)
            Next
            Dim headerWidth As Integer = BarItemViews.LayOutRow(headerViews, 0, ToolbarHeight)
            For Each view As Control In headerViews
                view.Left += toolbarRow.Width - headerWidth - 4
            Next
        End Sub

        ''' <summary>The buttons are sized here; the form's automatic scaling leaves them alone.</summary>
        Protected Overrides ReadOnly Property ScaleChildren As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Stacks the rows and sets the ribbon's height to theirs.</summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim y As Integer = 0
            For Each row As Panel In New Panel() {toolbarRow, tabRow, pageArea, toolbarBelowRow}
                If Not row.Visible AndAlso row Is toolbarBelowRow Then Continue For
                Dim rowHeight As Integer = If(row Is tabRow, TabHeight, If(row Is pageArea, PageHeight, ToolbarHeight))
                row.SetBounds(0, y, Width, rowHeight)
                y += rowHeight
            Next
            If Height <> y Then Height = y
            ArrangeToolbar()
            MyBase.OnLayout(levent)
        End Sub

        ''' <summary>A right click on a link: raises ShowCustomizationMenu, then offers to add or remove the link on the toolbar and to move the toolbar.</summary>
        Friend Sub OnLinkRightClick(ByVal link As BarItemLink, ByVal point As Point)
            Dim e As New RibbonCustomizationMenuEventArgs(link)
            RaiseEvent ShowCustomizationMenu(Me, e)
            If Not e.ShowCustomizationMenu Then Return
            Dim menu As New ContextMenuStrip()
            If toolbarValue.ItemLinks.Contains(link) Then
                menu.Items.Add("Remove from Quick Access Toolbar", Nothing, Sub(sender As Object, args As EventArgs) toolbarValue.ItemLinks.Remove(link))
            ElseIf Not toolbarValue.ItemLinks.Any(Function(other As BarItemLink) other.Item Is link.Item) Then
                menu.Items.Add("Add to Quick Access Toolbar", Nothing, Sub(sender As Object, args As EventArgs) toolbarValue.ItemLinks.Add(link.Item))
            End If
            If toolbarLocationValue = RibbonQuickAccessToolbarLocation.Below Then
                menu.Items.Add("Show Quick Access Toolbar Above the Ribbon", Nothing, Sub(sender As Object, args As EventArgs) ToolbarLocation = RibbonQuickAccessToolbarLocation.Above)
            Else
                menu.Items.Add("Show Quick Access Toolbar Below the Ribbon", Nothing, Sub(sender As Object, args As EventArgs) ToolbarLocation = RibbonQuickAccessToolbarLocation.Below)
            End If
            menu.Show(point)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            RefreshTabs()
        End Sub
    End Class

    ''' <summary>The groups of one page, left to right, with a scroll bar when they do not fit.</summary>
    Friend Class RibbonPageView
        Inherits Control

        Private ReadOnly content As New Panel()
        Private ReadOnly scroll As New HScrollBar() With {.Dock = DockStyle.Bottom, .Visible = False}

        Public Sub New(ByVal page As RibbonPage)
            For Each group As RibbonPageGroup In page.Groups
                Dim view As New RibbonGroupView(group)
                AddHandler view.Resize, Sub(sender As Object, e As EventArgs) Arrange()
                content.Controls.Add(view)
            Next
            AddHandler scroll.ValueChanged, Sub(sender As Object, e As EventArgs) content.Left = -scroll.Value
            Controls.Add(content)
            Controls.Add(scroll)
            Arrange()
        End Sub

        Private Sub Arrange()
            Dim x As Integer = 0
            For Each view As Control In content.Controls
                view.Left = x
                x = view.Right + 1
            Next
            content.Size = New Size(x, 92)
            ' Visible reads False until the form is shown, so the test is kept in a local.
            Dim needed As Boolean = x > Width
            scroll.Visible = needed
            If needed Then
                scroll.Maximum = x
                scroll.LargeChange = Math.Max(1, Width)
                scroll.SmallChange = 40
                If scroll.Value > x - Width Then scroll.Value = Math.Max(0, x - Width)
            Else
                scroll.Value = 0
            End If
            content.Left = -scroll.Value
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Arrange()
        End Sub
    End Class

    ''' <summary>One group: large buttons take a column each, small ones stack three to a column; the caption is underneath.</summary>
    Friend Class RibbonGroupView
        Inherits Panel

        Private Const Rows As Integer = 3

        Private ReadOnly links As New List(Of KeyValuePair(Of BarItemLink, Control))
        Private ReadOnly caption As New Label() With {.TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.DimGray, .UseMnemonic = False}
        Private arranging As Boolean

        Public Sub New(ByVal group As RibbonPageGroup)
            For Each link As BarItemLink In group.ItemLinks
                Dim view As Control = BarItemViews.Create(link, If(BarItemViews.IsLarge(link.Item), BarViewStyle.Large, BarViewStyle.Small))
                AddHandler view.Resize, Sub(sender As Object, e As EventArgs) Arrange()
                Controls.Add(view)
                links.Add(New KeyValuePair(Of BarItemLink, Control)(link, view))
            Next
            caption.Text = group.Text
            Controls.Add(caption)
            Arrange()
        End Sub

        Private Sub Arrange()
            If arranging Then Return
            arranging = True
            Dim x As Integer = 4
            Dim columnRows As Integer = 0
            Dim columnWidth As Integer = 0
            For Each pair As KeyValuePair(Of BarItemLink, Control) In links
                Dim view As Control = pair.Value
                Dim large As Boolean = DirectCast(view.Tag, BarViewStyle) = BarViewStyle.Large
                Dim rowsTaken As Integer = Math.Max(1, Math.Min(Rows, CInt(Math.Round(view.Height / BarItemViews.RowHeight))))
                If columnRows > 0 AndAlso (large OrElse pair.Key.BeginGroup OrElse columnRows + rowsTaken > Rows) Then
                    x += columnWidth + 3
                    columnRows = 0
                    columnWidth = 0
                End If
                If large Then
                    view.Location = New Point(x, 3)
                    x += view.Width + 3
                Else
                    view.Location = New Point(x, 3 + columnRows * BarItemViews.RowHeight)
                    columnRows += rowsTaken
                    columnWidth = Math.Max(columnWidth, view.Width)
                End If
            Next
            If columnRows > 0 Then x += columnWidth + 3
            Dim width As Integer = Math.Max(x + 1, TextRenderer.MeasureText(caption.Text, caption.Font).Width + 10)
            caption.Bounds = New Rectangle(0, 72, width, 16)
            Size = New Size(width, 90)
            arranging = False
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - 1, 4, Width - 1, Height - 4)
        End Sub
    End Class

End Namespace
