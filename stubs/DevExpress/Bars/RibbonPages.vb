' Stand-in for DevExpress XtraBars.Ribbon: ribbon pages (tabs), their groups and the contextual page categories.
Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>A group of a page: a caption under buttons for its item links.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Private textValue As String

        Public Property Name As String = ""
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        ''' <summary>
        ''' This and ShowCaptionButton are only stored and nothing reads them here, so no caption
        ''' button is ever drawn; in DevExpress, ShowCaptionButton shows a small button in the group
        ''' caption that raises CaptionButtonClick.
        ''' </summary>
        Public Property AllowTextClipping As Boolean = True
        Public Property ShowCaptionButton As Boolean = True

        Public Property Text As String
            Get
                If textValue Is Nothing Then Return BarTexts.FromTypeName(Me)
                Return textValue
            End Get
            Set(ByVal value As String)
                textValue = value
            End Set
        End Property
    End Class

    ''' <summary>A tab of the ribbon; shown while Visible (and, for a page of a category, while the category is Visible).</summary>
    Public Class RibbonPage
        Inherits Component

        Private textValue As String
        Private visibleValue As Boolean = True

        Friend Event Changed As EventHandler

        Public Property Name As String = ""
        Public ReadOnly Property Groups As New RibbonPageGroupCollection()

        Public Property Text As String
            Get
                If textValue Is Nothing Then Return BarTexts.FromTypeName(Me)
                Return textValue
            End Get
            Set(ByVal value As String)
                textValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(ByVal value As Boolean)
                If value = visibleValue Then Return
                visibleValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The category whose Pages hold this page, if any.</summary>
        Friend Property Category As RibbonPageCategory
    End Class

    ''' <summary>A set of contextual pages, shown only while the category is Visible.</summary>
    Public Class RibbonPageCategory
        Inherits Component

        Private textValue As String
        Private visibleValue As Boolean = True

        Friend Event Changed As EventHandler

        Public Sub New()
            Pages.Category = Me
        End Sub

        Public Property Name As String = ""
        ''' <summary>
        ''' Only stored in this stub and never used in drawing; in DevExpress this colour tints the
        ''' category's header and its pages' tabs.
        ''' </summary>
        Public Property Color As Color
        Public ReadOnly Property Pages As New RibbonPageCollection()

        Public Property Text As String
            Get
                If textValue Is Nothing Then Return BarTexts.FromTypeName(Me)
                Return textValue
            End Get
            Set(ByVal value As String)
                textValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(ByVal value As Boolean)
                If value = visibleValue Then Return
                visibleValue = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)

        Public Sub AddRange(ByVal groups() As RibbonPageGroup)
            For Each group As RibbonPageGroup In groups
                Add(group)
            Next
        End Sub
    End Class

    ''' <summary>Pages of a ribbon or of a category; a change raises the Friend Changed event.</summary>
    Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)

        Friend Event Changed As EventHandler

        Friend Property Category As RibbonPageCategory

        Public Sub AddRange(ByVal pages() As RibbonPage)
            For Each page As RibbonPage In pages
                Add(page)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonPage)
            If Category IsNot Nothing Then item.Category = Category
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonPageCategoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageCategory)

        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal categories() As RibbonPageCategory)
            For Each category As RibbonPageCategory In categories
                Add(category)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonPageCategory)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Commands.Ribbon

    Public Enum ShowCaptionButtonMode
        [Default] = 0
        Show = 1
    End Enum

End Namespace
