' Moves the caret to, or selects, text measured from the current selection in the rich edit
' control: whole sentences ending at the caret, the word under the caret, following words, and
' following or preceding characters. Each method turns the selection into integer offsets and runs
' regular-expression searches over document ranges built from those offsets, either forward or
' right to left with RegexOptions.RightToLeft. A command of "goto" only places the caret. Any
' other command selects the computed span and passes it to DeleteSelection, CapSelection or
' CorrectSelection, according to the command name. Every method finishes by scrolling to the caret
' and returning True, and all state lives in locals and the document's own selection.
Imports System.Speech
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Speech.Synthesis
Imports NHunspell
Imports DevExpress.Utils
Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' Finds the end of the sentence that contains the caret, then walks back over TotalSentences
    ''' sentence delimiters to find where the span starts. A count of 1 covers the current sentence,
    ''' and larger counts add the sentences before it. TotalSentences is read here but never
    ''' assigned.
    ''' </summary>
    Private Function SelectLastSentences(ByVal CommandName As String, ByRef TotalSentences As Integer, ByVal BeginningFlag As Boolean)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim TotalFound As Integer = 0
        Dim pattern As String
        Dim SearchFlag As Boolean
        Dim CurrentDocument As Document
        Dim SentenceEndOld As Integer
        ' A boundary is a line break (CRLF, CR, LF or vertical tab), a tab, or one of . ? ! or a
        ' double quote followed by whitespace. The punctuation forms are two characters long.
        pattern = "\r\n|\.\s|\?\s|\!\s|""\s|\v|\r|\n|\t"
        SentenceStart = 0
        SentenceEndOld = 0
        SearchFlag = True
        CurrentDocument = richEditControl.Document
        Dim dir As SearchDirection = SearchDirection.Forward
        Dim options As SearchOptions = Nothing
        Dim SearchString As New System.Text.RegularExpressions.Regex(pattern)
        ' Starting one character before the selection end means a delimiter right at the caret is
        ' found first. A punctuation delimiter there ends the sentence at the caret, while a
        ' line-break character there is stepped over by the loop below.
        FoundStart = CurrentDocument.Selection.End.ToInt
        If FoundStart > 0 Then
            FoundStart = FoundStart - 1
        End If
        ' CreateRange takes a start and a length, so this range runs from FoundStart to the end of
        ' the document.
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRangeT As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim resultT As IRegexSearchResult = _
          richEditControl.Document.StartSearch(SearchString, searchRangeT)
        'Find the end of the sentence
        SearchFlag = True
        Do
            If resultT.FindNext() Then
                SentenceEnd = resultT.Match.Position.ToInt
                ' Only while SearchFlag is still True, that is on the first match: a control
                ' character (code below 32, such as CR, LF, tab or vertical tab) exactly at
                ' FoundStart is the break just before the caret. In that case the loop keeps
                ' searching for the next delimiter instead of ending the sentence there.
                If SearchFlag = True And Asc(Strings.Left(resultT.Match.Value, 1)) < 32 And FoundStart = resultT.Match.Position.ToInt Then
                    SentenceEnd = SentenceEndOld + resultT.Match.Length
                Else
                    SearchFlag = False
                    SentenceEnd = resultT.Match.Position.ToInt
                    ' Punctuation delimiters keep their mark inside the sentence. SentenceEnd
                    ' moves one past the match start, so the period, question mark, exclamation
                    ' mark or quote is included but the following whitespace is not. Line breaks
                    ' and tabs stay outside the sentence.
                    If InStr(resultT.Match.Value, ".") > 0 Or InStr(resultT.Match.Value, "?") > 0 Or InStr(resultT.Match.Value, "!") > 0 Or InStr(resultT.Match.Value, """") > 0 Then
                        SentenceEnd = SentenceEnd + 1
                    End If
                End If
            Else
                'Last Sentence Reached!
                SearchFlag = False
                ' No delimiter follows the caret, so the sentence runs to the end of the document.
                SentenceEnd = richEditControl.Document.Length
            End If
        Loop While SearchFlag = True

        'Find the Start of the sentence
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Backward
        options = Nothing
        ' With RightToLeft, the first match returned is the delimiter nearest the right end of the
        ' range, which is how this loop walks backwards.
        SearchString = New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.RightToLeft)
        Dim t As Integer
        t = SentenceEnd
        Dim RangeFind As DocumentRange
        Do
            ' Each pass rebuilds the range from 0 to t, the start of the last delimiter found, so
            ' the next search finds the delimiter before it. SentenceEnd sits before the
            ' whitespace of a punctuation delimiter and before a line break, so the first pass
            ' does not see the delimiter that ends the current sentence.
            RangeFind = CurrentDocument.CreateRange(0, t)
            Dim result As IRegexSearchResult = _
                richEditControl.Document.StartSearch(SearchString, RangeFind)
            SentenceEndOld = t
            If result.FindNext() Then
                FoundStart = result.Match.Position.ToInt
                TotalFound = TotalFound + 1
                ' Only the TotalSentences-th delimiter back sets the start, at the first character
                ' after it. Example: in "Hi there. Go now." with the caret in "Go" and no
                ' delimiter after it, SentenceEnd is the document length. With a count of 1, ". "
                ' is found at 8 with length 2, so SentenceStart is 10. With a count of 2, the next
                ' search over 0..8 finds nothing and the start becomes 0.
                If (TotalFound >= TotalSentences) Then
                    SentenceStart = result.Match.Position.ToInt + result.Match.Length
                End If
                ' A delimiter at position 0 leaves t unchanged, so the same match is counted again
                ' on each pass until the count is reached, which still ends the loop.
                If result.Match.Position.ToInt > 0 Then
                    t = result.Match.Position.ToInt
                End If
            Else
                ' Reaching the document start puts the span start at 0 and forces the loop to stop
                ' even if fewer sentences were found.
                SentenceStart = 0
                TotalFound = TotalSentences
            End If
        Loop While TotalFound < TotalSentences
        If CommandName = "goto" Then
            ' With a count of 1 and no BeginningFlag, goto jumps to the end of the current
            ' sentence; every other goto lands on SentenceStart.
            If TotalSentences = 1 And Not (BeginningFlag) Then
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceEnd)
                richEditControl.Document.CaretPosition = newpos
            Else
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
                richEditControl.Document.CaretPosition = newpos
            End If
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
            Dim Start As DocumentPosition
            Dim found As DocumentRange
            Start = newpos
            richEditControl.Document.CaretPosition = Start
            ' Selects SentenceStart to SentenceEnd, then dispatches. "delete" is tested first,
            ' then any command containing "cap" (InStr returns a nonzero position, which counts as
            ' True), then "correct". Any other name just leaves the span selected.
            found = richEditControl.Document.CreateRange(Start, SentenceEnd - SentenceStart)
            richEditControl.Document.Selection = found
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
    ''' Finds the whitespace-delimited word around the caret: the first whitespace at or after the
    ''' selection end ends it, and the last whitespace before the selection start begins it.
    ''' Example: in "red blue" with the caret at 5, no whitespace follows, so the end is the
    ''' document length. The backward search over 0..5 finds the space at 3, so the word starts at
    ''' 4.
    ''' </summary>
    Private Function SelectThisWord(ByVal CommandName As String, ByVal BeginningFlag As Boolean)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim pattern As String
        Dim CurrentDocument As Document

        pattern = "\s"

        SentenceStart = 0
        CurrentDocument = richEditControl.Document
        Dim dir As SearchDirection = SearchDirection.Forward
        Dim options As SearchOptions = Nothing
        pattern = "\s"
        Dim SearchString As New System.Text.RegularExpressions.Regex(pattern)
        FoundStart = CurrentDocument.Selection.End.ToInt
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRangeT As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim resultT As IRegexSearchResult = _
          richEditControl.Document.StartSearch(SearchString, searchRangeT)
        ' If the caret already sits on whitespace, the match is at the caret itself and the word
        ' ends there.
        If resultT.FindNext() Then
            SentenceEnd = resultT.Match.Position.ToInt
        Else
            SentenceEnd = richEditControl.Document.Length
        End If

        'Find start
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Backward
        options = Nothing
        pattern = "\s"
        SearchString = New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.RightToLeft)
        Dim t As Integer
        ' The backward search stops at the selection start while the forward one began at the
        ' selection end, so an existing selection is widened outward from both of its ends.
        t = CurrentDocument.Selection.Start.ToInt
        Dim searchRange As DocumentRange = CurrentDocument.CreateRange(0, t)
        Dim result As IRegexSearchResult = _
            richEditControl.Document.StartSearch(SearchString, searchRange)
        ' The start is one past the whitespace found, or 0 when none precedes the selection.
        If result.FindNext() Then
            SentenceStart = result.Match.Position.ToInt
            SentenceStart = SentenceStart + 1
        Else
            SentenceStart = 0
        End If
        If CommandName = "goto" Then
            ' For goto, BeginningFlag picks the word's first character; otherwise the caret goes
            ' to the whitespace that ends the word.
            If BeginningFlag Then
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
                richEditControl.Document.CaretPosition = newpos
            Else
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceEnd)
                richEditControl.Document.CaretPosition = newpos
            End If
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
            Dim Start2 As DocumentPosition
            Dim found As DocumentRange
            Start2 = newpos
            richEditControl.Document.CaretPosition = Start2
            ' The span excludes both bounding whitespace characters and goes through the same
            ' delete, cap or correct dispatch.
            found = richEditControl.Document.CreateRange(Start2, SentenceEnd - SentenceStart)
            richEditControl.Document.Selection = found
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
    ''' Skips the rest of the word at the caret and counts the following words, stopping after
    ''' TotalWords of them. FirstSentenceEnd is a counter that starts at -1, so the first whitespace
    ''' found (the one ending the current word) only records where the next word begins.
    ''' </summary>
    Private Function SelectNextWord(ByVal CommandName As String, ByRef TotalWords As Integer, ByVal BeginningFlag As Boolean)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim FirstSentenceEnd As Integer = -1
        Dim BeginningPosition As Integer = 0
        Dim CheckPosition As Integer = 0
        Dim TotalFound As Integer = 0
        Dim pattern As String

        Dim CurrentDocument As Document

        pattern = "\s"

        SentenceStart = 0
        CheckPosition = 0

        CurrentDocument = richEditControl.Document
        Dim dir As SearchDirection = SearchDirection.Forward
        Dim options As SearchOptions = Nothing
        pattern = "\s"
        Dim SearchString As New System.Text.RegularExpressions.Regex(pattern)
        FoundStart = CurrentDocument.Selection.End.ToInt
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRangeT As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim resultT As IRegexSearchResult = _
          richEditControl.Document.StartSearch(SearchString, searchRangeT)
        'Find the end of the sentence
        CheckPosition = FoundStart
        Do
            If resultT.FindNext() Then
                SentenceEnd = resultT.Match.Position.ToInt
                ' For the first whitespace after the caret, BeginningPosition is the character
                ' after it and the counter becomes 0.
                If FirstSentenceEnd < 0 Then
                    BeginningPosition = SentenceEnd + 1
                    FirstSentenceEnd = FirstSentenceEnd + 1
                ElseIf SentenceEnd - CheckPosition > 1 Then
                    FirstSentenceEnd = FirstSentenceEnd + 1
                    If FirstSentenceEnd >= TotalWords Then
                        SentenceStart = resultT.Match.Position.ToInt
                    End If
                End If
                CheckPosition = SentenceEnd
            Else
                'Last Sentence Reached!
                SentenceStart = richEditControl.Document.Length
                ' If no whitespace follows the caret at all, both ends become the document length
                ' and the span is empty. Otherwise the last counted word runs to the end of the
                ' document.
                If FirstSentenceEnd < 0 Then
                    BeginningPosition = richEditControl.Document.Length
                End If
                FirstSentenceEnd = TotalWords
            End If
        Loop While FirstSentenceEnd < TotalWords

        If CommandName = "goto" Then
            ' With BeginningFlag, goto lands on the start of the first following word; otherwise
            ' it lands on the whitespace after the last counted word.
            If BeginningFlag Then
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(BeginningPosition)
                richEditControl.Document.CaretPosition = newpos
            Else
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
                richEditControl.Document.CaretPosition = newpos
            End If
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(BeginningPosition)
            Dim Start2 As DocumentPosition
            Dim found As DocumentRange
            Start2 = newpos
            richEditControl.Document.CaretPosition = Start2
            ' SentenceStart holds the end of the span here, so the length is measured from
            ' BeginningPosition to it.
            found = richEditControl.Document.CreateRange(Start2, SentenceStart - BeginningPosition)
            richEditControl.Document.Selection = found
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
    ''' Counts words starting with the one under the caret, so a TotalWords of 1 covers just the
    ''' current word. It first searches backward from the selection start for the whitespace before
    ''' the current word, then counts forward. Example: in "one two three" with the caret at 5 and
    ''' TotalWords 2, the space at 3 makes the span start at 4. The space at 7 counts one word, and
    ''' with no further whitespace the end becomes the document length, covering "two three".
    ''' </summary>
    Private Function SelectNextWords(ByVal CommandName As String, ByRef TotalWords As Integer, ByVal BeginningFlag As Boolean)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim NextSentenceStart As Integer = 0
        Dim CheckPosition As Integer = 0
        Dim WordCount As Integer = 0
        Dim pattern As String

        Dim CurrentDocument As Document

        pattern = "\s"

        SentenceStart = 0
        CheckPosition = 0

        CurrentDocument = richEditControl.Document
        Dim dir As SearchDirection = SearchDirection.Backward
        Dim options As SearchOptions = Nothing
        pattern = "\s"
        Dim SearchString As New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.RightToLeft)
        FoundStart = CurrentDocument.Selection.Start.ToInt
        Dim searchRangeT As DocumentRange = CurrentDocument.CreateRange(0, FoundStart)
        Dim resultT As IRegexSearchResult = _
          richEditControl.Document.StartSearch(SearchString, searchRangeT)
        If resultT.FindNext() Then
            NextSentenceStart = resultT.Match.Position.ToInt
            NextSentenceStart = NextSentenceStart + 1
        Else
            NextSentenceStart = 0
        End If
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Forward
        options = Nothing
        pattern = "\s"
        SearchString = New System.Text.RegularExpressions.Regex(pattern)
        FoundStart = NextSentenceStart
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRange As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim result As IRegexSearchResult = _
          richEditControl.Document.StartSearch(SearchString, searchRange)
        'Find the end of the sentence
        CheckPosition = FoundStart - 1
        Do
            If result.FindNext() Then
                SentenceEnd = result.Match.Position.ToInt
                If SentenceEnd - CheckPosition > 1 Then
                    WordCount = WordCount + 1
                    If WordCount >= TotalWords Then
                        SentenceStart = result.Match.Position.ToInt
                    End If
                End If
                CheckPosition = SentenceEnd
            Else
                'Last Sentence Reached!
                SentenceStart = richEditControl.Document.Length
                ' If the document ends before any word is counted, the start moves to the document
                ' length as well and the span is empty.
                If WordCount <= 0 Then
                    FoundStart = richEditControl.Document.Length
                End If
                WordCount = TotalWords
            End If
        Loop While WordCount < TotalWords

        If CommandName = "goto" Then
            ' With BeginningFlag, goto goes to the start of the current word; otherwise it goes to
            ' the whitespace ending the last counted word.
            If BeginningFlag Then
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(FoundStart)
                richEditControl.Document.CaretPosition = newpos
            Else
                Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
                richEditControl.Document.CaretPosition = newpos
            End If
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(FoundStart)
            Dim Start2 As DocumentPosition
            Dim found As DocumentRange
            Start2 = newpos
            richEditControl.Document.CaretPosition = Start2
            found = richEditControl.Document.CreateRange(Start2, SentenceStart - FoundStart)
            richEditControl.Document.Selection = found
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
    ''' Counts TotalCharacters characters forward from the selection end. The pattern's alternatives
    ''' together match any single character, line breaks included, so each match is exactly one
    ''' character. Example: with the selection ending at 10 and TotalCharacters 3, matches at 10, 11
    ''' and 12 give a start of 10 and a CharacterPosition of 13, a three-character span.
    ''' </summary>
    Private Function SelectNextCharacter(ByVal CommandName As String, ByRef TotalCharacters As Integer)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim CharacterCount As Integer = 0
        Dim CharacterPosition As Integer = 0
        Dim pattern As String
        Dim CurrentDocument As Document
        Dim dir As SearchDirection
        pattern = "\s|\w|\W"

        SentenceStart = 0
        CharacterCount = 0
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Forward
        Dim options As SearchOptions = Nothing
        Dim SearchString = New System.Text.RegularExpressions.Regex(pattern)
        ' Counting begins at the selection end, so characters already selected are not counted
        ' again.
        FoundStart = CurrentDocument.Selection.End.ToInt
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRange As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim result As IRegexSearchResult = richEditControl.Document.StartSearch(SearchString, searchRange)
        Do
            If result.FindNext() Then
                FoundStart = result.Match.Position.ToInt
                ' The first match fixes the span start and puts the end just past it, so a count
                ' of 1 already covers one character.
                If CharacterCount = 0 Then
                    SentenceStart = FoundStart
                    CharacterPosition = FoundStart + 1
                    CharacterCount = CharacterCount + 1
                Else
                    CharacterCount = CharacterCount + 1
                    If CharacterCount >= TotalCharacters Then
                        CharacterPosition = FoundStart + 1
                    End If
                End If

            Else
                'Last Sentence Reached!
                CharacterPosition = richEditControl.Document.Length
                ' Running out of text ends the span at the document length. If no character was
                ' found, the start moves there too and the span is empty.
                If CharacterCount < 1 Then
                    SentenceStart = richEditControl.Document.Length
                End If
                CharacterCount = TotalCharacters
            End If
        Loop While CharacterCount < TotalCharacters
        ' goto places the caret just past the last counted character.
        If CommandName = "goto" Then
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(CharacterPosition)
            richEditControl.Document.CaretPosition = newpos
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
            Dim Start As DocumentPosition
            Dim found As DocumentRange
            Start = newpos
            richEditControl.Document.CaretPosition = Start
            found = richEditControl.Document.CreateRange(Start, CharacterPosition - SentenceStart)
            richEditControl.Document.Selection = found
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
    ''' Uses the same counting as SelectNextCharacter but begins at the selection start rather than
    ''' its end. An existing selection is therefore counted again from its first character instead
    ''' of being extended past its last.
    ''' </summary>
    Private Function SelectNextCharacters(ByVal CommandName As String, ByRef TotalCharacters As Integer)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim CharacterCount As Integer = 0
        Dim CharacterPosition As Integer = 0
        Dim pattern As String
        Dim CurrentDocument As Document
        Dim dir As SearchDirection
        pattern = "\s|\w|\W"

        SentenceStart = 0
        CharacterCount = 0
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Forward
        Dim options As SearchOptions = Nothing
        Dim SearchString = New System.Text.RegularExpressions.Regex(pattern)
        FoundStart = CurrentDocument.Selection.Start.ToInt
        SentenceEnd = CurrentDocument.Range.End.ToInt - FoundStart
        Dim searchRange As DocumentRange = CurrentDocument.CreateRange(FoundStart, SentenceEnd)
        Dim result As IRegexSearchResult = richEditControl.Document.StartSearch(SearchString, searchRange)
        Do
            If result.FindNext() Then
                FoundStart = result.Match.Position.ToInt
                If CharacterCount = 0 Then
                    SentenceStart = FoundStart
                    CharacterPosition = FoundStart + 1
                    CharacterCount = CharacterCount + 1
                Else
                    CharacterCount = CharacterCount + 1
                    If CharacterCount >= TotalCharacters Then
                        CharacterPosition = FoundStart + 1
                    End If
                End If

            Else
                'Last Sentence Reached!
                CharacterPosition = richEditControl.Document.Length
                If CharacterCount < 1 Then
                    SentenceStart = richEditControl.Document.Length
                End If
                CharacterCount = TotalCharacters
            End If
        Loop While CharacterCount < TotalCharacters
        If CommandName = "goto" Then
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(CharacterPosition)
            richEditControl.Document.CaretPosition = newpos
        Else
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(SentenceStart)
            Dim Start As DocumentPosition
            Dim found As DocumentRange
            Start = newpos
            richEditControl.Document.CaretPosition = Start
            found = richEditControl.Document.CreateRange(Start, CharacterPosition - SentenceStart)
            richEditControl.Document.Selection = found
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
    ''' Counts TotalCharacters characters backward from the selection start, with one right-to-left
    ''' search per character. Each search covers the range from 0 to the previous match. Example:
    ''' with the selection starting at 10 and TotalCharacters 3, matches at 9, 8 and 7 leave
    ''' SentenceStart at 10 and CharacterPosition at 7. goto then moves the caret to 7, and other
    ''' commands select the three characters 7 to 9.
    ''' </summary>
    Private Function SelectLastCharacter(ByVal CommandName As String, ByRef TotalCharacters As Integer)
        Dim FoundStart As Integer = 0
        Dim SentenceStart As Integer = 0
        Dim SentenceEnd As Integer = 0
        Dim CharacterCount As Integer = 0
        Dim CharacterPosition As Integer = 0
        Dim pattern As String
        Dim HasStart As Integer
        Dim CurrentDocument As Document
        Dim dir As SearchDirection
        pattern = "\s"
        SentenceEnd = 0
        SentenceStart = 0
        CharacterCount = 0
        CurrentDocument = richEditControl.Document
        dir = SearchDirection.Backward
        Dim options As SearchOptions = Nothing
        pattern = "\s|\w|\W"
        Dim SearchString As New System.Text.RegularExpressions.Regex(pattern, System.Text.RegularExpressions.RegexOptions.RightToLeft)
        Dim t As Integer
        HasStart = CurrentDocument.Selection.Start.ToInt
        t = CurrentDocument.Selection.Start.ToInt
        Dim searchRangeT As DocumentRange
        Dim resultT As IRegexSearchResult
        Do
            searchRangeT = CurrentDocument.CreateRange(0, t)
            resultT = _
              richEditControl.Document.StartSearch(SearchString, searchRangeT)
            If resultT.FindNext() Then
                FoundStart = resultT.Match.Position.ToInt
                If CharacterCount = 0 Then
                    ' The first match is the character just before the selection, so one past it
                    ' is the selection start, which becomes the right end of the span.
                    SentenceStart = FoundStart + 1
                    CharacterPosition = resultT.Match.Position.ToInt
                    CharacterCount = CharacterCount + 1
                Else
                    CharacterCount = CharacterCount + 1
                    If CharacterCount >= TotalCharacters Then
                        CharacterPosition = resultT.Match.Position.ToInt
                    End If
                End If
                ' A match at position 0 leaves t unchanged, so that character is counted again
                ' until the count is reached and the span stops at the document start.
                If resultT.Match.Position.ToInt > 0 Then
                    t = resultT.Match.Position.ToInt
                End If
            Else
                'Last Sentence Reached!
                CharacterPosition = 0
                ' This branch is reached only when the selection starts at 0, because every
                ' earlier match leaves a non-empty range. Both ends then stay at 0.
                CharacterCount = TotalCharacters
            End If
        Loop While CharacterCount < TotalCharacters
        If CommandName = "goto" Then
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(CharacterPosition)
            richEditControl.Document.CaretPosition = newpos
        Else
            ' Both goto and the other commands put the caret on the leftmost counted character.
            ' For the other commands, the selection then runs from there up to the original
            ' selection start.
            Dim newpos As DocumentPosition = richEditControl.Document.CreatePosition(CharacterPosition)
            Dim Start As DocumentPosition
            Dim found As DocumentRange
            Start = newpos
            richEditControl.Document.CaretPosition = Start
            found = richEditControl.Document.CreateRange(Start, SentenceStart - CharacterPosition)
            richEditControl.Document.Selection = found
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
End Class
