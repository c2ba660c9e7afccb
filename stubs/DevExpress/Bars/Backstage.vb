' Stand-in for DevExpress XtraBars.Ribbon: the backstage view that the application button opens (buttons and tabs on the left, the selected tab's content on the right).
Namespace DevExpress.XtraBars.Ribbon

    Public Delegate Sub BackstageViewItemEventHandler(ByVal sender As Object, ByVal e As BackstageViewItemEventArgs)

    Public Class BackstageViewItemEventArgs
        Inherits EventArgs

        Private ReadOnly itemValue As BackstageViewItem

        Public Sub New(ByVal item As BackstageViewItem)
            itemValue = item
        End Sub

        Public ReadOnly Property Item As BackstageViewItem
            Get
                Return itemValue
            End Get
        End Property
    End Class

    ''' <summary>An entry of the backstage view's left pane; a click raises ItemClick.</summary>
    Public Class BackstageViewItem
        Inherits Component

        Private captionValue As String = ""
        Private enabledValue As Boolean = True

        Public Event ItemClick As BackstageViewItemEventHandler
        Friend Event Changed As EventHandler

        Public Property Name As String = ""
        Public Property Glyph As Image
        Public Property SuperTip As DevExpress.Utils.SuperToolTip

        Public Property Caption As String
            Get
                Return captionValue
            End Get
            Set(ByVal value As String)
                captionValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return enabledValue
            End Get
            Set(ByVal value As Boolean)
                enabledValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The backstage view whose Items hold this item.</summary>
        Friend Property Owner As BackstageViewControl

        ''' <summary>Clicks the item as its button in the view would.</summary>
        Public Sub PerformClick()
            OnClick()
        End Sub

        Friend Overridable Sub OnClick()
            RaiseEvent ItemClick(Me, New BackstageViewItemEventArgs(Me))
        End Sub
    End Class

    Public Class BackstageViewButtonItem
        Inherits BackstageViewItem

        ''' <summary>Whether the view closes after the click's ItemClick.</summary>
        Public Property CloseBackstageViewOnClick As Boolean = True

        Friend Overrides Sub OnClick()
            MyBase.OnClick()
            If CloseBackstageViewOnClick AndAlso Owner IsNot Nothing Then Owner.Visible = False
        End Sub
    End Class

    ''' <summary>A tab: selecting it shows its ContentControl in the view.</summary>
    Public Class BackstageViewTabItem
        Inherits BackstageViewItem

        Private selectedValue As Boolean

        Public Property ContentControl As BackstageViewClientControl

        Public Property Selected As Boolean
            Get
                Return selectedValue
            End Get
            Set(ByVal value As Boolean)
                selectedValue = value
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property

        Friend Overrides Sub OnClick()
            If Owner IsNot Nothing Then Owner.SelectedTab = Me
            MyBase.OnClick()
        End Sub
    End Class

    ''' <summary>The panel a tab shows.</summary>
    Public Class BackstageViewClientControl
        Inherits Panel
    End Class

    Public Class BackstageViewItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BackstageViewItem)

        Private ReadOnly owner As BackstageViewControl

        Friend Sub New(ByVal view As BackstageViewControl)
            owner = view
        End Sub

        ''' <summary>
        ''' Only insertion is handled here: removing or replacing an item leaves its button in the
        ''' pane, unlike DevExpress, where the view drops the item's entry.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BackstageViewItem)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.ItemsChanged(item)
        End Sub
    End Class

    ''' <summary>
    ''' The backstage view: hidden until the application button shows it, filling the form (Dock Fill).
    ''' The left pane has a button per item; the selected tab's content fills the rest.
    ''' </summary>
    Public Class BackstageViewControl
        Inherits Control

        Private ReadOnly pane As New Panel()
        Private ReadOnly buttons As New Dictionary(Of BackstageViewItem, Button)
        Private selectedTabValue As BackstageViewTabItem

        Public Sub New()
            Items = New BackstageViewItemCollection(Me)
            Visible = False
            BackColor = Color.White
            pane.Dock = DockStyle.Left
            pane.Width = 170
            ' The pane and button colors are fixed in this stub, whereas DevExpress draws the
            ' backstage view from its skin and ColorScheme.
            pane.BackColor = Color.FromArgb(43, 87, 154)
            Dim back As New Button() With {.Text = ChrW(&H2190), .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White, .Font = New Font(FontFamily.GenericSansSerif, 14), .Bounds = New Rectangle(6, 6, 40, 36)}
            back.FlatAppearance.BorderSize = 0
            AddHandler back.Click, Sub(sender As Object, e As EventArgs) Visible = False
            pane.Controls.Add(back)
            Controls.Add(pane)
        End Sub

        Public ReadOnly Property Items As BackstageViewItemCollection
        Public Property Ribbon As RibbonControl
        Public Property ColorScheme As RibbonControlColorScheme

        Public Property SelectedTab As BackstageViewTabItem
            Get
                Return selectedTabValue
            End Get
            Set(ByVal value As BackstageViewTabItem)
                selectedTabValue = value
                ShowSelectedTab()
            End Set
        End Property

        ''' <summary>The index in Items of the selected tab.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                Return Items.IndexOf(selectedTabValue)
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < Items.Count AndAlso TypeOf Items(value) Is BackstageViewTabItem Then SelectedTab = DirectCast(Items(value), BackstageViewTabItem)
            End Set
        End Property

        ''' <summary>Adds the item's button under the others in the left pane.</summary>
        Friend Sub ItemsChanged(ByVal item As BackstageViewItem)
            Dim button As New Button() With {.FlatStyle = FlatStyle.Flat, .ForeColor = Color.White, .TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText}
            button.FlatAppearance.BorderSize = 0
            button.FlatAppearance.MouseOverBackColor = Color.FromArgb(62, 109, 181)
            button.Bounds = New Rectangle(0, 50 + buttons.Count * 34, pane.Width, 32)
            button.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            AddHandler button.Click, Sub(sender As Object, e As EventArgs) item.OnClick()
            buttons.Add(item, button)
            pane.Controls.Add(button)
            AddHandler item.Changed, Sub(sender As Object, e As EventArgs) ShowItem(item)
            ShowItem(item)
            If TypeOf item Is BackstageViewTabItem AndAlso DirectCast(item, BackstageViewTabItem).Selected Then SelectedTab = DirectCast(item, BackstageViewTabItem)
        End Sub

        Private Sub ShowItem(ByVal item As BackstageViewItem)
            Dim button As Button = buttons(item)
            button.Text = item.Caption
            button.Image = item.Glyph
            button.Enabled = item.Enabled
            button.BackColor = If(item Is selectedTabValue, Color.FromArgb(25, 60, 120), pane.BackColor)
        End Sub

        ''' <summary>Shows the selected tab's content control filling the area right of the pane and hides the other tabs'.</summary>
        Private Sub ShowSelectedTab()
            For Each item As BackstageViewItem In Items
                If TypeOf item Is BackstageViewTabItem Then
                    Dim content As BackstageViewClientControl = DirectCast(item, BackstageViewTabItem).ContentControl
                    If content IsNot Nothing Then
                        If content.Parent IsNot Me Then Controls.Add(content)
                        content.Dock = DockStyle.Fill
                        content.Visible = item Is selectedTabValue
                        If item Is selectedTabValue Then Controls.SetChildIndex(content, 0)
                    End If
                End If
                ShowItem(item)
            Next
        End Sub
    End Class

End Namespace
