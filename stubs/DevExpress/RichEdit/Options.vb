' Stand-in for DevExpress XtraRichEdit: the editor's options, views, formats, capabilities and event arguments.
Namespace DevExpress.XtraRichEdit

    Public Enum DocumentFormat
        Undefined
        PlainText
        Rtf
        Html
        OpenXml
        Mht
        WordML
        OpenDocument
        Doc
        ePub
    End Enum

    Public Enum DocumentCapability
        [Default]
        Disabled
        Enabled
        Hidden
    End Enum

    Public Enum RichEditViewType
        Simple
        Draft
        PrintLayout
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Delegate Sub AutoCorrectEventHandler(ByVal sender As Object, ByVal e As AutoCorrectEventArgs)
    Public Delegate Sub HeaderFooterEditingEventHandler(ByVal sender As Object, ByVal e As HeaderFooterEditingEventArgs)

    ''' <summary>The text around a character just typed. The range starts as that character; the handler may move its start.</summary>
    Public Class AutoCorrectInfo
        Private ReadOnly owner As RichEditControl
        Friend StartOffset As Integer
        Friend ReadOnly EndOffset As Integer

        Friend Sub New(ByVal owner As RichEditControl, ByVal startOffset As Integer, ByVal endOffset As Integer)
            Me.owner = owner
            Me.StartOffset = startOffset
            Me.EndOffset = endOffset
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return owner.PlainText.Substring(StartOffset, EndOffset - StartOffset)
            End Get
        End Property

        ''' <summary>The text that replaces the range; Nothing leaves it as typed.</summary>
        Public Property ReplaceWith As Object

        Public Function DecrementStartPosition() As Boolean
            If StartOffset <= 0 Then Return False
            StartOffset -= 1
            Return True
        End Function

        Public Function IncrementStartPosition() As Boolean
            If StartOffset >= EndOffset Then Return False
            StartOffset += 1
            Return True
        End Function
    End Class

    Public Class AutoCorrectEventArgs
        Inherits EventArgs
        Friend Sub New(ByVal info As AutoCorrectInfo)
            AutoCorrectInfo = info
        End Sub
        Public Property AutoCorrectInfo As AutoCorrectInfo
    End Class

    Public Class HeaderFooterEditingEventArgs
        Inherits EventArgs
    End Class

    Public Class DocumentExportCapabilities
        Public Property CharacterFormatting As DocumentCapability
        Public Property ParagraphFormatting As DocumentCapability
        Public Property Bookmarks As DocumentCapability
        Public Property Footers As DocumentCapability
        Public Property Headers As DocumentCapability
        Public Property Hyperlinks As DocumentCapability
        Public Property InlineObjects As DocumentCapability
        Public Property InlinePictures As DocumentCapability
        Public Property Sections As DocumentCapability
        Public Property Styles As DocumentCapability

        Private Function Values() As DocumentCapability()
            Return {CharacterFormatting, ParagraphFormatting, Bookmarks, Footers, Headers, Hyperlinks, InlineObjects, InlinePictures, Sections, Styles}
        End Function

        ''' <summary>True when every capability that the other set needs is enabled here too.</summary>
        Public Function Contains(ByVal capabilities As DocumentExportCapabilities) As Boolean
            Dim mine = Values(), theirs = capabilities.Values()
            For i As Integer = 0 To mine.Length - 1
                If theirs(i) = DocumentCapability.Enabled AndAlso mine(i) <> DocumentCapability.Enabled Then Return False
            Next
            Return True
        End Function
    End Class

    Public Class AutoCorrectOptions
        Public Property CorrectTwoInitialCapitals As Boolean
        Public Property UseSpellCheckerSuggestions As Boolean
        Public Property DetectUrls As Boolean
        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing in this stub. In DevExpress they bracket a batch of
        ''' option changes so that one change notification is raised at EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class RichEditBehaviorOptions
        Public Property Drop As DocumentCapability = DocumentCapability.Enabled
    End Class

    Public Class DocumentCapabilitiesOptions
        Public Property ParagraphFormatting As DocumentCapability
        Public Property Paragraphs As DocumentCapability
        Public Property ParagraphStyle As DocumentCapability
    End Class

    Public Class FieldOptions
        Public Property UseCurrentCultureDateTimeFormat As Boolean = True
    End Class

    Public Class RichEditMailMergeOptions
        Public Property KeepLastParagraph As Boolean
    End Class

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property AutoCorrect As New AutoCorrectOptions
        Public ReadOnly Property Behavior As New RichEditBehaviorOptions
        Public ReadOnly Property DocumentCapabilities As New DocumentCapabilitiesOptions
        Public ReadOnly Property Fields As New FieldOptions
        Public ReadOnly Property MailMerge As New RichEditMailMergeOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
    End Class

    ''' <summary>A view of the document. All views show the same editor; the zoom is the control's.</summary>
    Public Class RichEditView
        Friend ReadOnly Owner As RichEditControl
        Friend Sub New(ByVal owner As RichEditControl)
            Me.Owner = owner
        End Sub

        Public Property ZoomFactor As Single
            Get
                Return Owner.Zoom
            End Get
            Set(ByVal value As Single)
                Owner.Zoom = value
            End Set
        End Property

        ''' <summary>The text of the pages that are on screen.</summary>
        Public Function GetVisiblePagesRange() As API.Native.DocumentRange
            Dim first As Integer = Owner.PageOf(Owner.Box.GetCharIndexFromPosition(New Point(0, 0)))
            Dim last As Integer = Owner.PageOf(Owner.Box.GetCharIndexFromPosition(New Point(Owner.Box.ClientSize.Width, Owner.Box.ClientSize.Height)))
            Dim startOffset As Integer = Owner.PageStart(first)
            Return Owner.Document.CreateRange(startOffset, Owner.PageStart(last + 1) - startOffset)
        End Function
    End Class

    ''' <summary>A view laid out in Letter pages with one-inch margins; pages are measured on the editor's own line layout.</summary>
    Public Class PageBasedRichEditView
        Inherits RichEditView
        Friend Sub New(ByVal owner As RichEditControl)
            MyBase.New(owner)
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                Return Owner.PageOf(Owner.TextLength) + 1
            End Get
        End Property

        Public ReadOnly Property CurrentPageIndex As Integer
            Get
                Return Owner.PageOf(Owner.CaretOffset)
            End Get
        End Property
    End Class

    Public Class PrintLayoutView
        Inherits PageBasedRichEditView
        Friend Sub New(ByVal owner As RichEditControl)
            MyBase.New(owner)
        End Sub
    End Class

    Public Class RichEditViewRepository
        ''' <summary>
        ''' Simple and Draft are Friend fields of the base RichEditView type here. DevExpress
        ''' instead exposes SimpleView and DraftView as public properties typed as their own view
        ''' classes.
        ''' </summary>
        Friend ReadOnly Simple, Draft As RichEditView
        Friend Sub New(ByVal owner As RichEditControl)
            Simple = New RichEditView(owner)
            Draft = New RichEditView(owner)
            PrintLayoutView = New PrintLayoutView(owner)
        End Sub
        Public ReadOnly Property PrintLayoutView As PrintLayoutView
    End Class

End Namespace
