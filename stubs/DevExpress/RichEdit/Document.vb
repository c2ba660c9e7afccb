' Stand-in for DevExpress XtraRichEdit API.Native: the document model (positions, ranges, search, edits) over the editor's text.
' Positions are character offsets in the editor text, where a paragraph end is one character ("\n").
' GetText gives paragraph ends as CR LF.
Namespace DevExpress.XtraRichEdit.API.Native

    Public Enum SearchOptions
        None = 0
        CaseSensitive = 1
        WholeWord = 2
    End Enum

    Public Enum SearchDirection
        Forward
        Backward
    End Enum

    Public Enum ParagraphAlignment
        Left
        Right
        Center
        Justify
    End Enum

    Public Enum ParagraphFirstLineIndent
        None
        Indented
        Hanging
    End Enum

    Public Enum ParagraphLineSpacing
        [Single]
        Sesquialteral
        [Double]
        Multiple
        Exactly
        AtLeast
    End Enum

    Public Enum UnderlineType
        None
        [Single]
        [Double]
    End Enum

    Public Enum StrikeoutType
        None
        [Single]
        [Double]
    End Enum

    Public Class DocumentPosition
        Private ReadOnly offset As Integer
        Friend Sub New(ByVal offset As Integer)
            Me.offset = offset
        End Sub
        Public Function ToInt() As Integer
            Return offset
        End Function
        Public Overrides Function ToString() As String
            Return offset.ToString()
        End Function
    End Class

    Public Class DocumentRange
        Private ReadOnly owner As SubDocument
        Friend ReadOnly StartOffset, EndOffset As Integer

        Friend Sub New(ByVal owner As SubDocument, ByVal startOffset As Integer, ByVal endOffset As Integer)
            Me.owner = owner
            Me.StartOffset = startOffset
            Me.EndOffset = endOffset
        End Sub

        Public ReadOnly Property Start As DocumentPosition
            Get
                Return New DocumentPosition(StartOffset)
            End Get
        End Property

        Public ReadOnly Property [End] As DocumentPosition
            Get
                Return New DocumentPosition(EndOffset)
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return EndOffset - StartOffset
            End Get
        End Property

        Public Function BeginUpdateDocument() As SubDocument
            owner.BeginUpdate()
            Return owner
        End Function

        Public Sub EndUpdateDocument(ByVal document As SubDocument)
            document.EndUpdate()
        End Sub
    End Class

    ''' <summary>One regex hit: Position is the document position of its first character.</summary>
    Public Class RegexSearchMatch
        Private ReadOnly hit As System.Text.RegularExpressions.Match
        Friend Sub New(ByVal hit As System.Text.RegularExpressions.Match)
            Me.hit = hit
        End Sub
        Public ReadOnly Property Position As DocumentPosition
            Get
                Return New DocumentPosition(hit.Index)
            End Get
        End Property
        Public ReadOnly Property Length As Integer
            Get
                Return hit.Length
            End Get
        End Property
        Public ReadOnly Property Value As String
            Get
                Return hit.Value
            End Get
        End Property
    End Class

    Public Interface IRegexSearchResult
        Function FindNext() As Boolean
        ReadOnly Property Match As RegexSearchMatch
    End Interface

    ''' <summary>Runs a regex over the text of a range: the first FindNext gives the first hit (the last one for a
    ''' RightToLeft regex), each further FindNext the next one in the regex's direction.</summary>
    Friend Class RegexSearchResult
        Implements IRegexSearchResult
        Private ReadOnly pattern As System.Text.RegularExpressions.Regex
        Private ReadOnly text As String
        Private ReadOnly startOffset, length As Integer
        Private current As System.Text.RegularExpressions.Match

        Friend Sub New(ByVal pattern As System.Text.RegularExpressions.Regex, ByVal text As String, ByVal startOffset As Integer, ByVal length As Integer)
            Me.pattern = pattern
            Me.text = text
            Me.startOffset = startOffset
            Me.length = length
        End Sub

        Public Function FindNext() As Boolean Implements IRegexSearchResult.FindNext
            If current Is Nothing Then
                current = pattern.Match(text, startOffset, length)
            ElseIf current.Success Then
                current = current.NextMatch()
            End If
            Return current.Success
        End Function

        Public ReadOnly Property Match As RegexSearchMatch Implements IRegexSearchResult.Match
            Get
                If current Is Nothing OrElse Not current.Success Then Return Nothing
                Return New RegexSearchMatch(current)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Exposes only Count, unlike the DevExpress ParagraphCollection, which also returns each
    ''' Paragraph by index along with its properties.
    ''' </summary>
    Public Class ParagraphCollection
        Private ReadOnly owner As RichEditControl
        Friend Sub New(ByVal owner As RichEditControl)
            Me.owner = owner
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return owner.Paragraphs.Count
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An empty class with no members, unlike the DevExpress Section, which carries page setup,
    ''' margins, headers and footers.
    ''' </summary>
    Public Class Section
        Friend Sub New()
        End Sub
    End Class

    ''' <summary>The body text of the editor.</summary>
    Public Class SubDocument
        Friend ReadOnly Owner As RichEditControl

        Friend Sub New(ByVal owner As RichEditControl)
            Me.Owner = owner
        End Sub

        Friend Function Clamp(ByVal offset As Integer) As Integer
            Return Math.Max(0, Math.Min(offset, Owner.TextLength))
        End Function

        Public ReadOnly Property Length As Integer
            Get
                Return Owner.TextLength
            End Get
        End Property

        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(Me, 0, Length)
            End Get
        End Property

        Public ReadOnly Property Paragraphs As ParagraphCollection
            Get
                Return New ParagraphCollection(Owner)
            End Get
        End Property

        Public Sub BeginUpdate()
            Owner.BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            Owner.EndUpdate()
        End Sub

        Public Function CreatePosition(ByVal start As Integer) As DocumentPosition
            Return New DocumentPosition(Clamp(start))
        End Function

        ''' <summary>A range of length characters from start, kept inside the document (a negative length counts back).</summary>
        Public Function CreateRange(ByVal start As Integer, ByVal length As Integer) As DocumentRange
            Dim a As Integer = Clamp(start), b As Integer = Clamp(start + length)
            Return New DocumentRange(Me, Math.Min(a, b), Math.Max(a, b))
        End Function

        Public Function CreateRange(ByVal start As DocumentPosition, ByVal length As Integer) As DocumentRange
            Return CreateRange(start.ToInt(), length)
        End Function

        Public Function GetText(ByVal range As DocumentRange) As String
            Dim a As Integer = Clamp(range.StartOffset), b As Integer = Clamp(range.EndOffset)
            Return Owner.PlainText.Substring(a, b - a).Replace(vbLf, vbCrLf)
        End Function

        Public Function InsertText(ByVal position As DocumentPosition, ByVal text As String) As DocumentRange
            Dim at As Integer = Clamp(position.ToInt())
            Dim inserted As Integer = Owner.ReplaceText(at, 0, text)
            Return New DocumentRange(Me, at, at + inserted)
        End Function

        Public Sub Replace(ByVal range As DocumentRange, ByVal text As String)
            Dim a As Integer = Clamp(range.StartOffset)
            Owner.ReplaceText(a, Clamp(range.EndOffset) - a, text)
        End Sub

        Public Sub Delete(ByVal range As DocumentRange)
            Replace(range, "")
        End Sub

        Public Function StartSearch(ByVal pattern As System.Text.RegularExpressions.Regex, ByVal range As DocumentRange) As IRegexSearchResult
            Dim a As Integer = Clamp(range.StartOffset)
            Return New RegexSearchResult(pattern, Owner.PlainText, a, Clamp(range.EndOffset) - a)
        End Function

        ''' <summary>Every occurrence of the text in the range, ignoring case unless CaseSensitive is given.</summary>
        Public Function FindAll(ByVal text As String, ByVal options As SearchOptions, ByVal range As DocumentRange) As DocumentRange()
            Dim found As New List(Of DocumentRange)
            If String.IsNullOrEmpty(text) Then Return found.ToArray()
            Dim pattern As String = System.Text.RegularExpressions.Regex.Escape(text.Replace(vbCrLf, vbLf))
            If (options And SearchOptions.WholeWord) <> 0 Then pattern = "(?<!\w)" & pattern & "(?!\w)"
            Dim regexOptions As System.Text.RegularExpressions.RegexOptions = If((options And SearchOptions.CaseSensitive) <> 0, System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim a As Integer = Clamp(range.StartOffset)
            Dim hit = New System.Text.RegularExpressions.Regex(pattern, regexOptions).Match(Owner.PlainText, a, Clamp(range.EndOffset) - a)
            While hit.Success
                found.Add(New DocumentRange(Me, hit.Index, hit.Index + hit.Length))
                hit = hit.NextMatch()
            End While
            Return found.ToArray()
        End Function
    End Class

    Public Class Document
        Inherits SubDocument

        Friend ReadOnly CharacterStyleList As CharacterStyleCollection
        Friend ReadOnly ParagraphStyleList As ParagraphStyleCollection

        Friend Sub New(ByVal owner As RichEditControl)
            MyBase.New(owner)
            CharacterStyleList = New CharacterStyleCollection(Me)
            ParagraphStyleList = New ParagraphStyleCollection(Me)
        End Sub

        Public Property Selection As DocumentRange
            Get
                Dim a As Integer = Owner.Box.SelectionStart
                Return New DocumentRange(Me, a, a + Owner.SelLength)
            End Get
            Set(ByVal value As DocumentRange)
                Dim a As Integer = Clamp(value.StartOffset)
                Owner.SetSelection(a, Clamp(value.EndOffset) - a)
            End Set
        End Property

        ''' <summary>The caret sits at the end of the selection.</summary>
        Public Property CaretPosition As DocumentPosition
            Get
                Return New DocumentPosition(Owner.CaretOffset)
            End Get
            Set(ByVal value As DocumentPosition)
                Owner.SetSelection(Clamp(value.ToInt()), 0)
            End Set
        End Property

        Public Sub SelectAll()
            Owner.SetSelection(0, Length)
        End Sub

        Public ReadOnly Property CharacterStyles As CharacterStyleCollection
            Get
                Return CharacterStyleList
            End Get
        End Property

        Public ReadOnly Property ParagraphStyles As ParagraphStyleCollection
            Get
                Return ParagraphStyleList
            End Get
        End Property

        ''' <summary>The document has one section, the body.</summary>
        Public Function GetSection(ByVal position As DocumentPosition) As Section
            ' Always a new empty Section, whatever the position. DevExpress instead returns the
            ' section that contains the position, which can differ from one position to another in
            ' a document with several sections.
            Return New Section()
        End Function

        ''' <summary>What the document holds that a plain-text file would lose.</summary>
        Public ReadOnly Property RequiredExportCapabilities As DevExpress.XtraRichEdit.DocumentExportCapabilities
            Get
                ' Here character formatting, paragraph formatting and styles all follow one
                ' formatting flag. DevExpress works out each capability separately from the
                ' document's content.
                Dim formatted As Boolean = Owner.HasFormatting()
                Dim capabilities As New DevExpress.XtraRichEdit.DocumentExportCapabilities()
                capabilities.CharacterFormatting = If(formatted, DevExpress.XtraRichEdit.DocumentCapability.Enabled, DevExpress.XtraRichEdit.DocumentCapability.Disabled)
                capabilities.ParagraphFormatting = capabilities.CharacterFormatting
                capabilities.Styles = capabilities.CharacterFormatting
                Return capabilities
            End Get
        End Property

        Public Sub LoadDocument(ByVal fileName As String, ByVal format As DevExpress.XtraRichEdit.DocumentFormat)
            Owner.LoadFile(fileName, format)
        End Sub

        Public Sub SaveDocument(ByVal fileName As String, ByVal format As DevExpress.XtraRichEdit.DocumentFormat)
            Owner.SaveFile(fileName, format)
        End Sub
    End Class

End Namespace
