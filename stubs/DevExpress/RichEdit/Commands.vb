' Stand-in for DevExpress XtraRichEdit Commands: each command acts on the editor's selection or caret when executed.
' Lists and indents are written into the text (a bullet, a number or a tab at the start of each paragraph),
' as Mono's RichTextBox shows neither; a line break is a paragraph end, as Mono's RTF drops vertical tabs.
Namespace DevExpress.XtraRichEdit.Commands

    Public MustInherit Class RichEditCommand
        Protected ReadOnly Editor As RichEditControl

        Protected Sub New(ByVal control As RichEditControl)
            Editor = control
        End Sub

        Public MustOverride Sub Execute()

        Protected ReadOnly Property SelectionStart As Integer
            Get
                Return Editor.Box.SelectionStart
            End Get
        End Property

        Protected ReadOnly Property SelectionLength As Integer
            Get
                Return Editor.SelLength
            End Get
        End Property

        Protected Sub MoveCaret(ByVal offset As Integer)
            Editor.SetSelection(Math.Max(0, Math.Min(offset, Editor.TextLength)), 0)
        End Sub

        ''' <summary>The paragraphs that the selection touches.</summary>
        Protected Sub SelectedParagraphs(ByRef first As Integer, ByRef last As Integer)
            first = Editor.ParagraphIndexAt(SelectionStart)
            last = Editor.ParagraphIndexAt(SelectionStart + SelectionLength)
        End Sub
    End Class

#Region "Typing"
    Public Class InsertParagraphCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Editor.ReplaceSelection(vbLf)
        End Sub
    End Class

    Public Class InsertLineBreakCommand
        Inherits InsertParagraphCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
    End Class

    Public Class InsertTabCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Editor.ReplaceSelection(vbTab)
        End Sub
    End Class

    ''' <summary>
    ''' This command only inserts a tab at the selection. In DevExpress, the Tab key command moves
    ''' to the next cell when the caret is in a table.
    ''' </summary>
    Public Class TabKeyCommand
        Inherits InsertTabCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
    End Class

    Public Class BackSpaceKeyCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Editor.BackSpace()
        End Sub
    End Class

    Public Class PasteSelectionCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Editor.Paste()
        End Sub
    End Class
#End Region

#Region "Case"
    ''' <summary>Changes the case of the selection, or of the word at the caret when nothing is selected.</summary>
    Public MustInherit Class ChangeTextCaseCommandBase
        Inherits RichEditCommand
        Protected Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected MustOverride Function Convert(ByVal text As String) As String
        Public Overrides Sub Execute()
            Dim start As Integer = SelectionStart, length As Integer = SelectionLength
            If length = 0 Then
                Dim text As String = Editor.PlainText
                While start > 0 AndAlso Char.IsLetterOrDigit(text(start - 1)) : start -= 1 : End While
                Dim finish As Integer = SelectionStart
                While finish < text.Length AndAlso Char.IsLetterOrDigit(text(finish)) : finish += 1 : End While
                length = finish - start
            End If
            Editor.ChangeRuns(start, length, Function(run)
                                                 run.Text = Convert(run.Text)
                                                 Return run
                                             End Function)
        End Sub
    End Class

    Public Class MakeTextUpperCaseCommand
        Inherits ChangeTextCaseCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides Function Convert(ByVal text As String) As String
            Return text.ToUpper()
        End Function
    End Class

    Public Class MakeTextLowerCaseCommand
        Inherits ChangeTextCaseCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides Function Convert(ByVal text As String) As String
            Return text.ToLower()
        End Function
    End Class

    Public Class ToggleTextCaseCommand
        Inherits ChangeTextCaseCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides Function Convert(ByVal text As String) As String
            Return New String(text.Select(Function(ch) If(Char.IsUpper(ch), Char.ToLower(ch), Char.ToUpper(ch))).ToArray())
        End Function
    End Class
#End Region

