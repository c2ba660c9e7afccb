' Voice-command editing for the rich edit control: the Selection methods search backward with
' regular expressions from the current selection to mark a number of characters or words, then
' move the caret there or select the span and pass it to DeleteSelection, CapSelection or
' CorrectSelection. Correction runs the selected text through emulated speech recognition, fills a
' popup with up to ten alternates from EmEventArgsCopy, and ParseCorrect later reads a spoken
' number from RecEventArgsCopy to replace the selection. A phrase popup lists tab-separated
' entries from FormLaunch.PhraseList under bold titles and filters them by search words.
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Globalization

Imports DevExpress.Utils
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.API.Native

Imports NHunspell
Imports DevExpress.XtraGrid


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm



#Region " Selection  "

    ''' <summary>
    ''' This is used to select last/next characters(n)
    ''' </summary>
    Private Function SelectLastCharacters(ByVal CommandName As String, ByRef TotalCharacters As Integer)
        'select last/next characters(n)

        Dim CharStart As Integer, PrevLoc As Integer = 0

        ' Counts backward one character per iteration from the selection end until TotalCharacters
        ' are counted, then selects from CharStart up to SearchLength, which is the old selection
        ' end.
        Dim SearchString As String = "\s"
        Dim CharCount As Integer = 0

        Dim DocRange As DocumentRange
        Dim CharIdx As Integer = 0

        Dim SearchLength As Integer = 0
        Dim DocLen As Integer = 0

        Dim oDocument As Document

        oDocument = Me.richEditControl.Document

        Dim newSearchToTop As SearchDirection = SearchDirection.Backward

        Dim SearchOptions As SearchOptions = SearchOptions.None

        ' Any single character matches, so each right-to-left search returns the character just
        ' before SelStart.
        SearchString = "\s|\w|\W"

        Dim newSearchRegex As New Regex(SearchString, RegexOptions.RightToLeft)

        Dim OldStart = oDocument.Selection.End.ToInt()
        Dim SelStart = oDocument.Selection.End.ToInt()

        Do
            ' The range covers positions 0 up to SelStart, so each search skips the characters
            ' already counted.
            DocRange = oDocument.CreateRange(0, SelStart)

            Dim myregex = Me.richEditControl.Document.StartSearch(newSearchRegex, DocRange)

            If myregex.FindNext() Then
                PrevLoc = myregex.Match.Position.ToInt
                If CharCount = 0 Then
                    ' On the first match, PrevLoc + 1 is the old selection end, and it becomes the
                    ' far end of the span.
                    SearchLength = PrevLoc + 1
                    CharStart = myregex.Match.Position.ToInt
                    CharCount = CharCount + 1
                Else
                    'score the match
                    CharCount = CharCount + 1
                    ' Example: with the selection ending at 10 and TotalCharacters 3, the matches
                    ' are at 9, 8 and 7, so CharStart is 7 and positions 7 to 9 are selected.
                    If CharCount >= TotalCharacters Then
                        CharStart = myregex.Match.Position.ToInt

                    End If
                End If

                ' At position 0 SelStart is left unchanged, so later passes find the same
                ' character and only raise the count, which keeps CharStart at the document start.
                If myregex.Match.Position.ToInt > 0 Then
                    SelStart = myregex.Match.Position.ToInt
                End If

            Else
                ' With no match, which happens when SelStart is 0 and the range is empty, the loop
                ' ends with CharStart 0.
                CharStart = 0
                CharCount = TotalCharacters
            End If

        Loop While CharCount < TotalCharacters

        If CommandName = "goto" Then
            Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
            Me.richEditControl.Document.CaretPosition = thePos

        Else

            Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
            Me.richEditControl.Document.CaretPosition = thePos

            ' The length is SearchLength - CharStart, so the span runs from the counted start to
            ' the old selection end.
            Dim docSelRange As DocumentRange = Me.richEditControl.Document.CreateRange(thePos, SearchLength - CharStart)
            Me.richEditControl.Document.Selection = docSelRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If

        End If

        Me.richEditControl.ScrollToCaret()


        Return True

    End Function

    ''' <summary>
    ''' This is used to select last/next word
    ''' </summary>
    Private Function SelectLastWord(ByVal CommandName As String, ByRef TotalWords As Integer, ByVal BeginningFlag As Boolean)
        'select last/next word

        Dim FirstStart, CharStart As Integer, PrevLoc As Integer = 0

        Dim SearchString As String = "\s"

        ' Starts at -1 so that the first whitespace found only fixes FirstStart, the end of the
        ' span, and is not counted as a word.
        Dim WordCount As Integer = -1

        Dim DocRange As DocumentRange
        Dim CharIdx As Integer = 0

        Dim SearchLength As Integer = 0

        Dim DocLen As Integer = 0

        Dim oDocument As Document

        oDocument = Me.richEditControl.Document

        Dim newSearchToTop As SearchDirection = SearchDirection.Backward

        Dim SearchOptions As SearchOptions = SearchOptions.None


        SearchString = "\s"

        Dim newSearchRegex As New Regex(SearchString, RegexOptions.RightToLeft)


        ' The search starts from the selection start, so the span is built from the whitespace
        ' nearest before the selection.
        Dim OldStart = oDocument.Selection.Start.ToInt()
        Dim SelStart = oDocument.Selection.Start.ToInt()

        Do

            DocRange = oDocument.CreateRange(0, SelStart)

            Dim myregex = Me.richEditControl.Document.StartSearch(newSearchRegex, DocRange)

            ' OldStart keeps the position this pass searched from, so the gap to the next
            ' whitespace can be measured.
            OldStart = SelStart

            If myregex.FindNext() Then
                ' A word is counted only when the gap between two whitespace matches is more than
                ' 1, so runs of spaces add nothing. Example: in "one two three" with the selection
                ' starting at 13, the first match is the space at 7, giving FirstStart 7; the next
                ' match is the space at 3, with a gap of 4, so for one word CharStart is 4 and
                ' "two" is selected.
                PrevLoc = myregex.Match.Position.ToInt
                If WordCount < 0 Then
                    FirstStart = PrevLoc
                    WordCount = WordCount + 1
                Else
                    'score the match
                    If OldStart - PrevLoc > 1 Then
                        WordCount = WordCount + 1
                        If WordCount >= TotalWords Then
                            CharStart = myregex.Match.Position.ToInt + 1
                        End If
                    End If
                End If
                ' A match at position 0 with an adjacent start ends the loop at the document
                ' start.
                If myregex.Match.Position.ToInt > 0 Then
                    SelStart = myregex.Match.Position.ToInt
                ElseIf OldStart - PrevLoc <= 1 Then
                    CharStart = 0
                    WordCount = TotalWords
                End If

            Else
                ' With no whitespace before SelStart, the span reaches back to the document start.
                CharStart = 0
                WordCount = TotalWords
            End If

        Loop While WordCount < TotalWords

        If CommandName = "goto" Then
            'move the caret
            'set the caret to last selected word/end of selection
            If TotalWords = 1 And BeginningFlag = False Then
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(FirstStart)
                Me.richEditControl.Document.CaretPosition = thePos
            Else
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
                Me.richEditControl.Document.CaretPosition = thePos
            End If

        Else

            'create a selection
            Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
            Me.richEditControl.Document.CaretPosition = thePos

            ' The selection runs from the start of the earliest counted word up to the whitespace
            ' at FirstStart.
            Dim docSelRange As DocumentRange = Me.richEditControl.Document.CreateRange(thePos, FirstStart - CharStart)
            Me.richEditControl.Document.Selection = docSelRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If

        End If


        Me.richEditControl.ScrollToCaret()

        Return True

    End Function


    ''' <summary>
    ''' This is used to select last/next words
    ''' </summary>
    Private Function SelectLastWords(ByVal CommandName As String, ByRef TotalWords As Integer, ByVal BeginningFlag As Boolean)
        'select last/next words

        Dim CharStart As Integer = 0

        Dim WordCount As Integer = 0

        Dim SearchString As String = "\s"

        Dim DocRange As DocumentRange
        Dim CharIdx As Integer = 0

        Dim SearchLength As Integer = 0
        Dim SelStart As Integer

        Dim oDocument As Document

        oDocument = Me.richEditControl.Document

        'First, get the end of the word

        Dim newSearchTo As SearchDirection = SearchDirection.Forward
        Dim SearchOptions As SearchOptions = SearchOptions.None

        SearchString = "\s"
        ' Forward search first: the first whitespace at or after the selection end marks the end
        ' of the word the caret is in.
        Dim newSearchRegex As New Regex(SearchString)

        Dim LastSelection As Integer = oDocument.Selection.End.ToInt()

        ' The search range runs from the selection end to the end of the document.
        SearchLength = oDocument.Range.End.ToInt() - LastSelection

        Dim DocSearchRange As DocumentRange = oDocument.CreateRange(LastSelection, SearchLength)

        Dim newSearchResult As IRegexSearchResult = Me.richEditControl.Document.StartSearch(newSearchRegex, DocSearchRange)

        Dim FirstStart As Integer
        If newSearchResult.FindNext() Then
            FirstStart = newSearchResult.Match.Position.ToInt
        Else
            ' If no whitespace follows, the span ends at the document length.
            FirstStart = Me.richEditControl.Document.Length
        End If

        oDocument = Me.richEditControl.Document

        'Now get the beginning of the word.
        newSearchTo = SearchDirection.Backward
        SearchString = "\s"
        newSearchRegex = New Regex(SearchString, RegexOptions.RightToLeft)

        Dim DocLen As Integer = 0
        ' Unlike SelectLastWord, counting starts at 0 from FirstStart, so the word that contains
        ' the caret counts as the first word.
        Dim OldStart = FirstStart
        SelStart = FirstStart

        Dim PrevLoc As Integer = 0

        Do

            DocRange = oDocument.CreateRange(0, SelStart)

            Dim myregex = Me.richEditControl.Document.StartSearch(newSearchRegex, DocRange)

            OldStart = SelStart

            If myregex.FindNext() Then
                PrevLoc = myregex.Match.Position.ToInt
                ' Example: in "one two three" with the caret at 10, FirstStart is 13; the space at
                ' 7 (gap 6) counts word 1 and the space at 3 (gap 4) counts word 2, so two words
                ' give CharStart 4 and select "two three".
                If OldStart - PrevLoc > 1 Then
                    WordCount = WordCount + 1
                    If WordCount >= TotalWords Then
                        CharStart = myregex.Match.Position.ToInt + 1
                    End If
                End If
                If myregex.Match.Position.ToInt > 0 Then
                    SelStart = myregex.Match.Position.ToInt
                ElseIf OldStart - PrevLoc <= 1 Then
                    ' The loop stops at the document start when the match at 0 is next to the last
                    ' position searched.
                    CharStart = 0
                    WordCount = TotalWords
                End If
            Else
                ' If there is no earlier whitespace, the first word of the document is included
                ' from position 0.
                CharStart = 0
                WordCount = TotalWords
            End If

        Loop While WordCount < TotalWords

        If CommandName = "goto" Then
            'move the caret
            'set the caret to last selected word/end of selection

            If TotalWords = 1 And BeginningFlag = False Then
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(FirstStart)
                Me.richEditControl.Document.CaretPosition = thePos
            Else
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
                Me.richEditControl.Document.CaretPosition = thePos
            End If

        Else

            Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(CharStart)
            Me.richEditControl.Document.CaretPosition = thePos

            ' The selection length is FirstStart - CharStart, so the span ends at the end of the
            ' current word.
            Dim docSelRange As DocumentRange = Me.richEditControl.Document.CreateRange(thePos, FirstStart - CharStart)
            Me.richEditControl.Document.Selection = docSelRange

            If CommandName = "delete" Then
                DeleteSelection()
            ElseIf InStr(CommandName, "cap") Then
                CapSelection(CommandName)
            ElseIf CommandName = "correct" Then
                CorrectSelection()
            End If

        End If


        Me.richEditControl.ScrollToCaret()

        Return True

    End Function

    ''' <summary>
    ''' This is used to delete next/previous character
    ''' </summary>
    Private Function DeleteText(ByVal CommandName As String)
        'delete next/previous character
        If Me.richEditControl.Document.Selection.Length > 0 Then
            ' A non-empty selection is deleted as a whole instead of a single character.
            DeleteSelection()
        Else
            Dim deleteCommand As BackSpaceKeyCommand
            ' Forward delete: moves right one character and backspaces over it.
            Dim nextCharacterCommand = New NextCharacterCommand(Me.richEditControl)

            Dim caretBefore As Integer = Me.richEditControl.Document.CaretPosition.ToInt()
            nextCharacterCommand.Execute()
            ' Deletes only if the caret actually moved, so nothing happens at the document end.
            If Me.richEditControl.Document.CaretPosition.ToInt() > caretBefore Then
                deleteCommand = New BackSpaceKeyCommand(Me.richEditControl)
                deleteCommand.Execute()
            End If
        End If
        Me.richEditControl.ScrollToCaret()
        Return True
    End Function

    'select all the document
    ''' <summary>
    ''' This is used to select all the document
    ''' </summary>
    Private Function SelectAllText(ByVal CommandName As String, ByVal BeginningFlag As Boolean)

        ' An empty document is left alone, and the caret is not scrolled.
        If Me.richEditControl.Document.Length > 0 Then

            If CommandName = "goto" Then

                ' The beginning flag puts the caret at position 0; otherwise it goes to the
                ' document length.
                If BeginningFlag = True Then
                    Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(0)
                    Me.richEditControl.Document.CaretPosition = thePos
                Else
                    Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(Me.richEditControl.Document.Length)
                    Me.richEditControl.Document.CaretPosition = thePos
                End If

            Else
                ' All other commands act on the whole document through the same helpers as the
                ' word and character commands.
                Me.richEditControl.Document.SelectAll()

                If CommandName = "delete" Then

                    DeleteSelection()
                ElseIf InStr(CommandName, "cap") Then

                    CapSelection(CommandName)

                ElseIf CommandName = "correct" Then
                    CorrectSelection()
                End If
            End If


            Me.richEditControl.ScrollToCaret()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Used to go to selected words
    ''' </summary>
    Private Function GoToSelection(ByVal CommandName As String, ByVal BeginningFlag As Boolean)
        'go to selction

        Dim oDocument As Document

        oDocument = Me.richEditControl.Document

        ' The beginning flag puts the caret on the lower selection boundary; otherwise it goes on
        ' the higher one. When both are equal the caret stays at that position.
        If BeginningFlag = True Then
            If oDocument.Selection.End.ToInt > oDocument.Selection.Start.ToInt Then
                Dim LastSelection As Integer = oDocument.Selection.Start.ToInt()
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(LastSelection)
                Me.richEditControl.Document.CaretPosition = thePos
            Else
                Dim LastSelection As Integer = oDocument.Selection.End.ToInt()
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(LastSelection)
                Me.richEditControl.Document.CaretPosition = thePos
            End If

        Else
            If oDocument.Selection.End.ToInt > oDocument.Selection.Start.ToInt Then

                Dim LastSelection As Integer = oDocument.Selection.End.ToInt()
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(LastSelection)
                Me.richEditControl.Document.CaretPosition = thePos
            Else
                Dim LastSelection As Integer = oDocument.Selection.Start.ToInt()
                Dim thePos As DocumentPosition = Me.richEditControl.Document.CreatePosition(LastSelection)
                Me.richEditControl.Document.CaretPosition = thePos
            End If
        End If


        Me.richEditControl.ScrollToCaret()
        Return True
    End Function
