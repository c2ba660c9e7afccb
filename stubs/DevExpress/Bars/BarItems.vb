' Stand-in for DevExpress XtraBars: the bar items (buttons, check items, static text, sub menus, editors) and their click events.
Namespace DevExpress.XtraBars

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Private ReadOnly itemValue As BarItem

        Public Sub New(ByVal item As BarItem)
            itemValue = item
        End Sub

        Public ReadOnly Property Item As BarItem
            Get
                Return itemValue
            End Get
        End Property
    End Class

    Public Class ItemCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Enum BarButtonStyle
        [Default] = 0
        Check = 1
        DropDown = 2
    End Enum

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum MenuDrawMode
        [Default] = 0
        LargeImagesTextDescription = 1
    End Enum

    ''' <summary>The key combination that clicks an item (handled by the RibbonForm).</summary>
    Public Class BarShortcut
        Private ReadOnly keyValue As Keys

        Public Sub New(ByVal key As Keys)
            keyValue = key
        End Sub

        Friend ReadOnly Property Key As Keys
            Get
                Return keyValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An item of a ribbon, status bar or menu. It is shown through its links; clicking a link or
    ''' calling PerformClick raises ItemClick. Changes of its look raise the Friend Changed event,
    ''' which the controls showing it listen to.
    ''' </summary>
    Public Class BarItem
        Inherits Component

        Private captionValue As String
        Private enabledValue As Boolean = True
        Private glyphValue As Image
        Private largeGlyphValue As Image
        Private ReadOnly linksValue As New BarItemLinkCollection()

        Public Event ItemClick As ItemClickEventHandler
        Friend Event Changed As EventHandler

        ''' <summary>The text shown. Items of the rich-edit UI that get no caption show one made from their type name.</summary>
        Public Property Caption As String
            Get
                If captionValue Is Nothing Then Return BarTexts.FromTypeName(Me)
                Return captionValue
            End Get
            Set(ByVal value As String)
                captionValue = value
                OnChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return enabledValue
            End Get
            Set(ByVal value As Boolean)
                If value = enabledValue Then Return
                enabledValue = value
                OnChanged()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return glyphValue
            End Get
            Set(ByVal value As Image)
                glyphValue = value
                OnChanged()
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return largeGlyphValue
            End Get
            Set(ByVal value As Image)
                largeGlyphValue = value
                OnChanged()
            End Set
        End Property

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Hint As String = ""
        Public Property Description As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property CategoryGuid As Guid
        Public Property Alignment As BarItemLinkAlignment
        Public Property ItemShortcut As BarShortcut
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles
        Public Property SuperTip As DevExpress.Utils.SuperToolTip

        ''' <summary>The links that show this item, in the order they were made.</summary>
        Public ReadOnly Property Links As BarItemLinkCollection
            Get
                Return linksValue
            End Get
        End Property

        ''' <summary>The ribbon whose Items hold this item (its image lists give ImageIndex images).</summary>
        Friend Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl

        ''' <summary>Clicks the item as its first link would: toggles what a click toggles and raises ItemClick.</summary>
        Public Sub PerformClick()
            OnClick(If(linksValue.Count > 0, linksValue(0), Nothing))
        End Sub

        Friend Overridable Sub OnClick(ByVal link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The small image shown: Glyph, else the ribbon's image at ImageIndex.</summary>
        Friend Function SmallImage() As Image
            If glyphValue IsNot Nothing Then Return glyphValue
            Return RibbonImage(False, ImageIndex)
        End Function

        ''' <summary>The large image shown: LargeGlyph, else the ribbon's large image at LargeImageIndex.</summary>
        Friend Function LargeImage() As Image
            If largeGlyphValue IsNot Nothing Then Return largeGlyphValue
            Return RibbonImage(True, LargeImageIndex)
        End Function

        Private Function RibbonImage(ByVal large As Boolean, ByVal index As Integer) As Image
            If Ribbon Is Nothing OrElse index < 0 Then Return Nothing
            Dim images As DevExpress.Utils.ImageCollection = If(large, Ribbon.LargeImages, Ribbon.Images)
            If images Is Nothing OrElse index >= images.Images.Count Then Return Nothing
            Return images.Images(index)
        End Function
    End Class

    Public Class BarBaseButtonItem
        Inherits BarItem

        Private downValue As Boolean

        ''' <summary>Whether the button shows pressed.</summary>
        Public Property Down As Boolean
            Get
                Return downValue
            End Get
            Set(ByVal value As Boolean)
                If value = downValue Then Return
                downValue = value
                OnDownChanged()
                OnChanged()
            End Set
        End Property

        Friend Overridable Sub OnDownChanged()
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarBaseButtonItem

        ''' <summary>Check: a click toggles Down. DropDown: the button also opens DropDownControl.</summary>
        Public Property ButtonStyle As BarButtonStyle
        ''' <summary>With a DropDownControl, a click opens it instead of raising ItemClick.</summary>
        Public Property ActAsDropDown As Boolean
        ''' <summary>A PopupMenu or PopupControlContainer opened below the button.</summary>
        Public Property DropDownControl As Component
        Public Property AllowRightClickInMenu As Boolean = True

        Friend Overrides Sub OnClick(ByVal link As BarItemLink)
            If ButtonStyle = BarButtonStyle.Check Then Down = Not Down
            MyBase.OnClick(link)
        End Sub

        ''' <summary>Opens the drop-down control below the given screen rectangle; False if there is none.</summary>
        Friend Function ShowDropDown(ByVal bounds As Rectangle) As Boolean
            Dim where As New Point(bounds.Left, bounds.Bottom)
            If TypeOf DropDownControl Is PopupMenuBase Then
                DirectCast(DropDownControl, PopupMenuBase).ShowPopup(where)
            ElseIf TypeOf DropDownControl Is PopupControlContainer Then
                DirectCast(DropDownControl, PopupControlContainer).ShowPopup(where)
            Else
                Return False
            End If
            Return True
        End Function
    End Class

    ''' <summary>A button that stays pressed while Checked; a click toggles it and raises CheckedChanged.</summary>
    Public Class BarCheckItem
        Inherits BarBaseButtonItem

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return Down
            End Get
            Set(ByVal value As Boolean)
                Down = value
            End Set
        End Property

        Friend Overrides Sub OnDownChanged()
            RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
        End Sub

        Friend Overrides Sub OnClick(ByVal link As BarItemLink)
            Checked = Not Checked
            MyBase.OnClick(link)
        End Sub
    End Class

    ''' <summary>Text (and image) shown as a label.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Public Property TextAlignment As StringAlignment
    End Class

    ''' <summary>A button that opens a menu of the items in LinksPersistInfo.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property LinksPersistInfo As New LinksInfo()
    End Class

    Public Class BarLinkContainerItem
        Inherits BarItem
    End Class

    ''' <summary>Items shown side by side as one group of small buttons.</summary>
    Public Class BarButtonGroup
        Inherits BarItem

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
    End Class

    ''' <summary>An editor (made for the repository item in Edit) showing EditValue.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private currentValue As Object
        Private repositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Event EditValueChanged As EventHandler

        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return repositoryItem
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Repository.RepositoryItem)
                repositoryItem = value
                OnChanged()
            End Set
        End Property

        ''' <summary>The value shown; a change raises EditValueChanged, except while the ribbon is initialized (the designer's values).</summary>
        Public Property EditValue As Object
            Get
                Return currentValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, currentValue) Then Return
                currentValue = value
                OnChanged()
                If Ribbon Is Nothing OrElse Not Ribbon.initializing Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Width As Integer = 100
        Public Property EditHeight As Integer = -1
        ''' <summary>False: the editor only shows the value.</summary>
        Public Property CanOpenEdit As Boolean = True
    End Class

    ''' <summary>One link of a sub item's menu, as the designer records it.</summary>
    Public Class LinkPersistInfo
        Private ReadOnly itemValue As BarItem

        Public Sub New(ByVal item As BarItem)
            itemValue = item
        End Sub

        Friend ReadOnly Property Item As BarItem
            Get
                Return itemValue
            End Get
        End Property
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    ''' <summary>A gallery shown in the ribbon; shown here as a plain button.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem

        Public ReadOnly Property Gallery As New DevExpress.XtraBars.Ribbon.InRibbonGallery()
    End Class

    ''' <summary>Captions for the items, pages and groups of the rich-edit UI, which the designer leaves without text.</summary>
    Friend Module BarTexts
        Private ReadOnly verbs() As String = {"Toggle", "Change", "Set"}
        Private ReadOnly suffixes() As String = {"RibbonPageCategory", "RibbonPageGroup", "PageGroup", "RibbonPage", "Page", "SubItem", "Items", "Item"}

        ''' <summary>"InsertPageBreakItem" gives "Insert Page Break", "ToggleFontBoldItem" "Font Bold"; types outside XtraRichEdit.UI give "".</summary>
        Friend Function FromTypeName(ByVal value As Object) As String
            Dim type As Type = value.GetType()
            If type.Namespace <> "DevExpress.XtraRichEdit.UI" Then Return ""
            Dim name As String = type.Name
            For Each suffix As String In suffixes
                If name.EndsWith(suffix) AndAlso name.Length > suffix.Length Then
                    name = name.Substring(0, name.Length - suffix.Length)
                    Exit For
                End If
            Next
            ' The verb of a toggle or setting command says nothing on a button: "ToggleFontBold" shows "Font Bold".
            For Each verb As String In verbs
                If name.StartsWith(verb) AndAlso name.Length > verb.Length AndAlso Char.IsUpper(name(verb.Length)) Then
                    name = name.Substring(verb.Length)
                    Exit For
                End If
            Next
            Return System.Text.RegularExpressions.Regex.Replace(name, "(?<=[a-z])(?=[A-Z])", " ")
        End Function
    End Module

End Namespace