#Region "Character formatting"
    ''' <summary>Turns a font style on for the selection, or off when all of it has it already. With nothing
    ''' selected it applies to what is typed next at the caret.</summary>
    Public MustInherit Class ToggleFontStyleCommandBase
        Inherits RichEditCommand
        Protected Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Friend MustOverride Function HasStyle(ByVal run As TextRun) As Boolean
        Friend MustOverride Sub SetStyle(ByVal run As TextRun, ByVal value As Boolean)
        Public Overrides Sub Execute()
            If SelectionLength = 0 Then
                Dim format As TextRun = Editor.InsertionFormat()
                SetStyle(format, Not HasStyle(format))
                Editor.SetPendingFormat(format)
                Return
            End If
            Dim runs As List(Of TextRun) = Editor.ReadRuns(SelectionStart, SelectionLength).Where(Function(r) r.Text.Trim(ControlChars.Lf).Length > 0).ToList()
            Dim turnOn As Boolean = Not runs.All(Function(r) HasStyle(r))
            Editor.ChangeRuns(SelectionStart, SelectionLength, Function(run)
                                                                   SetStyle(run, turnOn)
                                                                   Return run
                                                               End Function)
        End Sub
    End Class

    Public Class ToggleFontBoldCommand
        Inherits ToggleFontStyleCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Friend Overrides Function HasStyle(ByVal run As TextRun) As Boolean
            Return run.Bold
        End Function
        Friend Overrides Sub SetStyle(ByVal run As TextRun, ByVal value As Boolean)
            run.Bold = value
        End Sub
    End Class

    Public Class ToggleFontItalicCommand
        Inherits ToggleFontStyleCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Friend Overrides Function HasStyle(ByVal run As TextRun) As Boolean
            Return run.Italic
        End Function
        Friend Overrides Sub SetStyle(ByVal run As TextRun, ByVal value As Boolean)
            run.Italic = value
        End Sub
    End Class

    Public Class ToggleFontUnderlineCommand
        Inherits ToggleFontStyleCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Friend Overrides Function HasStyle(ByVal run As TextRun) As Boolean
            Return run.Underline
        End Function
        Friend Overrides Sub SetStyle(ByVal run As TextRun, ByVal value As Boolean)
            run.Underline = value
        End Sub
    End Class

    ''' <summary>The RichTextBox has one underline, so a double underline shows as a single one.</summary>
    Public Class ToggleFontDoubleUnderlineCommand
        Inherits ToggleFontUnderlineCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
    End Class

    Public Class ToggleFontStrikeoutCommand
        Inherits ToggleFontStyleCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Friend Overrides Function HasStyle(ByVal run As TextRun) As Boolean
            Return run.Strike
        End Function
        Friend Overrides Sub SetStyle(ByVal run As TextRun, ByVal value As Boolean)
            run.Strike = value
        End Sub
    End Class

    ''' <summary>The RichTextBox has one strikeout line, so a double strikeout shows as a single one.</summary>
    Public Class ToggleFontDoubleStrikeoutCommand
        Inherits ToggleFontStrikeoutCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
    End Class

    ''' <summary>Raises (or lowers) the selection from the baseline, or puts it back. Mono's RichTextBox ignores the offset.</summary>
    Public Class ToggleFontSuperscriptCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overridable ReadOnly Property Offset As Integer
            Get
                Return 4
            End Get
        End Property
        Public Overrides Sub Execute()
            Editor.Quietly(Sub() Editor.Box.SelectionCharOffset = If(Editor.Box.SelectionCharOffset = Offset, 0, Offset))
        End Sub
    End Class

    Public Class ToggleFontSubscriptCommand
        Inherits ToggleFontSuperscriptCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Offset As Integer
            Get
                Return -4
            End Get
        End Property
    End Class

    ''' <summary>Steps each run's font size to the next size of the usual list.</summary>
    Public Class IncreaseFontSizeCommand
        Inherits RichEditCommand
        Friend Shared ReadOnly sizes As Single() = {8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 36, 48, 72}
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overridable ReadOnly Property Larger As Boolean
            Get
                Return True
            End Get
        End Property
        Private Function NextSize(ByVal size As Single) As Single
            If Larger Then
                Dim found As Single = sizes.FirstOrDefault(Function(s) s > size)
                Return If(found > 0, found, Math.Min(size + 10, 1638))
            End If
            Dim smaller As Single() = sizes.Where(Function(s) s < size).ToArray()
            Return If(smaller.Length > 0, smaller.Last(), Math.Max(1, size - 1))
        End Function
        Public Overrides Sub Execute()
            Editor.FormatSelection(Sub(run) run.FontSize = NextSize(run.FontSize))
        End Sub
    End Class

    Public Class DecreaseFontSizeCommand
        Inherits IncreaseFontSizeCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Larger As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>Gives the selection (or what is typed next) the formatting of its paragraph's style.</summary>
    Public Class ClearFormattingCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            If SelectionLength = 0 Then
                Editor.SetPendingFormat(Editor.Paragraphs(Editor.ParagraphIndexAt(SelectionStart)).Style.ToRun())
                Return
            End If
            Dim offset As Integer = SelectionStart
            Editor.ChangeRuns(SelectionStart, SelectionLength, Function(run)
                                                                   Dim format As TextRun = Editor.Paragraphs(Editor.ParagraphIndexAt(offset)).Style.ToRun()
                                                                   format.Text = run.Text
                                                                   offset += run.Text.Length
                                                                   Return format
                                                               End Function)
        End Sub
    End Class