#End Region


#Region " Correct "

    Private Sub CorrectSelection()

        ' Runs only for a non-empty selection, because the selected text is the input for
        ' recognition.
        If Me.richEditControl.Document.Selection.Length > 0 Then

            Dim textToCorrect As String = Me.richEditControl.Document.GetText(Me.richEditControl.Document.Selection)
            ' Recognition results come back through the SpeechRecognized and SpeechRejected
            ' handlers, which set or clear EmEventArgsCopy, and InitializeAlternates reads that
            ' field next.
            GetRecognizedText(textToCorrect)

            ' CorrectInProgress is set only when there are alternates to show; the popup's CloseUp
            ' handler and ParseCorrect clear it again.
            If InitializeAlternates() = True Then
                CorrectInProgress = True
                Dim re As System.Drawing.Rectangle = Me.richEditControl.GetBoundsFromPosition(Me.richEditControl.Document.Selection.Start)
                ' GetBoundsFromPosition returns the bounds in document units, so each side is
                ' converted to pixels with the control's horizontal or vertical DPI.
                Dim newR = New Rectangle(Units.DocumentsToPixels(re.Left, Me.richEditControl.DpiX),
                                         Units.DocumentsToPixels(re.Top, Me.richEditControl.DpiY),
                                         Units.DocumentsToPixels(re.Width, Me.richEditControl.DpiX),
                                         Units.DocumentsToPixels(re.Height, Me.richEditControl.DpiY))

                ' The screen point is built from the form and control positions plus the
                ' selection's pixel bounds, with fixed offsets of 8 and 20 pixels.
                Me.PopupMenuAlternates.ShowPopup(New Point(Me.Left + Me.richEditControl.Left + newR.Left + 8, Me.Top + Me.richEditControl.Top + newR.Top + 20))
            End If
        End If

    End Sub

    Private Function InitializeAlternates()
        Dim i As Integer = 1

        ' The menu is rebuilt from scratch on each correction, so items from an earlier correction
        ' do not stay.
        PopupMenuAlternates.ClearLinks()

        ' Returns False when the last recognition was rejected or none has happened, so
        ' CorrectSelection shows no popup.
        If IsNothing(EmEventArgsCopy) Then Return False

        If EmEventArgsCopy.Result.Alternates.Count <= 0 Then Return False

        i = 1
        ' Alternates fill the ten fixed bar items in order, and the first alternate goes to item
        ' 1. Alternates past the tenth match no Case and are not shown, while the spoken number n
        ' in ParseCorrect selects Alternates(n - 1).
        For Each alt In EmEventArgsCopy.Result.Alternates

            Select Case i

                Case 1
                    Me.BarStaticItemAlt1.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt1)

                Case 2
                    Me.BarStaticItemAlt2.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt2)

                Case 3
                    Me.BarStaticItemAlt3.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt3)

                Case 4
                    Me.BarStaticItemAlt4.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt4)
                Case 5

                    Me.BarStaticItemAlt5.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt5)
                Case 6
                    Me.BarStaticItemAlt6.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt6)
                Case 7
                    Me.BarStaticItemAlt7.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt7)
                Case 8
                    Me.BarStaticItemAlt8.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt8)
                Case 9
                    Me.BarStaticItemAlt9.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt9)
                Case 10
                    Me.BarStaticItemAlt10.Caption = alt.Text.ToString
                    Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAlt10)

            End Select

            i = i + 1

        Next

        ' The cancel item always goes last, after the alternates.
        Me.PopupMenuAlternates.AddItem(Me.BarStaticItemAltCancel)

        Return True

    End Function

    Private Sub ParseCorrect()

        Dim firstWord As String
        Dim cmd As String = ""
        Dim cmdNum As Integer = 0

        ' Reads the user's spoken command from RecEventArgsCopy, which is separate from the
        ' emulated result in EmEventArgsCopy that holds the alternates.
        If Me.RecEventArgsCopy.Result.Words.Count <= 0 Then Exit Sub

        firstWord = Trim(LCase(Me.RecEventArgsCopy.Result.Words(0).Text.ToString)) 'get first word only

        ' "cancel" closes the menu and ends correction without changing the text.
        If firstWord = "cancel" Then

            Me.PopupMenuAlternates.HidePopup()
            Me.CorrectInProgress = False
            Exit Sub
        End If


        ' When replacement word units are present, the last unit whose text is numeric wins; if
        ' none is numeric, the first recognized word is used instead.
        If RecEventArgsCopy.Result.ReplacementWordUnits.Count > 0 Then
            'get numeric value
            For Each wrd In RecEventArgsCopy.Result.ReplacementWordUnits
                If IsNumeric(wrd.Text.ToString) Then
                    cmd = wrd.Text.ToString
                End If
            Next

            If cmd = "" Then
                cmd = LCase(Me.RecEventArgsCopy.Result.Words(0).Text.ToString)  'get first word only
            End If

        Else
            cmd = LCase(Me.RecEventArgsCopy.Result.Words(0).Text.ToString) 'get first word only
        End If

        ' Digits are converted directly; the words one to ten map to 1 to 10, and any other word
        ' leaves cmdNum at 0.
        If IsNumeric(cmd) Then 'is a number
            cmdNum = CInt(cmd)

        Else

            Select Case cmd
                Case "one"
                    cmdNum = 1
                Case "two"
                    cmdNum = 2
                Case "three"
                    cmdNum = 3
                Case "four"
                    cmdNum = 4
                Case "five"
                    cmdNum = 5
                Case "six"
                    cmdNum = 6
                Case "seven"
                    cmdNum = 7
                Case "eight"
                    cmdNum = 8
                Case "nine"
                    cmdNum = 9
                Case "ten"
                    cmdNum = 10
            End Select

        End If

        ' Example: saying "three" gives cmdNum 3 and replaces the selection with Alternates(2). A
        ' number of 0 or one past the alternate count changes nothing, and the popup stays open.
        If cmdNum > 0 And cmdNum <= EmEventArgsCopy.Result.Alternates.Count Then

            Dim rng = Me.richEditControl.Document.Selection
            ' BeginUpdateDocument and EndUpdateDocument bracket the replacement and must be paired
            ' with the same SubDocument.
            Dim MyDocRange As SubDocument = rng.BeginUpdateDocument()
            Me.richEditControl.Document.Replace(Me.richEditControl.Document.Selection, EmEventArgsCopy.Result.Alternates(cmdNum - 1).Text.ToString)
            rng.EndUpdateDocument(MyDocRange)

            ' After the replacement the caret moves to the end of the new text.
            Me.richEditControl.Document.CaretPosition = Me.richEditControl.Document.Selection.End

            Me.PopupMenuAlternates.HidePopup()

            Me.CorrectInProgress = False

            ' Clears LastSpoken and plays a click to confirm that the correction was applied.
            Me.LastSpoken = ""

            PlayClick()


        End If

    End Sub

