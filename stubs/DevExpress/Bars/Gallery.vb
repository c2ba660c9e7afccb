' Stand-in for DevExpress XtraBars.Ribbon: galleries, the gallery drop-down, the application menu and the skin gallery helper (plain).
Namespace DevExpress.XtraBars.Ribbon

    Public Class GalleryItemGroup
    End Class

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

    ''' <summary>Fills a gallery with the skins; there are no skins here, so it leaves the gallery as it is.</summary>
    Public Class SkinHelper
        Public Shared Sub InitSkinGallery(ByVal gallery As RibbonGalleryBarItem, ByVal useDefaultCustomization As Boolean)
        End Sub
    End Class

End Namespace
