' Stand-in for DevExpress XtraRichEdit API.Native: character and paragraph styles and their collections.
' A paragraph shows the font, size, bold, italic, underline, strikeout, colour and alignment of its style;
' changing a style that is in the document re-formats the paragraphs that use it.
Namespace DevExpress.XtraRichEdit.API.Native

    Public MustInherit Class CharacterPropertiesBase
        Friend ReadOnly Document As Document
        Private ReadOnly values As New Dictionary(Of String, Object)

        Friend Sub New(ByVal document As Document)
            Me.Document = document
        End Sub

        Friend Function GetValue(ByVal name As String) As Object
            Dim value As Object = Nothing
            values.TryGetValue(name, value)
            Return value
        End Function

        Friend Sub SetValue(ByVal name As String, ByVal value As Object)
            values(name) = value
            Changed()
        End Sub

        Friend MustOverride ReadOnly Property Base As CharacterPropertiesBase
        Friend MustOverride Sub Changed()

        ''' <summary>The value set on this style or the nearest parent that sets it.</summary>
        Friend Function Effective(ByVal name As String) As Object
            Dim style As CharacterPropertiesBase = Me
            For depth As Integer = 0 To 20
                If style Is Nothing Then Exit For
                Dim value As Object = style.GetValue(name)
                If value IsNot Nothing Then Return value
                style = style.Base
            Next
            Return Nothing
        End Function

        Public Property AllCaps As Boolean?
            Get
                Return GetValue(NameOf(AllCaps))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(AllCaps), value)
            End Set
        End Property

        Public Property BackColor As Color?
            Get
                Return GetValue(NameOf(BackColor))
            End Get
            Set(ByVal value As Color?)
                SetValue(NameOf(BackColor), value)
            End Set
        End Property

        Public Property Bold As Boolean?
            Get
                Return GetValue(NameOf(Bold))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(Bold), value)
            End Set
        End Property

        Public Property FontName As String
            Get
                Return GetValue(NameOf(FontName))
            End Get
            Set(ByVal value As String)
                SetValue(NameOf(FontName), value)
            End Set
        End Property

        Public Property FontSize As Single?
            Get
                Return GetValue(NameOf(FontSize))
            End Get
            Set(ByVal value As Single?)
                SetValue(NameOf(FontSize), value)
            End Set
        End Property

        Public Property ForeColor As Color?
            Get
                Return GetValue(NameOf(ForeColor))
            End Get
            Set(ByVal value As Color?)
                SetValue(NameOf(ForeColor), value)
            End Set
        End Property

        Public Property Hidden As Boolean?
            Get
                Return GetValue(NameOf(Hidden))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(Hidden), value)
            End Set
        End Property

        Public Property Italic As Boolean?
            Get
                Return GetValue(NameOf(Italic))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(Italic), value)
            End Set
        End Property

        Public Property Strikeout As StrikeoutType?
            Get
                Return GetValue(NameOf(Strikeout))
            End Get
            Set(ByVal value As StrikeoutType?)
                SetValue(NameOf(Strikeout), value)
            End Set
        End Property

        Public Property Subscript As Boolean?
            Get
                Return GetValue(NameOf(Subscript))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(Subscript), value)
            End Set
        End Property

        Public Property Superscript As Boolean?
            Get
                Return GetValue(NameOf(Superscript))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(Superscript), value)
            End Set
        End Property

        Public Property Underline As UnderlineType?
            Get
                Return GetValue(NameOf(Underline))
            End Get
            Set(ByVal value As UnderlineType?)
                SetValue(NameOf(Underline), value)
            End Set
        End Property

        Public Property UnderlineColor As Color?
            Get
                Return GetValue(NameOf(UnderlineColor))
            End Get
            Set(ByVal value As Color?)
                SetValue(NameOf(UnderlineColor), value)
            End Set
        End Property

        ''' <summary>The run formatting this style gives, with Calibri 11 where nothing is set.</summary>
        Friend Function ToRun() As DevExpress.XtraRichEdit.TextRun
            ' Only the font name, size, bold, italic, underline, strikeout and fore colour reach
            ' the run. AllCaps, BackColor, Hidden, Subscript, Superscript and UnderlineColor are
            ' stored, but nothing here reads them, whereas in DevExpress they change how the text
            ' is shown. Underline and strikeout also collapse to on or off, while DevExpress draws
            ' each UnderlineType and StrikeoutType differently.
            Dim run As New DevExpress.XtraRichEdit.TextRun()
            run.FontName = If(CStr(Effective(NameOf(FontName))), DevExpress.XtraRichEdit.TextRun.DefaultFontName)
            Dim size As Object = Effective(NameOf(FontSize))
            run.FontSize = If(size Is Nothing OrElse CSng(size) <= 0, DevExpress.XtraRichEdit.TextRun.DefaultFontSize, CSng(size))
            run.Bold = Effective(NameOf(Bold)) IsNot Nothing AndAlso CBool(Effective(NameOf(Bold)))
            run.Italic = Effective(NameOf(Italic)) IsNot Nothing AndAlso CBool(Effective(NameOf(Italic)))
            run.Underline = Effective(NameOf(Underline)) IsNot Nothing AndAlso CType(Effective(NameOf(Underline)), UnderlineType) <> UnderlineType.None
            run.Strike = Effective(NameOf(Strikeout)) IsNot Nothing AndAlso CType(Effective(NameOf(Strikeout)), StrikeoutType) <> StrikeoutType.None
            Dim color As Object = Effective(NameOf(ForeColor))
            run.ForeColor = If(color Is Nothing, System.Drawing.Color.Empty, CType(color, Color))
            Return run
        End Function

        ''' <summary>The run with what this style (or a parent) sets laid over its formatting.</summary>
        Friend Function Over(ByVal run As DevExpress.XtraRichEdit.TextRun) As DevExpress.XtraRichEdit.TextRun
            run = run.Clone()
            If Effective(NameOf(FontName)) IsNot Nothing Then run.FontName = CStr(Effective(NameOf(FontName)))
            If Effective(NameOf(FontSize)) IsNot Nothing AndAlso CSng(Effective(NameOf(FontSize))) > 0 Then run.FontSize = CSng(Effective(NameOf(FontSize)))
            If Effective(NameOf(Bold)) IsNot Nothing Then run.Bold = CBool(Effective(NameOf(Bold)))
            If Effective(NameOf(Italic)) IsNot Nothing Then run.Italic = CBool(Effective(NameOf(Italic)))
            If Effective(NameOf(Underline)) IsNot Nothing Then run.Underline = CType(Effective(NameOf(Underline)), UnderlineType) <> UnderlineType.None
            If Effective(NameOf(Strikeout)) IsNot Nothing Then run.Strike = CType(Effective(NameOf(Strikeout)), StrikeoutType) <> StrikeoutType.None
            If Effective(NameOf(ForeColor)) IsNot Nothing Then run.ForeColor = CType(Effective(NameOf(ForeColor)), Color)
            Return run
        End Function
    End Class

    Public Class CharacterStyle
        Inherits CharacterPropertiesBase
        Private nameValue As String = ""

        Friend Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        Public Property Name As String
            Get
                Return nameValue
            End Get
            Set(ByVal value As String)
                nameValue = value
            End Set
        End Property

        Public Property Parent As CharacterStyle
        Public Property LinkedStyle As ParagraphStyle

        Friend Overrides ReadOnly Property Base As CharacterPropertiesBase
            Get
                Return Parent
            End Get
        End Property

        ''' <summary>Runs carry no character style here, so a change reaches the text only through a linked paragraph style.</summary>
        Friend Overrides Sub Changed()
            If LinkedStyle IsNot Nothing Then LinkedStyle.Changed()
        End Sub
    End Class

    ''' <summary>The indents, line spacing and outline level are plain numbers (0 when unset): the callers assign them
    ''' from Object values, which a nullable property would not take.</summary>
    Public Class ParagraphStyle
        Inherits CharacterPropertiesBase
        Private nameValue As String = ""

        Friend Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        Public Property Name As String
            Get
                Return nameValue
            End Get
            Set(ByVal value As String)
                nameValue = value
            End Set
        End Property

        Public Property Parent As ParagraphStyle
        Public Property LinkedStyle As CharacterStyle
        Public Property NextStyle As ParagraphStyle
        Public Property NumberingListIndex As Integer = -1

        Friend Overrides ReadOnly Property Base As CharacterPropertiesBase
            Get
                Return Parent
            End Get
        End Property

        Friend Overrides Sub Changed()
            If Document.ParagraphStyleList.Contains(Me) Then Document.Owner.StyleChanged(Me)
        End Sub

        ''' <summary>True when this style is the given one or derives from it.</summary>
        Friend Function DerivesFrom(ByVal style As ParagraphStyle) As Boolean
            Dim current As ParagraphStyle = Me
            For depth As Integer = 0 To 20
                If current Is Nothing Then Return False
                If current Is style Then Return True
                current = current.Parent
            Next
            Return False
        End Function

        ''' <summary>
        ''' Alignment is the only paragraph property that gets an inherited reading here. Indents,
        ''' spacing, line spacing, page break and numbering are kept as values, but nothing in this
        ''' file reads them back for layout. In DevExpress, a style's indents and spacing lay out
        ''' the paragraphs that use it.
        ''' </summary>
        Friend ReadOnly Property EffectiveAlignment As ParagraphAlignment
            Get
                Dim value As Object = Effective(NameOf(Alignment))
                Return If(value Is Nothing, ParagraphAlignment.Left, CType(value, ParagraphAlignment))
            End Get
        End Property

        Public Property Alignment As ParagraphAlignment?
            Get
                Return GetValue(NameOf(Alignment))
            End Get
            Set(ByVal value As ParagraphAlignment?)
                SetValue(NameOf(Alignment), value)
            End Set
        End Property

        Public Property ContextualSpacing As Boolean?
            Get
                Return GetValue(NameOf(ContextualSpacing))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(ContextualSpacing), value)
            End Set
        End Property

        Public Property FirstLineIndent As Single
            Get
                Return CSng(If(GetValue(NameOf(FirstLineIndent)), 0))
            End Get
            Set(ByVal value As Single)
                SetValue(NameOf(FirstLineIndent), value)
            End Set
        End Property

        Public Property FirstLineIndentType As ParagraphFirstLineIndent?
            Get
                Return GetValue(NameOf(FirstLineIndentType))
            End Get
            Set(ByVal value As ParagraphFirstLineIndent?)
                SetValue(NameOf(FirstLineIndentType), value)
            End Set
        End Property

        Public Property KeepLinesTogether As Boolean?
            Get
                Return GetValue(NameOf(KeepLinesTogether))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(KeepLinesTogether), value)
            End Set
        End Property

        Public Property LeftIndent As Single
            Get
                Return CSng(If(GetValue(NameOf(LeftIndent)), 0))
            End Get
            Set(ByVal value As Single)
                SetValue(NameOf(LeftIndent), value)
            End Set
        End Property

        Public Property LineSpacing As Single
            Get
                Return CSng(If(GetValue(NameOf(LineSpacing)), 0))
            End Get
            Set(ByVal value As Single)
                SetValue(NameOf(LineSpacing), value)
            End Set
        End Property

        Public Property LineSpacingMultiplier As Single
            Get
                Return CSng(If(GetValue(NameOf(LineSpacingMultiplier)), 0))
            End Get
            Set(ByVal value As Single)
                SetValue(NameOf(LineSpacingMultiplier), value)
            End Set
        End Property

        Public Property LineSpacingType As ParagraphLineSpacing?
            Get
                Return GetValue(NameOf(LineSpacingType))
            End Get
            Set(ByVal value As ParagraphLineSpacing?)
                SetValue(NameOf(LineSpacingType), value)
            End Set
        End Property

        Public Property OutlineLevel As Integer
            Get
                Return CInt(If(GetValue(NameOf(OutlineLevel)), 0))
            End Get
            Set(ByVal value As Integer)
                SetValue(NameOf(OutlineLevel), value)
            End Set
        End Property

        Public Property PageBreakBefore As Boolean?
            Get
                Return GetValue(NameOf(PageBreakBefore))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(PageBreakBefore), value)
            End Set
        End Property

        Public Property RightIndent As Single
            Get
                Return CSng(If(GetValue(NameOf(RightIndent)), 0))
            End Get
            Set(ByVal value As Single)
                SetValue(NameOf(RightIndent), value)
            End Set
        End Property

        Public Property SpacingAfter As Single?
            Get
                Return GetValue(NameOf(SpacingAfter))
            End Get
            Set(ByVal value As Single?)
                SetValue(NameOf(SpacingAfter), value)
            End Set
        End Property

        Public Property SpacingBefore As Single?
            Get
                Return GetValue(NameOf(SpacingBefore))
            End Get
            Set(ByVal value As Single?)
                SetValue(NameOf(SpacingBefore), value)
            End Set
        End Property

        Public Property SuppressHyphenation As Boolean?
            Get
                Return GetValue(NameOf(SuppressHyphenation))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(SuppressHyphenation), value)
            End Set
        End Property

        Public Property SuppressLineNumbers As Boolean?
            Get
                Return GetValue(NameOf(SuppressLineNumbers))
            End Get
            Set(ByVal value As Boolean?)
                SetValue(NameOf(SuppressLineNumbers), value)
            End Set
        End Property
    End Class

    ''' <summary>Styles found by name, ignoring case. Adding a style under a name already there replaces the old one.</summary>
    Public MustInherit Class StyleCollectionBase(Of T As CharacterPropertiesBase)
        Implements IEnumerable(Of T)
        Friend ReadOnly Document As Document
        Friend ReadOnly Items As New List(Of T)

        Friend Sub New(ByVal document As Document)
            Me.Document = document
        End Sub

        Friend MustOverride Function StyleNameOf(ByVal style As T) As String

        Default Public ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each style As T In Items
                    If String.Equals(StyleNameOf(style), name, StringComparison.OrdinalIgnoreCase) Then Return style
                Next
                Return Nothing
            End Get
        End Property

        Friend Function Contains(ByVal style As T) As Boolean
            Return Items.Contains(style)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Sub Add(ByVal style As T)
            If Items.Contains(style) Then Return
            Dim old As T = Item(StyleNameOf(style))
            If old IsNot Nothing Then
                Items(Items.IndexOf(old)) = style
                Replaced(old, style)
            Else
                Items.Add(style)
            End If
            style.Changed()
        End Sub

        Friend Overridable Sub Replaced(ByVal old As T, ByVal style As T)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.ToList().GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class CharacterStyleCollection
        Inherits StyleCollectionBase(Of CharacterStyle)
        Friend Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub
        Friend Overrides Function StyleNameOf(ByVal style As CharacterStyle) As String
            Return style.Name
        End Function
        Public Function CreateNew() As CharacterStyle
            Return New CharacterStyle(Document)
        End Function
    End Class

    Public Class ParagraphStyleCollection
        Inherits StyleCollectionBase(Of ParagraphStyle)
        Friend Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub
        Friend Overrides Function StyleNameOf(ByVal style As ParagraphStyle) As String
            Return style.Name
        End Function
        Public Function CreateNew() As ParagraphStyle
            Return New ParagraphStyle(Document)
        End Function
        Friend Overrides Sub Replaced(ByVal old As ParagraphStyle, ByVal style As ParagraphStyle)
            Document.Owner.StyleReplaced(old, style)
        End Sub
    End Class

End Namespace