#End Region

#Region "Phrases"

    Private Sub PopupPhrases_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupPhrases.VisibleChanged

        ' The list is rebuilt each time the popup opens, which also clears any earlier search.
        If PopupPhrases.Visible = True Then
            ShowingPhrases = True
            InitPopupPhrases()
        Else
            ShowingPhrases = False

        End If

    End Sub


    Private Sub InitPopupPhrases()
        Dim PhrasesParts() As String

        Me.ListBoxPhrases.Items.Clear()
        Me.TextEditSearch.Text = ""

        Me.ListBoxPhrases.ItemHeight = 18

        ' Each entry needs at least one tab, because field 1 is always read. Field 0 says whether
        ' the entry is a title, and field 1 holds the text.
        For Each obj In FormLaunch.PhraseList
            PhrasesParts = obj.Split(ControlChars.Tab)

            ' Titles are matched case-insensitively on "title" anywhere in field 0 and shown in
            ' bold markup; phrases are indented four spaces, and empty ones are skipped.
            If LCase(PhrasesParts(0)).Contains("title") Then
                Me.ListBoxPhrases.Items.Add("<b>" + Trim(PhrasesParts(1)) + "</b>")
            ElseIf PhrasesParts(1) <> "" Then
                Me.ListBoxPhrases.Items.Add("    " + Trim(PhrasesParts(1)))

            End If
        Next

    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        SearchPhrases()

    End Sub

    Private Sub SearchPhrases()
        Dim PrintFlag As Boolean = True
        Dim SearchItems() As String
        Dim oldtitle As String
        Dim LastTitle As Boolean = False

        oldtitle = ""

        Me.ListBoxPhrases.Items.Clear()

        ' Split with no arguments breaks on whitespace, so each word is a separate filter. Empty
        ' search text yields one empty item, which every phrase contains, so all phrases are
        ' shown.
        SearchItems = TextEditSearch.Text.Split

        Dim PhrasesParts() As String

        For Each obj In FormLaunch.PhraseList
            PhrasesParts = obj.Split(ControlChars.Tab)
            ' Remembers the group's title and resets LastTitle, so that title is added once,
            ' before the group's first matching phrase.
            If LCase(PhrasesParts(0)).Contains("title") Then
                oldtitle = "<b>" + Trim(PhrasesParts(1)) + "</b>"
                LastTitle = False

            ElseIf PhrasesParts(1) <> "" Then
                PrintFlag = True
                For Each itm In SearchItems
                    ' A phrase is kept only if it contains every search word, ignoring case.
                    ' Example: "thank you" matches "Thank you very much" but not "Thanks a lot".
                    If LCase(PhrasesParts(1)).Contains(LCase(itm).ToString) = False Then
                        PrintFlag = False
                        Exit For
                    End If
                Next
                If PrintFlag = True Then
                    'print the title if it hasn't been printed
                    If LastTitle = False Then
                        ' A phrase matched before any title adds an empty row here, because
                        ' oldtitle is still "".
                        Me.ListBoxPhrases.Items.Add(oldtitle)
                        LastTitle = True
                    End If
                    Me.ListBoxPhrases.Items.Add("    " + Trim(PhrasesParts(1)))
                End If
            End If
        Next

    End Sub

    Private Sub ButtonClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ' Restores the full list and empties the search box.
        InitPopupPhrases()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.PopupPhrases.HidePopup()

    End Sub


#End Region


    Private Sub BarEditItemWhatCanISay_ShowingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemCancelEventArgs)

    End Sub

    Private Sub BarEditItemWhatCanISay_ShownEditor(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    Private Sub GetRecognizedText(ByVal input As String)

        ' Emulated recognition matches the text against the recognizer's grammars, ignoring case.
        Me.recognizetext.EmulateRecognize(input, CompareOptions.IgnoreCase)

    End Sub

    Private Sub recognizetext_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)

        ' Keeps the result so that InitializeAlternates can read its alternates.
        Me.EmEventArgsCopy = e

    End Sub

    Private Sub recognizetext_SpeechRejected(ByVal sender As Object, ByVal e As Speech.Recognition.SpeechRecognitionRejectedEventArgs)

        ' Clearing the field on rejection stops alternates from an earlier correction from being
        ' reused.
        Me.EmEventArgsCopy = Nothing

    End Sub

    Private Sub PopupMenuAlternates_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuAlternates.CloseUp

        ' Ends correction however the menu closes, including when the user clicks outside it.
        Me.CorrectInProgress = False

    End Sub

End Class
