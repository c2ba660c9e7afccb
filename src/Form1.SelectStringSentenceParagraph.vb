' Turns spoken commands into caret moves and selections in the rich-edit control, targeting a
' spoken word, the sentence or paragraph around the selection, or a run of paragraphs after it.
' SelectTheString finds whole-word matches in the visible pages and keeps the one nearest the
' caret, falling back to the recognizer alternates in RecEventArgsCopy and then to the homophones
' in EmEventArgsCopy. The sentence and paragraph methods search right to left from document start
' to the selection start for the previous delimiter, then forward for the next one, and turn match
' positions and lengths into start and end offsets. Every method treats "goto" as a caret move
' only; other commands select the span, then "delete", any name containing "cap", or "correct"
' hand it to DeleteSelection, CapSelection or CorrectSelection.
Imports System.Speech.Recognition
Imports System.Speech.Synthesis
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports System.Text.RegularExpressions


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Recognition result whose Homophones list drives the last fallback pass of SelectTheString.
    ''' That pass reads it right after calling GetRecognizedText, so it must hold a result by then;
    ''' if it is Nothing, reading Result throws.
    ''' </summary>
    Friend EmEventArgsCopy As SpeechRecognizedEventArgs


#Region "Speech Recognition Functions"


#Region "Text Selection Functions"



    ''' <summary>
    ''' Finds SearchString as a whole word and applies CommandName to the nearest match, trying up
    ''' to three sources in order: the literal text, each recognizer alternate, then each homophone.
    ''' Later passes run only while nothing has been found. The status bar item gets a message for
    ''' deletes, plain selections and misses; cap and correct commands set no message here. Declared
    ''' without a return type, so the True or False it returns comes back as Object.
    ''' </summary>
    Private Function SelectTheString(ByVal CommandName As String, ByVal SearchString As String)
        Dim i As Integer
        ' mb is the smallest caret distance seen so far; starting it at 10000 means a match 10000
        ' or more characters from the caret is never picked, so a document whose only matches are
        ' that far away counts as not found. i keeps its default of 0 and counts matches so it can
        ' index rngs1.
        Dim mb As Integer = 10000
        Dim beststring As Integer = 0
        Dim foundone As Boolean = False
        Dim rightone As Integer

        'first look for all occurances of the string and put them in an array
        Dim ss As String = SearchString
        ' Only the range of the currently visible pages is searched, so an occurrence outside that
        ' range is never a candidate.
        Dim r1 As DocumentRange = richEditControl.ActiveView.GetVisiblePagesRange()
        Dim rngs1 As DocumentRange() = DirectCast(richEditControl.Document, SubDocument).FindAll(ss, SearchOptions.WholeWord, r1)
        For Each rng As DocumentRange In rngs1
            'look for the occurance that is closest to the current entry point
            If Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt) < mb Then
                mb = Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt)
                beststring = i
                foundone = True
            End If
            i += 1
        Next

        ' goto only moves the caret to the match start without assigning a selection; every other
        ' command first selects the whole match.
        If foundone = True Then
            If CommandName = "goto" Then
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(rngs1(beststring).Start.ToInt)
                richEditControl.Document.CaretPosition = pos
            Else
                richEditControl.Document.Selection = rngs1(beststring)
                If CommandName = "delete" Then
                    DeleteSelection()
                    BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " deleted."
                ElseIf InStr(CommandName, "cap") Then
                    Call CapSelection(CommandName)
                ElseIf CommandName = "correct" Then
                    CorrectSelection()
                Else
                    BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " selected."
                End If
            End If

            ' Scrolling happens only when a match was acted on; a miss leaves the view where it
            ' was.
            richEditControl.ScrollToCaret()
        End If

        'Second:  If SearchString was not found then search on the alternates
        If foundone = False Then
            ' Second pass over the recognizer's alternate phrases from RecEventArgsCopy, in the
            ' order the result lists them. Each alternate is searched the same way as the original
            ' string, and ss is overwritten so the status message names the alternate that
            ' matched.
            For Each Ralt As System.Speech.Recognition.RecognizedPhrase In RecEventArgsCopy.Result.Alternates
                ' Replace with a start of 1 and no count removes every case-sensitive occurrence
                ' of "select " from the alternate, so a phrase such as "select their" is searched
                ' as "their".
                ss = Replace(Ralt.Text.ToString, "select ", "", 1)
                Dim r As DocumentRange = richEditControl.ActiveView.GetVisiblePagesRange()
                Dim rngs2 As DocumentRange() = DirectCast(richEditControl.Document, SubDocument).FindAll(ss, SearchOptions.WholeWord, r)
                ' Distance tracking restarts for each alternate, so the nearest match is chosen
                ' within one alternate, not across all of them.
                i = 0
                mb = 10000
                beststring = 0
                For Each rng As DocumentRange In rngs2
                    'look for the occurance that is closest to the current entry point
                    If Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt) < mb Then
                        mb = Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt)
                        beststring = i
                        foundone = True
                    End If
                    i += 1
                Next

                If foundone = True Then
                    If CommandName = "goto" Then
                        Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(rngs2(beststring).Start.ToInt)
                        richEditControl.Document.CaretPosition = pos
                    Else
                        richEditControl.Document.Selection = rngs2(beststring)
                        If CommandName = "delete" Then
                            DeleteSelection()
                            BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " deleted."
                        ElseIf InStr(CommandName, "cap") Then
                            Call CapSelection(CommandName)
                        ElseIf CommandName = "correct" Then
                            CorrectSelection()
                        Else
                            BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " selected."
                        End If
                    End If

                    richEditControl.ScrollToCaret()
                    ' Stops at the first alternate that has any match, even if a later alternate
                    ' has one nearer the caret.
                    Exit For
                End If
            Next
        End If

        'Third: If neither SearchString nor Alternates were found then try Homophones
        If foundone = False Then
            ' Third pass, reached only when neither the literal string nor any alternate matched.
            ' GetRecognizedText is called with the original SearchString before EmEventArgsCopy is
            ' read; each homophone text is used verbatim, without removing "select ".
            GetRecognizedText(SearchString)
            For Each Rhom As System.Speech.Recognition.RecognizedPhrase In EmEventArgsCopy.Result.Homophones
                ss = Rhom.Text.ToString
                Dim r2 As DocumentRange = richEditControl.ActiveView.GetVisiblePagesRange()
                Dim rngs3 As DocumentRange() = DirectCast(richEditControl.Document, SubDocument).FindAll(ss, SearchOptions.WholeWord, r2)
                i = 0
                mb = 10000
                beststring = 0
                For Each rng As DocumentRange In rngs3
                    'look for the occurance that is closest to the current entry point
                    If Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt) < mb Then
                        mb = Math.Abs(rng.Start.ToInt - richEditControl.Document.CaretPosition.ToInt)
                        beststring = i
                        foundone = True
                    End If
                    i += 1
                Next

                If foundone = True Then
                    If CommandName = "goto" Then
                        Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(rngs3(beststring).Start.ToInt)
                        richEditControl.Document.CaretPosition = pos
                    Else
                        richEditControl.Document.Selection = rngs3(beststring)
                        If CommandName = "delete" Then
                            DeleteSelection()
                            BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " deleted."
                        ElseIf InStr(CommandName, "cap") Then
                            Call CapSelection(CommandName)
                        ElseIf CommandName = "correct" Then
                            CorrectSelection()
                        Else
                            BarEditItemSpeechInfo.EditValue = Chr(34) & ss & Chr(34) & " selected."
                        End If
                    End If
                    richEditControl.ScrollToCaret()
                    Exit For
                End If
            Next
        End If
        ' The miss message quotes the original SearchString, not the last alternate or homophone
        ' tried.
        If foundone = False Then
            BarEditItemSpeechInfo.EditValue = "Could not find " & Chr(34) & SearchString & Chr(34)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "Paragraph and Sentence Selection Functions"

    ''' <summary>
    ''' Selects, moves to, or acts on the sentence containing the start of the current selection. A
    ''' sentence runs from just after the previous delimiter to the next one; a trailing . ? ! or
    ''' quote is included, a line break or tab is not. Always returns True; with no delimiters
    ''' anywhere the whole document is the sentence.
    ''' </summary>
    Private Function SelectThisSentence(ByVal CommandName As String, ByVal BeginningFlag As Boolean)
        Dim searchDirection As SearchDirection
        Dim document As Document
        Dim findPattern As Regex
        Dim multiOptions As SearchOptions
        Dim patternPlusPunc As String
        Dim searchLength As Integer
        Dim EndOfSent As Integer = 0
        Dim rng As DocumentRange
        Dim regexSearchResult As IRegexSearchResult
        Dim searchStart As Integer
        Dim TotalLength As Integer
        Dim StartOfSent As Integer = 0


        'Criteria for patternPlusPunc
        '1 - Carriage return linefeed
        '2 - punctuation followed by white space
        '3 - quotation followed by white space
        '4 - vertical tab
        '5 - return
        '6 - newline
        '7 - tab
        patternPlusPunc = "\r\n|\.\s|\?\s|\!\s|" & Chr(34) & "\s|\v|\r|\n|\t"
        ' In the pattern just built, \r\n comes before \r and \n so a CRLF pair matches as one
        ' two-character delimiter. Punctuation and a double quote count only when followed by
        ' whitespace, so a period inside "3.5" does not end a sentence.
        document = richEditControl.Document

        'find the start of the sentence
        searchDirection = SearchDirection.Backward

        multiOptions = SearchOptions.None

        ' Create a regular expression which represents any of the forementioned.
        findPattern = New Regex(patternPlusPunc, RegexOptions.RightToLeft)
        ' The right-to-left search covers offsets 0 up to the selection start, so its first hit is
        ' the delimiter nearest before the selection, and adding Match.Length steps past the whole
        ' delimiter. Example: in "Hi there. How" with the selection starting at 11, ". " is found
        ' at 8 with length 2, giving StartOfSent 10, the H of How.
        TotalLength = document.Selection.Start.ToInt
        ' Retrieve all text from the beginning of the document to the start of current selection

        rng = DirectCast(document, SubDocument).CreateRange(0, TotalLength)

        ' Begin the first search by invoking the StartSearch method. The search result is contained by the IRegexSearchResult returned by the method.
        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)

        ' Check whether an adequate document piece was found.
        If regexSearchResult.FindNext() Then
            ' Get the end of the document piece found.
            StartOfSent = regexSearchResult.Match.Position.ToInt

            ' Calculate length of the newly found "sentence".
            StartOfSent = StartOfSent + regexSearchResult.Match.Length


        Else
            ' If no pattern found getting (0,0) form becouse we are at the beginning of the document
            StartOfSent = 0
        End If

        ' Change search direction to (forward)
        document = richEditControl.Document

        'find the end of the sentence
        searchDirection = SearchDirection.Forward
        multiOptions = SearchOptions.None

        ' Create a regular expression which represents (any of the forementioned
        findPattern = New Regex(patternPlusPunc)
        ' Retrieve all text after the start of the current selection
        searchStart = StartOfSent
        ' The forward search begins at StartOfSent rather than at the selection, so its first hit
        ' is the delimiter closing this sentence; it runs to the end of the document range.
        searchLength = DirectCast(document, SubDocument).Range.End.ToInt - searchStart
        rng = DirectCast(document, SubDocument).CreateRange(searchStart, searchLength)

        'Search for the pattern
        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)

        ' Check whether an adequate document piece was found.
        If regexSearchResult.FindNext() Then

            ' Get the end of the document piece found.
            'If the punctuation was matched then add 1 to include it in the selection
            EndOfSent = regexSearchResult.Match.Position.ToInt
            ' When the match holds . ? ! or a quote, one is added so that character is selected
            ' but the following whitespace is not. Example: in "Hi there. How are you? Fine", "? "
            ' is found at 21, so EndOfSent is 22 and the selection from 10 has length 12, "How are
            ' you?". A line-break or tab match leaves EndOfSent on the break, excluding it.
            If InStr(regexSearchResult.Match.Value, ".") > 0 Or InStr(regexSearchResult.Match.Value, "?") > 0 Or InStr(regexSearchResult.Match.Value, "!") > 0 Or InStr(regexSearchResult.Match.Value, Chr(34)) > 0 Then
                EndOfSent = EndOfSent + 1
            End If

        Else
            'If end of pattern is not found then getting last position in the document
            EndOfSent = DirectCast(richEditControl.Document, SubDocument).Length
        End If


        ' goto picks an end by BeginningFlag: the sentence's first character, or just after any
        ' included punctuation.
        If CommandName = "goto" Then
            If BeginningFlag = True Then
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfSent)
                richEditControl.Document.CaretPosition = pos
            Else
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(EndOfSent)
                richEditControl.Document.CaretPosition = pos
            End If
        Else
            ' For other commands the caret is moved to the start first, then the sentence becomes
            ' the selection. Unlike SelectTheString, no status message is written here.
            Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfSent)
            richEditControl.Document.CaretPosition = pos
            Dim rng2 As DocumentRange = DirectCast(richEditControl.Document, SubDocument).CreateRange(pos, EndOfSent - StartOfSent)
            richEditControl.Document.Selection = rng2
            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                Call CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        ' Scrolling runs for every command, and the method reports True whatever was found.
        richEditControl.ScrollToCaret()
        Return True


    End Function

    ''' <summary>
    ''' Same two-step search as SelectThisSentence, but only line breaks and vertical tabs delimit,
    ''' so the span is the paragraph containing the selection start, including one character of its
    ''' closing break. Always returns True.
    ''' </summary>
    Private Function SelectThisParagraph(ByVal CommandName As String, ByVal BeginningFlag As Boolean)
        Dim searchDirection As SearchDirection
        Dim document As Document
        Dim findPattern As Regex
        Dim multiOptions As SearchOptions
        Dim patternPlusPunc As String
        Dim searchLength As Integer
        Dim EndOfPara As Integer = 0
        Dim rng As DocumentRange
        Dim regexSearchResult As IRegexSearchResult
        Dim searchStart As Integer
        Dim TotalLength As Integer
        Dim StartOfPara As Integer = 0


        'Criteria for patternPlusPunc
        '1 - Carriage return linefeed
        '2 - vertical tab
        '5 - return
        '6 - newline
        patternPlusPunc = "\r\n|\v|\r|\n"
        ' No tab or punctuation in this pattern, so a paragraph may hold many sentences; \r\n is
        ' listed first so the backward search steps over a whole CRLF pair.
        document = richEditControl.Document

        'find the start of the sentence
        searchDirection = SearchDirection.Backward

        multiOptions = SearchOptions.None

        ' Create a regular expression which represents any of the forementioned.
        findPattern = New Regex(patternPlusPunc, RegexOptions.RightToLeft)
        ' Backward search over 0 to the selection start; StartOfPara ends up just past the nearest
        ' preceding break, or 0 when there is none.
        TotalLength = document.Selection.Start.ToInt
        ' Retrieve all text from the beginning of the document to the start of current selection

        rng = DirectCast(document, SubDocument).CreateRange(0, TotalLength)

        ' Begin the first search by invoking the StartSearch method. The search result is contained by the IRegexSearchResult returned by the method.
        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)

        ' Check whether an adequate document piece was found.
        If regexSearchResult.FindNext() Then
            ' Get the end of the document piece found.
            StartOfPara = regexSearchResult.Match.Position.ToInt

            ' Calculate length of the newly found "sentence".
            StartOfPara = StartOfPara + regexSearchResult.Match.Length


        Else
            ' If no pattern found getting (0,0) form becouse we are at the beginning of the document
            StartOfPara = 0
        End If

        document = richEditControl.Document

        'find the end of the sentence
        searchDirection = SearchDirection.Forward
        multiOptions = SearchOptions.None

        ' Create a regular expression which represents (any of the forementioned
        findPattern = New Regex(patternPlusPunc)
        ' Retrieve all text after the start of the current selection
        searchStart = StartOfPara
        ' Forward search from StartOfPara to the end of the document range for the break that
        ' closes this paragraph.
        searchLength = DirectCast(document, SubDocument).Range.End.ToInt - searchStart
        rng = DirectCast(document, SubDocument).CreateRange(searchStart, searchLength)

        'Search for the pattern
        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)

        ' Check whether an adequate document piece was found.
        If regexSearchResult.FindNext() Then

            ' Get the end of the document piece found.
            'To be consistent with the goto next paragraph function, if the pattern is found, include it
            EndOfPara = regexSearchResult.Match.Position.ToInt + 1

        Else
            'If end of pattern is not found then getting last position in the document
            EndOfPara = DirectCast(richEditControl.Document, SubDocument).Length
        End If


        ' EndOfPara was set one past the break's position, so the break character itself is
        ' selected; for a CRLF pair only the \r is included. Example: in "Abc\rDef\rGh" with the
        ' selection in Def, StartOfPara is 4 and the break at 7 gives EndOfPara 8, so "Def\r" is
        ' the span.
        If CommandName = "goto" Then
            If BeginningFlag = True Then
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara)
                richEditControl.Document.CaretPosition = pos
            Else
                ' For the paragraph end the caret steps back one, onto the break, so it sits after
                ' the last visible character (7 in the example). When no break was found EndOfPara
                ' is already the document length and is used as is; an empty document also skips
                ' the minus one, so the caret never goes to -1.
                If EndOfPara = DirectCast(richEditControl.Document, SubDocument).Length Or DirectCast(richEditControl.Document, SubDocument).Length = 0 Then
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(EndOfPara)
                    richEditControl.Document.CaretPosition = pos
                Else
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(EndOfPara - 1)
                    richEditControl.Document.CaretPosition = pos
                End If
            End If
        Else
            ' Selects from StartOfPara with length EndOfPara minus StartOfPara; as with sentences,
            ' no status message is written.
            Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara)
            richEditControl.Document.CaretPosition = pos
            Dim rng2 As DocumentRange = DirectCast(richEditControl.Document, SubDocument).CreateRange(pos, EndOfPara - StartOfPara)
            richEditControl.Document.Selection = rng2
            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                Call CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If

        richEditControl.ScrollToCaret()
        Return True


    End Function

#Region "Navigate to Next Paragraph and Next Paragraphs"
    ''' <summary>
    ''' Targets the paragraphs that follow the current selection: the span starts after the first
    ''' break at or after the selection end and covers TotalParagraphs paragraphs, each with one
    ''' character of its closing break. EndOfNPara holds the span start and StartOfPara its end.
    ''' TotalParagraphs is only read. Always returns True.
    ''' </summary>
    Private Function SelectNextParagraph(ByVal CommandName As String, ByRef TotalParagraphs As Integer, ByVal BeginningFlag As Boolean)
        Dim searchDirection As SearchDirection
        Dim document As Document
        Dim findPattern As Regex
        Dim multiOptions As SearchOptions
        Dim patternPlusPunc As String
        Dim searchLength As Integer
        Dim rng As DocumentRange
        Dim regexSearchResult As IRegexSearchResult
        Dim searchStart As Integer
        Dim TotalLength As Integer
        Dim StartOfPara As Integer = 0
        Dim EndOfPara As Integer = 0
        Dim CountOfParas As Integer = -1
        Dim FirstLength As Integer = 0
        Dim EndOfNPara As Integer = 0
        Dim rngStart As Integer
        Dim alsoStart As Integer
        Dim FirstTime As Boolean = True

        'Criteria for patternPlusPunc
        '1 - Carriage return linefeed
        '2 - vertical tab
        '5 - return
        '6 - newline
        patternPlusPunc = "\r\n|\v|\r|\n"

        document = richEditControl.Document

        searchDirection = SearchDirection.Forward

        multiOptions = SearchOptions.None

        findPattern = New Regex(patternPlusPunc)
        ' Forward search from the selection end to the end of the document range.
        rngStart = richEditControl.Document.Selection.End.ToInt
        ' Stepping back one character when text is selected lets a selection that already ends
        ' after a break, as SelectThisParagraph leaves it, find that break first. Example: with
        ' "Def\r" selected as 4 to 8, the search starts at 7, the \r there is the first match, and
        ' the next paragraph begins at 8; starting at 8 would skip "Gh".
        If rngStart > 0 And richEditControl.Document.Selection.Length > 0 Then rngStart = rngStart - 1
        searchLength = DirectCast(document, SubDocument).Range.End.ToInt - rngStart
        rng = DirectCast(document, SubDocument).CreateRange(rngStart, searchLength)


        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)
        alsoStart = rngStart
        FirstTime = True
        ' CountOfParas starts at -1 so the first match only fixes the span start; each later match
        ' counts one paragraph, and the loop stops once TotalParagraphs further breaks have been
        ' seen or the text runs out.
        Do
            If regexSearchResult.FindNext() Then
                EndOfPara = regexSearchResult.Match.Position.ToInt
                ' First break: EndOfNPara is set just past it, using Match.Length so a CRLF pair
                ' is stepped over whole.
                If CountOfParas < 0 Then
                    EndOfNPara = EndOfPara + regexSearchResult.Match.Length
                    CountOfParas += 1
                Else
                    CountOfParas += 1
                    ' The break that completes the count sets StartOfPara one past its position,
                    ' including it. Example: "A\rB\rC\rD", caret at 0 with nothing selected,
                    ' TotalParagraphs 2: the break at 1 sets EndOfNPara 2, the break at 3 makes
                    ' the count 1, the break at 5 makes it 2 and sets StartOfPara 6, so "B\rC\r"
                    ' is the span.
                    If CountOfParas >= TotalParagraphs Then StartOfPara = regexSearchResult.Match.Position.ToInt + 1

                End If
                alsoStart = EndOfPara

            Else
                ' Running out of breaks ends the span at the document length; if even the first
                ' break was missing, the span start is the document length too, giving an empty
                ' span there. Forcing the count to TotalParagraphs ends the loop.
                StartOfPara = DirectCast(richEditControl.Document, SubDocument).Length
                If CountOfParas < 0 Then
                    EndOfNPara = DirectCast(richEditControl.Document, SubDocument).Length
                End If
                CountOfParas = TotalParagraphs
            End If
        Loop While CountOfParas < TotalParagraphs
        'Set the selection


        If CommandName = "goto" Then
            ' goto with BeginningFlag goes to the span start; otherwise to the end, stepping back
            ' one onto the last included break (5 in the example) unless the span reached the
            ' document length or the document is empty.
            If BeginningFlag = True Then
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(EndOfNPara)
                richEditControl.Document.CaretPosition = pos
            Else
                If StartOfPara = DirectCast(richEditControl.Document, SubDocument).Length Or DirectCast(richEditControl.Document, SubDocument).Length = 0 Then
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara)
                    richEditControl.Document.CaretPosition = pos
                Else
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara - 1)
                    richEditControl.Document.CaretPosition = pos
                End If
            End If
        Else
            ' Other commands select the span from EndOfNPara to StartOfPara and pass it to the
            ' matching handler.
            Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(EndOfNPara)
            richEditControl.Document.CaretPosition = pos
            Dim rng2 As DocumentRange = DirectCast(richEditControl.Document, SubDocument).CreateRange(pos, StartOfPara - EndOfNPara)
            richEditControl.Document.Selection = rng2
            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                Call CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If
        richEditControl.ScrollToCaret()
        Return True

    End Function

    ''' <summary>
    ''' Like SelectNextParagraph, but the span starts at the beginning of the paragraph containing
    ''' the selection start, so it covers the current paragraph plus the ones after it,
    ''' TotalParagraphs in all. StartOfSearch holds the span start and StartOfPara its end. Always
    ''' returns True.
    ''' </summary>
    Private Function SelectNextParagraphs(ByVal CommandName As String, ByRef TotalParagraphs As Integer, ByVal BeginningFlag As Boolean)
        Dim searchDirection As SearchDirection
        Dim document As Document
        Dim findPattern As Regex
        Dim multiOptions As SearchOptions
        Dim patternPlusPunc As String
        Dim searchLength As Integer
        Dim rng As DocumentRange
        Dim regexSearchResult As IRegexSearchResult
        Dim searchStart As Integer
        Dim TotalLength As Integer
        Dim StartOfPara As Integer = 0
        Dim EndOfPara As Integer = 0
        Dim CountOfParas As Integer = 0
        Dim FirstLength As Integer = 0
        Dim rng2 As DocumentRange
        Dim regexSearchResult2 As IRegexSearchResult
        Dim StartOfSearch As Integer = 0
        Dim StartOfNPara As Integer = 0
        Dim rngStart As Integer
        Dim alsoStart As Integer
        Dim FirstTime As Boolean = True

        'Criteria for patternPlusPunc
        '1 - Carriage return linefeed
        '2 - vertical tab
        '5 - return
        '6 - newline
        patternPlusPunc = "\r\n|\v|\r|\n"

        document = richEditControl.Document

        searchDirection = SearchDirection.Backward

        multiOptions = SearchOptions.None

        findPattern = New Regex(patternPlusPunc, RegexOptions.RightToLeft)
        ' Right-to-left search over 0 to the selection start finds the nearest preceding break;
        ' StartOfSearch lands just past it, or at 0.
        TotalLength = document.Selection.Start.ToInt
        rng2 = DirectCast(document, SubDocument).CreateRange(0, TotalLength)
        regexSearchResult2 = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng2)
        If regexSearchResult2.FindNext() Then
            StartOfSearch = regexSearchResult2.Match.Position.ToInt
            StartOfSearch = StartOfSearch + regexSearchResult2.Match.Length
        Else
            StartOfSearch = 0
        End If

        document = richEditControl.Document

        searchDirection = SearchDirection.Forward

        multiOptions = SearchOptions.None

        ' Forward search from StartOfSearch, so the current paragraph's own closing break is the
        ' first match.
        findPattern = New Regex(patternPlusPunc)
        rngStart = StartOfSearch
        searchLength = DirectCast(document, SubDocument).Range.End.ToInt - rngStart
        rng = DirectCast(document, SubDocument).CreateRange(rngStart, searchLength)


        regexSearchResult = DirectCast(richEditControl.Document, SubDocument).StartSearch(findPattern, rng)
        alsoStart = rngStart
        FirstTime = True
        ' Unlike SelectNextParagraph, CountOfParas starts at 0 and every break counts, so the
        ' first break already closes one paragraph. Example: "A\rB\rC\rD" with the caret at 2 and
        ' TotalParagraphs 2: StartOfSearch is 2, the break at 3 counts 1, the break at 5 counts 2
        ' and sets StartOfPara 6, giving "B\rC\r".
        Do
            If regexSearchResult.FindNext() Then
                EndOfPara = regexSearchResult.Match.Position.ToInt
                CountOfParas += 1
                If CountOfParas >= TotalParagraphs Then StartOfPara = regexSearchResult.Match.Position.ToInt + 1
                alsoStart = EndOfPara

            Else
                ' Out of breaks: the span ends at the document length and forcing the count ends
                ' the loop.
                StartOfPara = DirectCast(richEditControl.Document, SubDocument).Length
                If CountOfParas < 0 Then
                    StartOfSearch = DirectCast(richEditControl.Document, SubDocument).Length
                End If
                CountOfParas = TotalParagraphs
            End If
        Loop While CountOfParas < TotalParagraphs
        'Set the selection


        If CommandName = "goto" Then
            ' goto mirrors SelectNextParagraph: the span start, or the end stepped back one onto
            ' the last break unless it is the document length or the document is empty.
            If BeginningFlag = True Then
                Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfSearch)
                richEditControl.Document.CaretPosition = pos
            Else
                If StartOfPara = DirectCast(richEditControl.Document, SubDocument).Length Or DirectCast(richEditControl.Document, SubDocument).Length = 0 Then
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara)
                    richEditControl.Document.CaretPosition = pos
                Else
                    Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfPara - 1)
                    richEditControl.Document.CaretPosition = pos
                End If
            End If
        Else
            ' Other commands select StartOfSearch to StartOfPara and pass it on, without a status
            ' message.
            Dim pos As DocumentPosition = DirectCast(richEditControl.Document, SubDocument).CreatePosition(StartOfSearch)
            richEditControl.Document.CaretPosition = pos
            Dim rng3 As DocumentRange = DirectCast(richEditControl.Document, SubDocument).CreateRange(pos, StartOfPara - StartOfSearch)
            richEditControl.Document.Selection = rng3
            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                Call CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If
        End If
        ' Scrolls for every command; the return value is always True.
        richEditControl.ScrollToCaret()
        Return True

    End Function


#End Region

#End Region

#End Region
End Class
