Imports Microsoft
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.AudioFormat
Imports System.Windows.Forms
Imports System.Linq
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Office.Utils
Imports DevExpress.Office
Imports NHunspell

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Selection Routines"
    ''' <summary>
    ''' Finds TotalParagraphs paragraphs before the one holding the selection start. It then moves
    ''' the caret or selects them for CommandName. Paragraph breaks are \r\n, \v, \r or \n.
    ''' </summary>
    Private Function SelectLastParagraph(CommandName As String, ByRef TotalParagraphs As Integer, BeginningFlag As Boolean)
        Dim I As Integer
        Dim RE As Regex
        Dim SearchPosition As Integer = 0
        Dim RightToLeft As SearchDirection
        Dim ParagraphCount As Integer = 0
        Dim SentenceIndex As Integer
        Dim doc As Document
        Dim Options As SearchOptions
        Dim BeginningPosition As Integer = 0
        Dim PatternString As String
        Dim TextString As String
        Dim MatchPosition As Integer = -1
        Dim Look As Char
        Dim NewCharBasedOnCase As Char
        Dim CaseFlag As Boolean
        Dim MatchLength As Integer
        Dim Position As Integer
        Dim NewPosition As Integer
        Dim StartPosition As Integer = 0
        Dim TextRange As DocumentRange

        Dim SearchStart As Integer
        Dim DocumentLength As Integer

        PatternString = "\r\n|\v|\r|\n"


        doc = richEditControl.Document
        RightToLeft = SearchDirection.Backward
        Options = SearchOptions.None

        'Creates the regular expression for the pattern.
        RE = New Regex(PatternString, RegexOptions.RightToLeft)

        'Last Position is the end of the last sentence if going backwards or to the beginning of the current selection.
        'If no text is selected it finds out the current cursor position (Start = End). In this case,
        'Let End = Start
        SearchStart = doc.Selection.Start.ToInt
        NewPosition = doc.Selection.Start.ToInt

        Dim doc_sub_Compare As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)
        Dim searchRange_Compare As DevExpress.XtraRichEdit.API.Native.DocumentRange

        'Search Backwards to the beginning of the string. At this level we don't find g the end of the last string.
        Do
            'Creates a range of the Document, from the Beginning of the Document.
            searchRange_Compare = doc_sub_Compare.CreateRange(0, SearchStart)
            'this star=s the search, by passing the pattern, and the range, the Text should be searched in. The range gets smaller with iteration(Group 'Searched).
            Dim result As IRegexSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange_Compare)
            'Find out if there are matches. If not, it will go to the end of the text in the next block(1).
            If result.FindNext() Then
                SearchPosition = result.Match.Position.ToInt
                If MatchPosition < 0 Then
                    ' The first break to the left of the caret ends the previous paragraph. +1
                    ' puts StartPosition just past that break.
                    StartPosition = SearchPosition + 1
                    MatchPosition += 1
                Else
                    MatchPosition += 1

                    ' Breaks after the first are counted until TotalParagraphs is reached.
                    ' BeginningPosition then sits just after that break, at the start of the
                    ' earliest selected paragraph. Example: with the caret at 50 and breaks at 40
                    ' and 20, a count of 1 gives StartPosition 41 and BeginningPosition 21.
                    If MatchPosition >= TotalParagraphs Then BeginningPosition = result.Match.Position.ToInt + result.Match.Length
                End If


                If result.Match.Position.ToInt > 0 Then
                    ' The next pass searches only to the left of this match. A match at position 0
                    ' leaves the range unchanged.
                    SearchStart = result.Match.Position.ToInt
                End If

                'If MatchPosition is >= TotalMatches then we found
                'all of the sentences we need and can exit.
            Else
                BeginningPosition = 0    'Added so it goes to the top of the Document
                ' Running out of breaks ends the loop with the selection reaching the document
                ' start. If no break was ever found, StartPosition stays 0 as well.
                MatchPosition = TotalParagraphs
            End If
        Loop While MatchPosition < TotalParagraphs

        If CommandName = "goto" Then
            If BeginningFlag Then
                'If a sentence before that was found then the BeginningPosition will be >= 0 since if there are no Matches BeginningPosition is = 0.
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)

                richEditControl.Document.CaretPosition = pos
            Else
                ' StartPosition 0 or the document length is already a valid caret position and
                ' must not be stepped back.
                If StartPosition = 0 Or StartPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length Or CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length = 0 Then
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)
                    richEditControl.Document.CaretPosition = pos
                Else
                    ' Steps back onto the break itself, so the caret ends at the end of the
                    ' previous paragraph's text. The guard above keeps this from going below 0 or
                    ' acting on an empty document.
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition - 1)
                    richEditControl.Document.CaretPosition = pos
                End If

            End If

        Else
            'Set the Caret to the beginning of the selected sentence.
            Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)
            richEditControl.Document.CaretPosition = pos
            'Highlight the Selection.
            Dim selectionRange As DocumentRange = CType(richEditControl.Document, SubDocument).CreateRange(pos, StartPosition - BeginningPosition)
            richEditControl.Document.Selection = selectionRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        ' Always returns True, so a caller cannot tell from the result whether any match was
        ' found.
        Return True
    End Function

    ''' <summary>
    ''' Selects the current paragraph plus TotalParagraphs - 1 before it. When the caret is at a
    ''' paragraph start, it selects the TotalParagraphs paragraphs before the caret.
    ''' </summary>
    Private Function SelectLastParagraphs(CommandName As String, ByRef TotalParagraphs As Integer, BeginningFlag As Boolean)
        Dim SearchPosition As Integer = 0
        Dim BeginningPosition As Integer = 0
        Dim doc As Document
        Dim RightToLeft As SearchDirection
        Dim Options As SearchOptions
        Dim RE As Regex
        Dim ParagraphCount As Integer = 0
        Dim I As Integer
        Dim PatternString As String
        Dim MatchPosition As Integer = 0
        Dim MatchLength As Integer
        Dim NewCharBasedOnCase As Char
        Dim Look As Char
        Dim CaseFlag As Boolean
        Dim Position As Integer
        Dim TextRange As DocumentRange
        Dim NewPosition As Integer
        Dim StartPosition As Integer = 0
        Dim TextString As String

        Dim SearchStart As Integer

        PatternString = "\r\n|\v|\r|\n"

        MatchPosition = 0
        StartPosition = 0

        ' ByRef, so the caller's variable grows by one on every call. The extra count is needed
        ' because the backward range below ends just past the current paragraph's own break, and
        ' that break is the first match found. Example: a request for 1 becomes 2. With the caret
        ' between breaks at 20 and 40, StartPosition is 41. The matches at 40 and then 20 give
        ' BeginningPosition 21, so 21..41 covers the current paragraph.
        TotalParagraphs += 1

        doc = richEditControl.Document
        RightToLeft = SearchDirection.Forward
        Options = SearchOptions.None
        RE = New Regex(PatternString) 'creates the regular expression for the pattern	
        'Starting Position For doing the selection. 
        'If the "end" isn't the beginning of the document, check if we are at the beginning of a paragraph.
        If doc.Selection.End.ToInt > 0 Then
            Dim searchRange0 As DocumentRange = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).CreateRange(doc.Selection.End.ToInt - 1, 1)
            TextString = (CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument)).GetText(searchRange0)

            'If at the beginning of the paragraph then start the end of the next paragraph.
            If (Len(TextString) > 0 AndAlso Asc(Strings.Left(TextString, 1)) < 32) Or CStr(TextString) = "" Or CStr(TextString) = "" Or CStr(TextString) = vbCr Or CStr(TextString) = vbLf Or CStr(TextString) = vbVerticalTab Then
                StartPosition = doc.Selection.End.ToInt
            Else
                Dim SearchStart1 As Integer
                Dim DocumentLength1 As Integer
                SearchStart1 = doc.Selection.End.ToInt
                DocumentLength1 = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument).Range.End.ToInt - SearchStart1
                Dim doc_sub1 As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)
                Dim searchRange1 As DocumentRange = doc_sub1.CreateRange(SearchStart1, DocumentLength1)
                Dim result1 As IRegexSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange1)
                If result1.FindNext() Then
                    ' The forward match position is the first break character, so +1 puts
                    ' StartPosition just past it, at the start of the following paragraph.
                    StartPosition = result1.Match.Position.ToInt + 1
                Else
                    StartPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length
                End If
            End If
        Else
            StartPosition = 0    'This sets the beginning for the first Sentence, Start Document
        End If


        'Last Position is the end of the last sentence if going backwards or to the beginning of the current selection.
        'If no text is selected it finds out the current cursor position (Start = End). In this case,
        'Let End = Start
        doc = richEditControl.Document
        RightToLeft = SearchDirection.Backward
        Options = SearchOptions.None
        'Creates the regular expression for the pattern.
        RE = New Regex(PatternString, RegexOptions.RightToLeft)

        NewPosition = StartPosition
        SearchStart = StartPosition
        Dim searchRange_Compare As DevExpress.XtraRichEdit.API.Native.DocumentRange

        Dim doc_sub_Compare As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)

        'Search Backwards to the beginning of the string. At this level we don't find g the end of the last string.
        Do
            'Creates a range of the Document, from the Beginning of the Document.
            searchRange_Compare = doc_sub_Compare.CreateRange(0, SearchStart)
            'this star=s the search, by passing the pattern, and the range, the Text should be searched in. The range gets smaller with iteration(Group 'Searched).
            Dim result As IRegexSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange_Compare)

            'This is the Position the Search determines the pattern starts at.
            'Find out if there are matches. If not, it will go to the end of the text in the next block(1).
            If result.FindNext() Then
                SearchPosition = result.Match.Position.ToInt
                MatchPosition += 1
                'This is the last Match, so we break out when we find it. 
                If MatchPosition >= TotalParagraphs Then BeginningPosition = result.Match.Position.ToInt + result.Match.Length
                If result.Match.Position.ToInt > 0 Then
                    SearchStart = result.Match.Position.ToInt
                End If
                'If MatchPosition is >= TotalMatches then we found
                'all of the sentences we need and can exit.
            Else
                BeginningPosition = 0    'Added so it goes to the top of the Document
                MatchPosition = TotalParagraphs
            End If
        Loop While MatchPosition < TotalParagraphs

        If CommandName = "goto" Then
            If BeginningFlag Then
                'If a sentence before that was found then the BeginningPosition will be >= 0 since if there are no Matches BeginningPosition is = 0.
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)

                richEditControl.Document.CaretPosition = pos
            Else
                If StartPosition = 0 Or StartPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length Or CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length = 0 Then
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)
                    richEditControl.Document.CaretPosition = pos
                Else
                    Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition - 1)
                    richEditControl.Document.CaretPosition = pos
                End If
            End If

        Else
            'Set the Caret to the beginning of the selected sentence.
            Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)
            richEditControl.Document.CaretPosition = pos
            'Highlight the Selection.
            Dim selectionRange As DocumentRange = CType(richEditControl.Document, SubDocument).CreateRange(pos, StartPosition - BeginningPosition)
            richEditControl.Document.Selection = selectionRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        Return True
    End Function

    ''' <summary>
    ''' Selects the TotalSentences sentences after the one holding the selection end. Example: "One.
    ''' Two. Three." with the caret at 2 gives BeginningPosition 5 and StartPosition 9, which is
    ''' "Two.". Delimiters are ". ", "? ", "! ", a quote plus whitespace, \r\n, \v, \r, \n and tab.
    ''' </summary>
    Private Function SelectNextSentence(CommandName As String, ByRef TotalSentences As Integer, BeginningFlag As Boolean)
        Dim SearchPosition As Integer = 0
        Dim BeginningPosition As Integer
        Dim doc As Document
        Dim Options As SearchOptions
        Dim RE As Regex
        Dim ParagraphCount As Integer = 0
        Dim SentenceIndex As Integer
        Dim PatternString As String
        Dim MatchPosition As Integer = -1
        Dim MatchLength As Integer
        Dim NewCharBasedOnCase As Char
        Dim CaseFlag As Boolean
        Dim Position As Integer
        Dim TextRange As DocumentRange
        Dim NewPosition As Integer
        Dim StartPosition As Integer = 0
        Dim TextSearchResult As IRegexSearchResult
        Dim Look As String
        Dim SearchStart As Integer
        Dim DocumentLength As Integer
        Dim SavedNewPosition As Integer = 0
        Dim FirstTimeFlag As Boolean = True
        Dim RightToLeft As SearchDirection

        PatternString = "\r\n|\.\s|\?\s|\!\s|" & Chr(34) & "\s|\v|\r|\n|\t"

        MatchPosition = -1
        BeginningPosition = 0
        SentenceIndex = 0

        doc = richEditControl.Document
        RightToLeft = SearchDirection.Forward
        Options = SearchOptions.None
        RE = New Regex(PatternString)

        'Selection Start may be moved back so it selects the characters before the start of a sentence.
        'Get Selection Start and back it up 1 if it isn't = 0. Otherwise leave it the same. This will come
        'into play if the last sentence on a page Ends on the page so the selection is after that period, but
        'is also after the first Beginning Character of the next sentence which is on the next page. 
        SearchStart = doc.Selection.End.ToInt
        ' Example: in "A. B" with the caret just after the period at 1, the search starts at 1.
        ' The ". " at 1 is then found and ends the current sentence, so B becomes the next
        ' sentence.
        If SearchStart > 0 Then SearchStart = SearchStart - 1

        'Total Length of document to the right of the selection start, minus the sentence delimiter.
        'This assumes that the start is after the beginning (real start) of the Sentence.
        DocumentLength = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument).Range.End.ToInt - SearchStart

        Dim doc_sub As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)
        Dim searchRange As DocumentRange = doc_sub.CreateRange(SearchStart, DocumentLength)

        TextSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange)
        NewPosition = SearchStart
        SavedNewPosition = NewPosition
        FirstTimeFlag = True

        Do

            ' FindNext keeps walking forward on the same result, so each pass counts the next
            ' delimiter without rebuilding the range.
            If TextSearchResult.FindNext() Then
                SearchPosition = TextSearchResult.Match.Position.ToInt

                If MatchPosition < 0 Then
                    'Remember: If there is a match, then even if the Findnext doesn't find another match, 
                    'it contains the last match which will be the previous match. So we can make the
                    'match we found = to the fact there was a match.
                    If FirstTimeFlag = True And Len(CStr(TextSearchResult.Match.Value)) > 0 Then
                        ' A line break or tab found exactly at SearchStart is the character just
                        ' before the caret. It ends the previous paragraph, not the current
                        ' sentence, so MatchPosition stays -1 and the next delimiter is treated as
                        ' the first match. BeginningPosition is overwritten on that pass.
                        If Asc(Strings.Left(CStr(TextSearchResult.Match.Value), 1)) < 32 And SearchStart = TextSearchResult.Match.Position.ToInt Then
                            BeginningPosition = SearchPosition + TextSearchResult.Match.Length
                        Else
                            BeginningPosition = SearchPosition + TextSearchResult.Match.Length
                            MatchPosition += 1
                        End If
                    Else
                        BeginningPosition = SearchPosition + TextSearchResult.Match.Length
                        MatchPosition += 1
                    End If

                    FirstTimeFlag = False
                Else
                    MatchPosition += 1
                    ' Once TotalSentences delimiters past the current sentence are counted, this
                    ' match ends the last selected sentence.
                    If MatchPosition >= TotalSentences Then
                        StartPosition = TextSearchResult.Match.Position.ToInt
                        ' The sentence end includes its . ? ! or quote character but not the
                        ' whitespace after it. For a line break or tab, StartPosition stays on the
                        ' break itself.
                        If InStr(TextSearchResult.Match.Value, ".") > 0 Or InStr(TextSearchResult.Match.Value, "?") > 0 Or InStr(TextSearchResult.Match.Value, "!") > 0 Or InStr(TextSearchResult.Match.Value, Chr(34)) > 0 Then
                            StartPosition += 1
                        End If
                    End If

                End If
                SavedNewPosition = SearchPosition
            Else
                'Set the Sentence Start to the beginning of the ending delimiter
                'If a match is found, and it is the 1st one (MatchPosition = 0) then this is the end of the last sentence.
                'Moved inside here, so next Sentence ends at end of Document
                StartPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length
                ' No delimiter at all after the caret makes both ends the document length. The
                ' result is an empty selection and the caret at the end.
                If MatchPosition < 0 Then
                    BeginningPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length
                End If
                MatchPosition = TotalSentences    'Added so it goes to the last Match in the Document
            End If
        Loop While MatchPosition < TotalSentences

        If CommandName = "goto" Then
            If BeginningFlag Then
                'If a sentence before that was found then the BeginningPosition will be > 0 since if there are no Matches BeginningPosition is = 0.
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)

                richEditControl.Document.CaretPosition = pos
            Else
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)

                richEditControl.Document.CaretPosition = pos
            End If

        Else
            'Set the Caret to the beginning of the selected sentence.
            Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)
            richEditControl.Document.CaretPosition = pos
            'Highlight the Selection. The length of the selection is BeginningPosition / EndPosition - MatchPosition / StartPosition
            Dim selectionRange As DocumentRange = CType(richEditControl.Document, SubDocument).CreateRange(pos, StartPosition - BeginningPosition)
            richEditControl.Document.Selection = selectionRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        Return True
    End Function

    ''' <summary>
    ''' Selects the sentence holding the selection start plus TotalSentences - 1 after it. Example:
    ''' "One. Two. Three." with the caret at 6 and a count of 1 selects 5..9, "Two.". With a count
    ''' of 2, no further delimiter exists, so the selection runs to the end, "Two. Three.".
    ''' </summary>
    Private Function SelectNextSentences(CommandName As String, ByRef TotalSentences As Integer, BeginningFlag As Boolean)
        Dim SearchPosition As Integer = 0
        Dim BeginningPosition As Integer
        Dim doc As Document
        Dim RightToLeft As SearchDirection
        Dim Options As SearchOptions
        Dim RE As Regex
        Dim ParagraphCount As Integer = 0
        Dim SentenceIndex As Integer
        Dim I As Integer
        Dim PatternString As String
        Dim MatchPosition As Integer = 0
        Dim MatchLength As Integer
        Dim NewCharBasedOnCase As Char
        Dim CaseFlag As Boolean
        Dim Position As Integer
        Dim TextRange As DocumentRange
        Dim NewPosition As Integer
        Dim StartPosition As Integer = 0
        Dim TextSearchResult As IRegexSearchResult
        Dim Look As String
        Dim SearchStart As Integer
        Dim DocumentLength As Integer
        Dim SavedNewPosition As Integer = 0
        Dim FirstTimeFlag As Boolean = True

        PatternString = "\r\n|\.\s|\?\s|\!\s|" & Chr(34) & "\s|\v|\r|\n|\t"

        MatchPosition = 0
        BeginningPosition = 0
        SentenceIndex = 0

        doc = richEditControl.Document
        RightToLeft = SearchDirection.Backward
        Options = SearchOptions.None
        RE = New Regex(PatternString, RegexOptions.RightToLeft)

        'Doing the Backwards search to find the end of the last sentence to the left.
        'Last Position is the end of the last sentence if going backwards or to the beginning of the current selection.
        'Don't add 1 to the Start Position here or the beginning of the previous sentence will be the period from the current sentence.
        Dim LastStart As Integer = doc.Selection.Start.ToInt

        ' An empty range when the selection starts at 0 yields no match, so the sentence start
        ' falls back to 0.
        Dim searchRange0 As DocumentRange = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument).CreateRange(0, LastStart)
        Dim result0 As IRegexSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange0)

        'Find out if there are matches. If not, it will go to the end of the text in the next block(1).
        If result0.FindNext() Then
            ' Just past the nearest delimiter left of the selection start, which is the first
            ' character of the current sentence.
            BeginningPosition = result0.Match.Position.ToInt
            BeginningPosition += result0.Match.Length
        Else
            BeginningPosition = 0    'Added so it goes to the top of the Document
        End If

        doc = richEditControl.Document
        RightToLeft = SearchDirection.Forward
        Options = SearchOptions.None
        'Creates the regular expression for the pattern.
        RE = New Regex(PatternString)

        SearchStart = BeginningPosition
        DocumentLength = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument).Range.End.ToInt - SearchStart

        Dim doc_sub As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)
        Dim searchRange As DocumentRange = doc_sub.CreateRange(SearchStart, DocumentLength)

        TextSearchResult = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange)

        NewPosition = SearchStart
        SavedNewPosition = NewPosition
        FirstTimeFlag = True

        Do
            'If the Next Match is found
            'this is the beginning of the next match
            If TextSearchResult.FindNext() Then
                SearchPosition = TextSearchResult.Match.Position.ToInt

                MatchPosition += 1
                'This is the last Match, so we break out when we find it. 
                If MatchPosition >= TotalSentences Then
                    ' The Nth delimiter from the sentence start ends the selection. Punctuation is
                    ' kept and the whitespace is left out.
                    StartPosition = TextSearchResult.Match.Position.ToInt
                    If InStr(TextSearchResult.Match.Value, ".") > 0 Or InStr(TextSearchResult.Match.Value, "?") > 0 Or InStr(TextSearchResult.Match.Value, "!") > 0 Or InStr(TextSearchResult.Match.Value, Chr(34)) > 0 Then
                        StartPosition += 1
                    End If
                End If
                SavedNewPosition = SearchPosition
            Else
                StartPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length
                ' The current sentence has no closing delimiter, so both ends become the document
                ' length. Nothing is selected and the caret moves to the end.
                If MatchPosition <= 0 Then
                    'then start position is the end of the document since there have to be at least 2 matches
                    'if started in the middle of the first sentence.
                    BeginningPosition = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).Length
                End If
                MatchPosition = TotalSentences    'Added so it goes to the last Match in the Document
            End If

        Loop While MatchPosition < TotalSentences

        If CommandName = "goto" Then
            If BeginningFlag Then
                'If a sentence before that was found then the BeginningPosition will be >= 0 since if there are no Matches BeginningPosition is = 0.
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)

                richEditControl.Document.CaretPosition = pos
            Else
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)

                richEditControl.Document.CaretPosition = pos
            End If

        Else
            'Set the Caret to the beginning of the selected sentence.
            Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)
            richEditControl.Document.CaretPosition = pos
            'Highlight the Selection. The length of the selection is BeginningPosition / EndPosition - MatchPosition / StartPosition
            Dim selectionRange As DocumentRange = CType(richEditControl.Document, SubDocument).CreateRange(pos, StartPosition - BeginningPosition)
            richEditControl.Document.Selection = selectionRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        Return True
    End Function

    ''' <summary>
    ''' Finds the TotalSentences sentences before the selection start. Searching backwards with a
    ''' range that shrinks each pass, it records where the previous sentence ends and where the
    ''' earliest counted sentence begins.
    ''' </summary>
    Private Function SelectLastSentence(CommandName As String, ByRef TotalSentences As Integer, BeginningFlag As Boolean)
        Dim SearchPosition As Integer = 0
        Dim BeginningPosition As Integer
        Dim doc As Document
        Dim RightToLeft As SearchDirection
        Dim Options As SearchOptions
        Dim RE As Regex
        Dim ParagraphCount As Integer = 0
        Dim SentenceIndex As Integer
        Dim I As Integer
        Dim PatternString As String
        Dim MatchPosition As Integer = -1
        Dim MatchLength As Integer
        Dim NewCharBasedOnCase As Char
        Dim CaseFlag As Boolean
        Dim Position As Integer
        Dim TextRange As DocumentRange
        Dim NewPosition As Integer
        Dim StartPosition As Integer = 0
        Dim TextSearchResult As IRegexSearchResult
        Dim Look As String
        Dim SearchAdded As Boolean
        Dim SearchStart As Integer
        Dim SearchEnd As Integer

        PatternString = "\r\n|\.\s|\?\s|\!\s|" & Chr(34) & "\s|\v|\r|\n|\t"

        MatchPosition = -1
        BeginningPosition = 0
        SearchStart = 0
        SearchEnd = 0


        doc = richEditControl.Document
        RightToLeft = SearchDirection.Backward
        Options = SearchOptions.None
        RE = New Regex(PatternString, RegexOptions.RightToLeft)

        'Last Position is the end of the last sentence if going backwards or to the beginning of the current selection.
        Dim LastStart As Integer = doc.Selection.Start.ToInt

        'For Shift+Tab, the Selected Text has to be searched to see if there 
        'are more than 1 sentence in the selected text,(last sentence && text selected) 
        'otherwise if there is only 1 sentence, it goes to the last sentence. 
        'If there is no selected text (last sentence && no text selected) defined,
        'it the last sentence is the previous sentence.

        Dim PossLastOfSelectedText As Integer = doc.Selection.Start.ToInt

        'Adds a temporay search for the end of the selected text(go to the beginning of the last sentence
        'inside the selected text for the Shift+Tab case.

        Dim doc_sub As DevExpress.XtraRichEdit.API.Native.SubDocument = CType(doc, DevExpress.XtraRichEdit.API.Native.SubDocument)
        Dim searchRange As DocumentRange
        Dim result As IRegexSearchResult

        Do
            ' Each pass searches only from the document start up to the last match found, so
            ' RightToLeft returns the nearest earlier delimiter.
            searchRange = doc_sub.CreateRange(0, PossLastOfSelectedText)
            result = CType(richEditControl.Document, DevExpress.XtraRichEdit.API.Native.SubDocument).StartSearch(RE, searchRange)
            SearchEnd = PossLastOfSelectedText

            If result.FindNext() Then
                SearchPosition = result.Match.Position.ToInt
                If MatchPosition < 0 Then
                    BeginningPosition = SearchPosition
                    ' The first delimiter to the left is the end of the previous sentence. Adding
                    ' 1 keeps its punctuation inside the selection and leaves the following
                    ' whitespace out.
                    If InStr(result.Match.Value, ".") > 0 Or InStr(result.Match.Value, "?") > 0 Or InStr(result.Match.Value, "!") > 0 Or InStr(result.Match.Value, Chr(34)) > 0 Then
                        BeginningPosition += 1
                    End If
                    MatchPosition += 1
                Else
                    MatchPosition += 1
                    'Insure that the beginning of the sentence is the for the first caracter in the string.

                    If MatchPosition >= TotalSentences Then
                        ' Only the match that reaches TotalSentences sets StartPosition, to just
                        ' past its delimiter, which is the first character of that sentence.
                        ' Example: "One. Two. Three." with the caret at 10. The first pass finds
                        ' ". " at 8, so BeginningPosition is 9. The second pass finds ". " at 3,
                        ' so StartPosition is 5 and the selection is "Two.".
                        StartPosition = result.Match.Position.ToInt + result.Match.Length
                    End If
                End If

                If result.Match.Position.ToInt >= 0 Then
                    PossLastOfSelectedText = result.Match.Position.ToInt

                End If
                'If we are done() search to the end of the Document. We have the end of the Last Sentence
            Else
                ' No earlier delimiter means the counted sentence starts at the top of the
                ' document.
                StartPosition = 0
                MatchPosition = TotalSentences
            End If
        Loop While MatchPosition < TotalSentences

        If CommandName = "goto" Then
            ' A single sentence without BeginningFlag lands at the end of the previous sentence.
            ' Every other case lands at the start of the earliest counted sentence.
            If TotalSentences = 1 And BeginningFlag = False Then
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(BeginningPosition)

                richEditControl.Document.CaretPosition = pos
            Else
                Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)
                richEditControl.Document.CaretPosition = pos
            End If
        Else
            'Set the Caret to the beginning of the selected sentence.
            Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CType(richEditControl.Document, SubDocument).CreatePosition(StartPosition)
            richEditControl.Document.CaretPosition = pos
            'Highlight the Selection.
            Dim selectionRange As DocumentRange = CType(richEditControl.Document, SubDocument).CreateRange(pos, BeginningPosition - StartPosition)
            richEditControl.Document.Selection = selectionRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        Return True
    End Function

#End Region

End Class