#End Region

#Region "Paragraph formatting"
    ''' <summary>Aligns the selected paragraphs, or puts them back to the left when they are aligned so already.</summary>
    Public MustInherit Class ToggleParagraphAlignmentCommandBase
        Inherits RichEditCommand
        Protected Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected MustOverride ReadOnly Property Alignment As API.Native.ParagraphAlignment
        Public Overrides Sub Execute()
            Dim first, last As Integer
            SelectedParagraphs(first, last)
            Dim already As Boolean = Enumerable.Range(first, last - first + 1).All(Function(k) Editor.Paragraphs(k).Alignment = Alignment)
            Editor.SetAlignment(first, last, If(already AndAlso Alignment <> API.Native.ParagraphAlignment.Left, API.Native.ParagraphAlignment.Left, Alignment))
        End Sub
    End Class

    Public Class ToggleParagraphAlignmentLeftCommand
        Inherits ToggleParagraphAlignmentCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Alignment As API.Native.ParagraphAlignment
            Get
                Return API.Native.ParagraphAlignment.Left
            End Get
        End Property
    End Class

    Public Class ToggleParagraphAlignmentCenterCommand
        Inherits ToggleParagraphAlignmentCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Alignment As API.Native.ParagraphAlignment
            Get
                Return API.Native.ParagraphAlignment.Center
            End Get
        End Property
    End Class

    Public Class ToggleParagraphAlignmentRightCommand
        Inherits ToggleParagraphAlignmentCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Alignment As API.Native.ParagraphAlignment
            Get
                Return API.Native.ParagraphAlignment.Right
            End Get
        End Property
    End Class

    ''' <summary>Justified paragraphs are kept as such in the files; the RichTextBox shows them left-aligned.</summary>
    Public Class ToggleParagraphAlignmentJustifyCommand
        Inherits ToggleParagraphAlignmentCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Alignment As API.Native.ParagraphAlignment
            Get
                Return API.Native.ParagraphAlignment.Justify
            End Get
        End Property
    End Class

    ''' <summary>Adds a prefix at the start of each selected paragraph, or takes it away when all of them have one.</summary>
    Public MustInherit Class ParagraphPrefixCommandBase
        Inherits RichEditCommand
        Protected Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        ''' <summary>The prefix that paragraph number n (from 1) of the selection gets.</summary>
        Protected MustOverride Function Prefix(ByVal number As Integer) As String
        ''' <summary>The length of the prefix a paragraph's text starts with, 0 when none.</summary>
        Protected MustOverride Function PrefixLength(ByVal text As String) As Integer
        Protected Overridable ReadOnly Property AlwaysAdd As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides Sub Execute()
            Dim first, last As Integer
            SelectedParagraphs(first, last)
            Dim starts As List(Of Integer) = Editor.ParagraphStarts()
            Dim text As String = Editor.PlainText
            Dim finish As Integer = If(last + 1 < starts.Count, starts(last + 1) - 1, text.Length)
            Dim paragraphTexts As New List(Of String)
            For index As Integer = first To last
                Dim paragraphEnd As Integer = If(index + 1 < starts.Count, starts(index + 1) - 1, text.Length)
                paragraphTexts.Add(text.Substring(starts(index), paragraphEnd - starts(index)))
            Next
            Dim remove As Boolean = Not AlwaysAdd AndAlso paragraphTexts.All(Function(p) PrefixLength(p) > 0)
            Dim start As Integer = starts(first)
            Editor.Grouped(start, finish - start, Function()
                                                      Dim change As Integer = 0
                                                      For index As Integer = last To first Step -1
                                                          Dim existing As Integer = PrefixLength(paragraphTexts(index - first))
                                                          Dim replaced As Integer = If(remove OrElse Not AlwaysAdd, existing, 0)
                                                          ' Numbers are counted from the first selected
                                                          ' paragraph and written as plain text, so selecting
                                                          ' paragraphs 3 to 5 numbers them "1.", "2." and
                                                          ' "3.". Nothing is renumbered when paragraphs are
                                                          ' added or removed later, whereas DevExpress numbers
                                                          ' list paragraphs itself and keeps them in sequence.
                                                          Dim added As String = If(remove, "", Prefix(index - first + 1))
                                                          change += Editor.ReplaceText(starts(index), replaced, added) - replaced
                                                      Next
                                                      Return finish - start + change
                                                  End Function)
        End Sub
    End Class

    Public Class ToggleBulletedListCommand
        Inherits ParagraphPrefixCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides Function Prefix(ByVal number As Integer) As String
            Return ChrW(8226) & vbTab
        End Function
        Protected Overrides Function PrefixLength(ByVal text As String) As Integer
            Return If(text.StartsWith(ChrW(8226) & vbTab), 2, 0)
        End Function
    End Class

    Public Class ToggleSimpleNumberingListCommand
        Inherits ParagraphPrefixCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides Function Prefix(ByVal number As Integer) As String
            Return number & "." & vbTab
        End Function
        Protected Overrides Function PrefixLength(ByVal text As String) As Integer
            Return System.Text.RegularExpressions.Regex.Match(text, "^\d+\.\t").Length
        End Function
    End Class

    ''' <summary>
    ''' This gives the same flat "n." numbering as the simple list, with no nested levels.
    ''' DevExpress builds a multi-level list here.
    ''' </summary>
    Public Class ToggleMultiLevelListCommand
        Inherits ToggleSimpleNumberingListCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
    End Class

    ''' <summary>Indents the selected paragraphs by one tab.</summary>
    Public Class IncrementIndentCommand
        Inherits ParagraphPrefixCommandBase
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property AlwaysAdd As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides Function Prefix(ByVal number As Integer) As String
            Return vbTab
        End Function
        Protected Overrides Function PrefixLength(ByVal text As String) As Integer
            Return If(text.StartsWith(vbTab), 1, 0)
        End Function
    End Class

    ''' <summary>Takes one tab of indent away from the selected paragraphs that have one.</summary>
    Public Class DecrementIndentCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Dim first, last As Integer
            SelectedParagraphs(first, last)
            Dim starts As List(Of Integer) = Editor.ParagraphStarts()
            Dim text As String = Editor.PlainText
            Dim indented As List(Of Integer) = Enumerable.Range(first, last - first + 1).Where(Function(k) starts(k) < text.Length AndAlso text(starts(k)) = ControlChars.Tab).ToList()
            If indented.Count = 0 Then Return
            Dim finish As Integer = If(last + 1 < starts.Count, starts(last + 1) - 1, text.Length)
            Editor.Grouped(starts(first), finish - starts(first), Function()
                                                                      For k As Integer = indented.Count - 1 To 0 Step -1
                                                                          Editor.ReplaceText(starts(indented(k)), 1, "")
                                                                      Next
                                                                      Return finish - starts(first) - indented.Count
                                                                  End Function)
        End Sub
    End Class
#End Region

#Region "Caret"
    Public Class NextCharacterCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            MoveCaret(Editor.CaretOffset + 1)
        End Sub
    End Class

    Public Class PreviousCharacterCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            MoveCaret(Editor.CaretOffset - 1)
        End Sub
    End Class

    ''' <summary>Moves the end of the selection one character on.</summary>
    Public Class ExtendNextCharacterCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Editor.SetSelection(SelectionStart, Math.Min(SelectionLength + 1, Editor.TextLength - SelectionStart))
        End Sub
    End Class

    ''' <summary>Moves the caret to the start of the line (as wrapped on screen) that holds it.</summary>
    Public Class StartOfLineCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            MoveCaret(Editor.Box.GetFirstCharIndexFromLine(Editor.Box.GetLineFromCharIndex(Editor.CaretOffset)))
        End Sub
    End Class

    ''' <summary>Moves the caret to the end of its line, before the paragraph mark or the space the line wraps at.</summary>
    Public Class EndOfLineCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Dim box As RichTextBox = Editor.Box
            Dim line As Integer = box.GetLineFromCharIndex(Editor.CaretOffset)
            Dim start As Integer = box.GetFirstCharIndexFromLine(line)
            Dim finish As Integer = box.GetFirstCharIndexFromLine(line + 1)
            If finish < 0 OrElse finish <= start Then
                finish = Editor.PlainText.IndexOf(ControlChars.Lf, start)
                If finish < 0 Then finish = Editor.TextLength
            ElseIf Editor.PlainText(finish - 1) = ControlChars.Lf OrElse Editor.PlainText(finish - 1) = " "c Then
                finish -= 1
            End If
            MoveCaret(finish)
        End Sub
    End Class

    ''' <summary>Moves the caret one line down, keeping its place across the line.</summary>
    Public Class NextLineCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overridable ReadOnly Property Direction As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides Sub Execute()
            Dim box As RichTextBox = Editor.Box
            Dim caret As Integer = Editor.CaretOffset
            Dim line As Integer = box.GetLineFromCharIndex(caret) + Direction
            If line < 0 Then
                MoveCaret(0)
            ElseIf line > box.GetLineFromCharIndex(Editor.TextLength) Then
                MoveCaret(Editor.TextLength)
            Else
                Dim lineStart As Integer = box.GetFirstCharIndexFromLine(line)
                Dim target As Integer = box.GetCharIndexFromPosition(New Point(box.GetPositionFromCharIndex(caret).X, box.GetPositionFromCharIndex(lineStart).Y + 1))
                Dim nextStart As Integer = box.GetFirstCharIndexFromLine(line + 1)
                If nextStart > lineStart AndAlso target >= nextStart Then target = nextStart - 1
                MoveCaret(Math.Max(lineStart, target))
            End If
        End Sub
    End Class

    Public Class PreviousLineCommand
        Inherits NextLineCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Direction As Integer
            Get
                Return -1
            End Get
        End Property
    End Class

    ''' <summary>Moves the caret to the start of the next page (the end of the document on the last page).</summary>
    Public Class NextPageCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            MoveCaret(Editor.PageStart(Editor.PageOf(Editor.CaretOffset) + 1))
        End Sub
    End Class

    ''' <summary>Moves the caret to the start of the previous page (of the first page when on it).</summary>
    Public Class PreviousPageCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            MoveCaret(Editor.PageStart(Editor.PageOf(Editor.CaretOffset) - 1))
        End Sub
    End Class

    ''' <summary>Moves the caret down by the height of the editor's window and scrolls to it.</summary>
    Public Class NextScreenCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overridable ReadOnly Property Direction As Integer
            Get
                Return 1
            End Get
        End Property
        Public Overrides Sub Execute()
            Dim box As RichTextBox = Editor.Box
            Dim point As Point = box.GetPositionFromCharIndex(Editor.CaretOffset)
            Dim target As Integer = box.GetCharIndexFromPosition(New Point(point.X, point.Y + Direction * Math.Max(20, box.ClientSize.Height - 20)))
            If Direction > 0 AndAlso target <= Editor.CaretOffset Then target = Editor.TextLength
            If Direction < 0 AndAlso target >= Editor.CaretOffset Then target = 0
            MoveCaret(target)
            box.ScrollToCaret()
        End Sub
    End Class

    Public Class PreviousScreenCommand
        Inherits NextScreenCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Protected Overrides ReadOnly Property Direction As Integer
            Get
                Return -1
            End Get
        End Property
    End Class
#End Region

    ''' <summary>Opens the style dialog for the style of the paragraph that holds the caret.</summary>
    Public Class ShowEditStyleFormCommand
        Inherits RichEditCommand
        Public Sub New(ByVal control As RichEditControl)
            MyBase.New(control)
        End Sub
        Public Overrides Sub Execute()
            Dim style As API.Native.ParagraphStyle = Editor.Paragraphs(Editor.ParagraphIndexAt(Editor.CaretOffset)).Style
            If style Is Nothing Then Return
            Using dialog As New EditStyleForm(style)
                If dialog.ShowDialog(Editor.FindForm()) <> DialogResult.OK Then Return
                Editor.BeginUpdate()
                dialog.Apply()
                Editor.EndUpdate()
            End Using
        End Sub
    End Class

End Namespace
