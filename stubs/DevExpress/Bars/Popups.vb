' Stand-in for DevExpress XtraBars: popup menus (shown as context menus) and popup control containers (shown in a borderless window).
Namespace DevExpress.XtraBars

    ''' <summary>A menu of item links shown at a screen point; raises BeforePopup before and CloseUp after.</summary>
    Public Class PopupMenuBase
        Inherits Component
        Implements ISupportInitialize

        Private menu As ContextMenuStrip

        Public Event BeforePopup As CancelEventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Name As String = ""
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl

        Public Function AddItem(ByVal item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        ''' <summary>Shows the menu with its top-left corner at the screen point.</summary>
        Public Sub ShowPopup(ByVal point As Point)
            Dim e As New CancelEventArgs()
            RaiseEvent BeforePopup(Me, e)
            If e.Cancel Then Return
            HidePopup()
            If menu IsNot Nothing Then menu.Dispose()
            ' This stub shows the links as a WinForms ContextMenuStrip built anew on each call,
            ' unlike DevExpress, whose PopupMenu draws its own bar-style popup.
            menu = New ContextMenuStrip()
            AddMenuItems(menu.Items)
            AddHandler menu.Closed, AddressOf MenuClosed
            menu.Show(point)
        End Sub

        Public Sub HidePopup()
            If menu IsNot Nothing AndAlso menu.Visible Then menu.Close()
        End Sub

        ''' <summary>The entries of the menu; a gallery drop-down adds its gallery's.</summary>
        Friend Overridable Sub AddMenuItems(ByVal items As ToolStripItemCollection)
            BarMenus.AddLinks(items, ItemLinks)
        End Sub

        Private Sub MenuClosed(ByVal sender As Object, ByVal e As ToolStripDropDownClosedEventArgs)
            RaiseEvent CloseUp(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso menu IsNot Nothing Then menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PopupMenu
        Inherits PopupMenuBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>
    ''' Holds controls that ShowPopup shows in a borderless window at a screen point. Showing and
    ''' hiding set Visible, which raises VisibleChanged; the window hides when another window is activated.
    ''' </summary>
    Public Class PopupControlContainer
        Inherits Control
        Implements ISupportInitialize, IMessageFilter

        Private window As Form

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' ShowCloseButton, ShowSizeGrip, BorderStyle and AlwaysScrollActiveControlIntoView are
        ''' only stored in this stub. DevExpress uses ShowCloseButton and ShowSizeGrip to draw a
        ''' close button and a size grip on the popup.
        ''' </summary>
        Public Property ShowCloseButton As Boolean
        Public Property ShowSizeGrip As Boolean
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True

        Public Sub ShowPopup(ByVal point As Point)
            If window Is Nothing OrElse window.IsDisposed Then
                window = New Form() With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual}
                AddHandler window.Deactivate, Sub(sender As Object, e As EventArgs) HideIfOutside()
            End If
            If Parent IsNot window Then
                Dim size As Size = Me.Size
                Parent = window
                window.ClientSize = size
                Dock = DockStyle.Fill
            End If
            window.Location = point
            If Not window.Visible Then
                Dim owner As Form = If(Ribbon IsNot Nothing, Ribbon.FindForm(), Form.ActiveForm)
                If owner IsNot Nothing AndAlso owner IsNot window Then window.Show(owner) Else window.Show()
                Application.AddMessageFilter(Me)
            End If
            Visible = True
        End Sub

        Public Sub HidePopup()
            Application.RemoveMessageFilter(Me)
            Visible = False
            If window IsNot Nothing AndAlso window.Visible Then window.Hide()
        End Sub

        ''' <summary>A click outside the window, or another window becoming active, closes it; clicks inside keep it open.</summary>
        Private Sub HideIfOutside()
            If window IsNot Nothing AndAlso window.Visible AndAlso Not window.Bounds.Contains(Control.MousePosition) Then HidePopup()
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_LBUTTONDOWN As Integer = &H201, WM_RBUTTONDOWN As Integer = &H204, WM_MBUTTONDOWN As Integer = &H207
            If (m.Msg = WM_LBUTTONDOWN OrElse m.Msg = WM_RBUTTONDOWN OrElse m.Msg = WM_MBUTTONDOWN) AndAlso window IsNot Nothing AndAlso window.IsHandleCreated Then
                window.BeginInvoke(New Action(AddressOf HideIfOutside))
            End If
            Return False
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Application.RemoveMessageFilter(Me)
            Dim owned As Form = window
            window = Nothing
            MyBase.Dispose(disposing)
            If disposing AndAlso owned IsNot Nothing Then owned.Dispose()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Turns item links into context-menu entries that click their items.</summary>
    Friend Module BarMenus
        Friend Sub AddLinks(ByVal items As ToolStripItemCollection, ByVal links As IEnumerable(Of BarItemLink))
            For Each link As BarItemLink In links
                If link.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                items.Add(MenuItem(link.Item, link))
            Next
        End Sub

        Friend Function MenuItem(ByVal item As BarItem, ByVal link As BarItemLink) As ToolStripMenuItem
            Dim entry As New ToolStripMenuItem(item.Caption, item.SmallImage())
            entry.Enabled = item.Enabled
            If TypeOf item Is BarBaseButtonItem Then entry.Checked = DirectCast(item, BarBaseButtonItem).Down
            If item.SuperTip IsNot Nothing Then entry.ToolTipText = item.SuperTip.PlainText
            If TypeOf item Is BarSubItem Then
                For Each info As LinkPersistInfo In DirectCast(item, BarSubItem).LinksPersistInfo
                    entry.DropDownItems.Add(MenuItem(info.Item, Nothing))
                Next
            ElseIf TypeOf item Is BarButtonGroup Then
                AddLinks(entry.DropDownItems, DirectCast(item, BarButtonGroup).ItemLinks)
            Else
                AddHandler entry.Click, Sub(sender As Object, e As EventArgs) item.OnClick(link)
            End If
            Return entry
        End Function
    End Module

End Namespace
