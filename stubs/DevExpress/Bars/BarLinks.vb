' Stand-in for DevExpress XtraBars: item links (one place where an item is shown) and link collections.
Namespace DevExpress.XtraBars

    ''' <summary>One showing of an item in a ribbon group, toolbar, status bar or menu.</summary>
    Public Class BarItemLink
        Private ReadOnly itemValue As BarItem
        Private ReadOnly beginGroupValue As Boolean

        Friend Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            itemValue = item
            beginGroupValue = beginGroup
        End Sub

        Friend ReadOnly Property Item As BarItem
            Get
                Return itemValue
            End Get
        End Property

        ''' <summary>A separator comes before this link.</summary>
        Friend ReadOnly Property BeginGroup As Boolean
            Get
                Return beginGroupValue
            End Get
        End Property

        ''' <summary>The control that shows this link now, if any.</summary>
        Friend Property View As Control

        Public ReadOnly Property Caption As String
            Get
                Return itemValue.Caption
            End Get
        End Property

        ''' <summary>Where the link is shown, in screen coordinates. A link not shown now (its page was never
        ''' selected) gives the left edge of its item's ribbon, else an empty rectangle.</summary>
        Public ReadOnly Property ScreenBounds As Rectangle
            Get
                If View IsNot Nothing AndAlso Not View.IsDisposed AndAlso View.IsHandleCreated AndAlso View.Visible Then Return View.RectangleToScreen(View.ClientRectangle)
                Dim ribbon As Control = itemValue.Ribbon
                If ribbon IsNot Nothing AndAlso ribbon.IsHandleCreated Then Return ribbon.RectangleToScreen(New Rectangle(0, 0, 0, ribbon.Height))
                Return Rectangle.Empty
            End Get
        End Property
    End Class

    ''' <summary>The links of a group, menu, toolbar or status bar; a change raises the Friend Changed event.</summary>
    Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)

        Private ReadOnly links As New List(Of BarItemLink)

        Friend Event Changed As EventHandler

        Public Function Add(ByVal item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            links.Add(link)
            item.Links.links.Add(link)
            RaiseEvent Changed(Me, EventArgs.Empty)
            Return link
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As BarItemLink
            Get
                Return links(index)
            End Get
        End Property

        Friend ReadOnly Property Count As Integer
            Get
                Return links.Count
            End Get
        End Property

        Friend Sub Remove(ByVal link As BarItemLink)
            links.Remove(link)
            link.Item.Links.links.Remove(link)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub Clear()
            For Each link As BarItemLink In links
                link.Item.Links.links.Remove(link)
            Next
            links.Clear()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return links.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return links.GetEnumerator()
        End Function
    End Class

End Namespace
