' Stand-in for DevExpress XtraBars.Ribbon: galleries (items listed as menu entries), the gallery drop-down, the application menu and the skin gallery helper (skin names only).
Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>A group of gallery items: each item's caption and what choosing it does.</summary>
    Public Class GalleryItemGroup
        Friend ReadOnly Items As New List(Of KeyValuePair(Of String, Action))
    End Class

    Friend Module GalleryMenus
        ''' <summary>Adds a menu entry for each item of the gallery.</summary>
        Friend Sub AddItems(ByVal items As ToolStripItemCollection, ByVal gallery As BaseGallery)
            For Each group As GalleryItemGroup In gallery.Groups
                For Each entry As KeyValuePair(Of String, Action) In group.Items
                    Dim action As Action = entry.Value
                    items.Add(entry.Key, Nothing, Sub(sender As Object, e As EventArgs) action())
                Next
            Next
        End Sub
    End Module

    Public Class GalleryItemGroupCollection
        Inherits List(Of GalleryItemGroup)
    End Class

    Public Class BaseGalleryAppearances
        Public ReadOnly Property ItemCaptionAppearance As New DevExpress.Utils.StateAppearances()
        Public ReadOnly Property ItemDescriptionAppearance As New DevExpress.Utils.StateAppearances()
    End Class

    ''' <summary>The settings of a gallery: its item groups and how they are laid out.</summary>
    Public Class BaseGallery
        Public ReadOnly Property Appearance As New BaseGalleryAppearances()
        Public ReadOnly Property Groups As New GalleryItemGroupCollection()
        Public Property ColumnCount As Integer
        Public Property RowCount As Integer
        Public Property ShowItemText As Boolean
        Public Property ImageSize As Size
        Public Property AllowHoverImages As Boolean
        Public Property FixedHoverImageSize As Boolean = True
        Public Property ItemImageLocation As DevExpress.Utils.Locations
        Public Property MinimumColumnCount As Integer

        ''' <summary>Takes over the other gallery's groups and settings.</summary>
        Public Sub Assign(ByVal source As BaseGallery)
            If source Is Me Then Return
            Groups.Clear()
            Groups.AddRange(source.Groups)
            ColumnCount = source.ColumnCount
            RowCount = source.RowCount
            ShowItemText = source.ShowItemText
            ImageSize = source.ImageSize
            AllowHoverImages = source.AllowHoverImages
            FixedHoverImageSize = source.FixedHoverImageSize
            ItemImageLocation = source.ItemImageLocation
            MinimumColumnCount = source.MinimumColumnCount
        End Sub
    End Class

    Public Class InRibbonGallery
        Inherits BaseGallery
    End Class

    Public Class GalleryControlGallery
        Inherits BaseGallery
    End Class

    ''' <summary>A drop-down showing a gallery; it raises BeforePopup before it shows.</summary>
    Public Class GalleryDropDown
        Inherits PopupMenuBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Gallery As New GalleryControlGallery()
        Public Property MenuDrawMode As MenuDrawMode

        Friend Overrides Sub AddMenuItems(ByVal items As ToolStripItemCollection)
            MyBase.AddMenuItems(items)
            GalleryMenus.AddItems(items, Gallery)
        End Sub
    End Class

    ''' <summary>A menu for the application button with an optional right pane (plain: a popup menu).</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property ShowRightPane As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraBars.Helpers

    ''' <summary>Fills a gallery with the skin names; choosing one makes it the program's skin (nothing is painted differently).</summary>
    Public Class SkinHelper
        Private Shared ReadOnly SkinNames() As String = {"DevExpress Style", "DevExpress Dark Style", "Office 2010 Blue", "Office 2010 Black", "Office 2010 Silver",
            "Office 2007 Blue", "Seven", "Black", "Blue", "Caramel", "Coffee", "Lilian", "Money Twins"}

        Public Shared Sub InitSkinGallery(ByVal gallery As RibbonGalleryBarItem, ByVal useDefaultCustomization As Boolean)
            Dim group As New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
            For Each name As String In SkinNames
                Dim skin As String = name
                group.Items.Add(New KeyValuePair(Of String, Action)(skin, Sub() DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = skin))
            Next
            gallery.Gallery.Groups.Clear()
            gallery.Gallery.Groups.Add(group)
        End Sub
    End Class

End Namespace
