' Dictation and voice editing through Form1's recognizer, and the grammar files that
' Form1 loads. XMLGrammarSpellIt.xml and XMLGrammarTest.xml are loaded by FormSpellIt
' and FormSpeechCheck and are tested through those forms.
Public Class DictationTests
    Implements IDisposable

    Private ReadOnly ed As Form1 = UI.Editor
    Private ReadOnly rich As DevExpress.XtraRichEdit.RichEditControl
    ''' <summary>
    ''' Holds the ShowInitSpeech setting as it was before the test, so that Dispose can restore it
    ''' after DictationOn or the set-up dialog has cleared it.
    ''' </summary>
    Private ReadOnly showSetup As Boolean

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor empties the document and each
    ''' test starts from empty text.
    ''' </summary>
    Public Sub New()
        rich = UI.RichEdit(ed)
        showSetup = UI.Run(Function() JalleTix.My.Settings.ShowInitSpeech)
        UI.Run(Sub() rich.Document.Replace(rich.Document.Range, ""))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' If a test leaves dictation on, the next test's DictationOn would turn it off with its
        ' click and fail its assertion, so dictation is turned off here.
        If UI.Run(Function() ed.BarButtonItemDictation.Down) Then ClickDictation()
        UI.Run(Sub()
                   JalleTix.My.Settings.ShowInitSpeech = showSetup
                   rich.Document.Replace(rich.Document.Range, "")
                   rich.Modified = False
               End Sub)
    End Sub

    Private Sub ClickDictation()
        UI.Run(Sub() ed.BarButtonItemDictation.PerformClick())
    End Sub

    ' The Dictation button as a user works it: on first use it shows the set-up dialog, whose
    ' "Do not show this again" box is ticked before it is closed, and a second click turns it on.
    Private Sub DictationOn()
        If UI.Run(Function() JalleTix.My.Settings.ShowInitSpeech) Then
            UI.WhenShown(Of FormSpeechSetup)(Sub(f)
                                                 f.CheckEditDoNotShow.Checked = True
                                                 f.ButtonClose.PerformClick()
                                             End Sub)
            ClickDictation()
        End If
        ClickDictation()
        ' The button's Down state is the only sign of dictation being on that this helper checks.
        Assert.True(UI.Run(Function() ed.BarButtonItemDictation.Down))
    End Sub

    ' Each line is one utterance to the editor's recognizer (heard only while the window is active).
    Private Sub Say(ByVal ParamArray lines() As String)
        For Each line In lines
            ' EmulateRecognize raises the recognizer's events before it returns, so the editor has
            ' handled each phrase before the next line is said or an assertion reads the document.
            UI.Run(Sub() ed.recognizer.EmulateRecognize(line))
        Next
    End Sub

    ''' <summary>
    ''' Replaces the whole text, then selects length characters from start; with the default length
    ''' of 0 this only places the caret. For example, Doc("one Two three", 4, 3) selects "Two".
    ''' </summary>
    Private Sub Doc(ByVal text As String, ByVal start As Integer, Optional ByVal length As Integer = 0)
        UI.Run(Sub()
                   rich.Document.Replace(rich.Document.Range, text)
                   rich.Document.Selection = rich.Document.CreateRange(start, length)
               End Sub)
    End Sub

    Private Function Text() As String
        ' Line breaks are reduced to vbLf, so the expected strings can write paragraph ends as
        ' vbLf.
        Return UI.Run(Function() rich.Document.GetText(rich.Document.Range).Replace(vbCrLf, vbLf))
    End Function

    Private Function Selected() As String
        Return UI.Run(Function() rich.Document.GetText(rich.Document.Selection).Replace(vbCrLf, vbLf))
    End Function

    Private Function Caret() As Integer
        Return UI.Run(Function() rich.Document.CaretPosition.ToInt)
    End Function

    Private Function Status() As String
        Return UI.Run(Function() CStr(ed.BarEditItemSpeechInfo.EditValue))
    End Function

    Private Function Font() As Drawing.Font
        Return UI.Run(Function() CType(UI.Field(rich, "Box"), RichTextBox).SelectionFont)
    End Function

    <Fact>
    Public Sub DictationButtonShowsTheSetupFirstThenTurnsListeningOnAndOff()
        ' The setting is forced on so that the first click shows the set-up dialog, however an
        ' earlier test left it.
        UI.Run(Sub() JalleTix.My.Settings.ShowInitSpeech = True)
        Dim shown = False
        UI.WhenShown(Of FormSpeechSetup)(Sub(f)
                                             shown = True
                                             f.CheckEditDoNotShow.Checked = True
                                             f.ButtonClose.PerformClick()
                                         End Sub)
        ClickDictation()
        Assert.True(shown)
        ' The click that shows the dialog does not turn dictation on, and ticking "Do not show
        ' this again" clears the setting.
        Assert.False(UI.Run(Function() ed.BarButtonItemDictation.Down))
        Assert.False(UI.Run(Function() JalleTix.My.Settings.ShowInitSpeech))
        Say("not heard")
        Assert.Equal("", Text())
        ClickDictation()
        Assert.Equal("Dictation is on. Listening...", Status())
        Say("hello")
        Assert.Equal("Hello", Text())
        ' Dictation is heard at the recognizer's 0.7 confidence, shown here as 70; "bold that"
        ' matches a rule grammar and is shown at 90.
        Assert.Equal(70, CInt(UI.Run(Function() ed.BarEditItemConfidence.EditValue)))
        Say("bold that")
        Assert.Equal(90, CInt(UI.Run(Function() ed.BarEditItemConfidence.EditValue)))
        ClickDictation()
        Assert.Equal("Dictation is off.", Status())
        Say("not heard")
        Assert.Equal("Hello", Text())
    End Sub

    <Fact>
    Public Sub FreeDictationSpacesCapitalisesAttachesPunctuationAndCurlsQuotes()
        DictationOn()
        Say("hello world", "!", "again here", ",", "say ""hi"" now")
        ' The first word is capitalised at the start of the document and after "!", but not after
        ' ","; punctuation attaches with no space before it, and straight quotes become curly ones
        ' (ChrW 8220 and 8221).
        Assert.Equal("Hello world! Again here, say " & ChrW(8220) & "hi" & ChrW(8221) & " now", Text())
        ' over a selection the phrase replaces it, taking its capital and no space
        Doc("one Two three", 4, 3)
        Say("four")
        Assert.Equal("one Four three", Text())
        ' "Four" replaces "Two" at 4, so the caret ends at 4 + 4 = 8.
        Assert.Equal(8, Caret())
    End Sub

    <Fact>
    Public Sub CommandsGrammarReachesTheEditingCommands()
        DictationOn()
        Doc("Alpha beta gamma", 6, 4)
        Say("bold that", "italicize that")
        Assert.True(Font().Bold AndAlso Font().Italic)
        Say("uppercase that", "quote that")
        Assert.Equal("Alpha " & ChrW(8220) & "BETA" & ChrW(8221) & " gamma", Text())
        ' Alpha and a space take 6 characters, and the opening quote, BETA and the closing quote
        ' take 6 more, so the caret stands after the closing quote at 12.
        Assert.Equal(12, Caret())
        ' Selects the quoted word with both of its quotes, 6 characters from 6, so that cut and
        ' paste move the whole of it.
        Doc(Text(), 6, 6)
        Say("cut that")
        Assert.Equal("Alpha  gamma", Text())
        Say("paste that")
        Assert.Equal("Alpha " & ChrW(8220) & "BETA" & ChrW(8221) & " gamma", Text())
        Say("undo")
        Assert.Equal("Alpha  gamma", Text())
        Say("deselect that")
        ' A phrase that no grammar or command accepts is answered with a question in the status
        ' bar and leaves the text unchanged.
        Assert.Equal("Did you say ""deselect that?""", Status())
        Say("new paragraph", "center that")
        Assert.Equal("Alpha " & vbLf & " gamma", Text())
        Assert.Equal(HorizontalAlignment.Center, UI.Run(Function() CType(UI.Field(rich, "Box"), RichTextBox).SelectionAlignment))
        UI.Answer("No")
        Say("close document")
        Assert.Equal("", Text())
        Assert.StartsWith("Save Document", UI.Messages.Last)
    End Sub

    <Fact>
    Public Sub SelectGrammarActsOnThisLastAndNextUnit()
        DictationOn()
        ' Position 9 is inside "three" (8 to 13), so "this word" is "three" and "next" and
        ' "previous" step from it.
        Doc("one two three four five", 9)
        Say("select this word")
        Assert.Equal("three", Selected())
        Say("select next word")
        Assert.Equal("four", Selected())
        Say("select the previous word")
        Assert.Equal("three", Selected())
        Say("cap this word", "all caps next word")
        Assert.Equal("one two Three FOUR five", Text())
        Say("delete last word")
        Assert.Equal("one two FOUR five", Text())
        Say("select next character")
        Assert.Equal("F", Selected())
        Say("no caps all")
        Assert.Equal("one two four five", Text())
    End Sub

    ' A count runs from the word at the caret and stops at the document's ends.
    <Fact>
    Public Sub SelectNumberGrammarTakesCountedRangesUpToTheDocumentEnds()
        DictationOn()
        Doc("one two three four five", 23)
        Say("select last 2 words")
        Assert.Equal("four five", Selected())
        Say("cap the last three words")
        Assert.Equal("one two Three four five", Text())
        ' Only five words lie before the caret, so a count of 9 stops at the start of the document
        ' and takes all of it.
        Say("select last 9 words")
        Assert.Equal("one two Three four five", Selected())
        ' From the start, four characters are "one " with its space, which leaves "two Three four
        ' five".
        Say("go to start of document", "delete next 4 characters")
        Assert.Equal("two Three four five", Text())
        Say("go to end of document", "select next 20 characters")
        ' At the end of the document there is nothing after the caret, so a forward count selects
        ' nothing.
        Assert.Equal("", Selected())
        Say("delete last 4 characters")
        Assert.Equal("two Three four", Text())
        Say("delete")
        ' A bare "delete" with nothing selected leaves the text as it is.
        Assert.Equal("two Three four", Text())
        ' blank lines at the top end a backward count there
        Doc(vbLf & vbLf & "one two", 9)
        Say("select last 3 words")
        Assert.Equal(vbLf & vbLf & "one two", Selected())
        Doc(vbLf & vbLf, 2)
        Say("select last word")
        Assert.Equal(vbLf, Selected())
    End Sub

    ' "select <words>" takes the match nearest the caret; "that" is the phrase dictated last.
    <Fact>
    Public Sub SpokenWordsAreFoundNearestTheCaret()
        DictationOn()
        Doc("cat dog cat dog cat", 12)
        Say("select cat")
        ' Words lie at cat 0, dog 4, cat 8, dog 12 and cat 16; with the caret at 12 the nearest
        ' cat found is the one at 8.
        Assert.Equal(8, UI.Run(Function() rich.Document.Selection.Start.ToInt))
        Say("select dog")
        Assert.Equal(12, UI.Run(Function() rich.Document.Selection.Start.ToInt))
        Say("go to cat")
        Assert.Equal(16, Caret())
        Say("delete the word dog")
        ' Only the dog at 12, nearest the caret, is removed, while the one at 4 stays.
        Assert.Equal("cat dog cat cat", Text())
        Say("select bird")
        Assert.Equal("Did you say ""select bird?""", Status())
        Say("select .")
        Assert.Equal("Did you say ""select .?""", Status())
        Doc("alpha", 5)
        ' "that" is the phrase dictated last, so deleting it removes "zebra crossing" and leaves
        ' the earlier "alpha".
        Say("zebra crossing", "delete that")
        Assert.Equal("alpha", Text())
        Say("zebra crossing", "all caps that")
        Assert.Equal("alpha ZEBRA CROSSING", Text())
    End Sub

    <Fact>
    Public Sub SentenceAndParagraphBoundsHoldAtTheDocumentEnds()
        DictationOn()
        Doc("First one. Second two. Third three", 0)
        Say("select last sentence")
        ' With the caret at 0 there is no sentence before it, so the selection is empty rather
        ' than wrapping.
        Assert.Equal("", Selected())
        Say("select this sentence")
        Assert.Equal("First one.", Selected())
        Say("go to end of document", "select next sentence")
        Assert.Equal("", Selected())
        Say("select this sentence")
        Assert.Equal("Third three", Selected())
        Say("select last 2 sentences")
        ' Counting back two sentences from the end takes the last sentence, which has no end
        ' punctuation, together with the one before it.
        Assert.Equal("Second two. Third three", Selected())
        Doc(vbLf & "First one.", 3)
        Say("select last sentence")
        ' The caret is inside the first sentence, after a line break, so there is no earlier
        ' sentence to select.
        Assert.Equal("", Selected())
        Doc("para one" & vbLf & "para two" & vbLf & "para three", 0)
        Say("select last paragraph")
        Assert.Equal("", Selected())
        Say("select this paragraph")
        ' A paragraph that is followed by another one is selected together with its line break;
        ' the last one ("para three") has none.
        Assert.Equal("para one" & vbLf, Selected())
        Say("go to the bottom", "select next paragraph")
        Assert.Equal("", Selected())
        Say("select this paragraph")
        Assert.Equal("para three", Selected())
        Say("go to end of last paragraph")
        ' "para one" plus its break takes 9 characters and "para two" 8 more, so the end of the
        ' paragraph before the caret's is 17, before its line break.
        Assert.Equal(17, Caret())
    End Sub

    <Fact>
    Public Sub GoToGrammarMovesToLinesWordsAndTheDocumentEnds()
        DictationOn()
        ' Line two runs from 9 to 17 and line three from 18 to 28, after the breaks at 8 and 17;
        ' the caret at 12 is in line two.
        Doc("line one" & vbLf & "line two" & vbLf & "line three", 12)
        Say("go to end of line")
        Assert.Equal(17, Caret())
        Say("go to start of line")
        Assert.Equal(9, Caret())
        Say("go to next line")
        Assert.Equal(18, Caret())
        Say("go to end of this word")
        ' After "go to next line" the caret is at 18, and "line" runs from 18 to 22, so the end of
        ' the word is 22.
        Assert.Equal(22, Caret())
        Say("go to start of document")
        Assert.Equal(0, Caret())
        Say("go to next character")
        Assert.Equal(1, Caret())
        Say("go to end of document")
        Assert.Equal(28, Caret())
        ' a phrase the grammar does not know goes to the free-form parser
        Say("go to the word two")
        ' "two" in "line two" starts at 9 + 5 = 14.
        Assert.Equal(14, Caret())
    End Sub

    <Fact>
    Public Sub GoToNumberGrammarMovesByCountsAndScrolls()
        DictationOn()
        ' Words start at one 0, two 4, three 8, four 14, five 19 and six 24, and the text is 27
        ' long; the caret at 10 is in "three".
        Doc("one two three four five six", 10)
        Say("move forward 2 words")
        ' Moving forward two words ends at the end of "four", 14 + 4 = 18; moving back three word
        ' starts from there reaches "two" at 4.
        Assert.Equal(18, Caret())
        Say("move back 3 words")
        Assert.Equal(4, Caret())
        Say("go ahead three characters")
        Assert.Equal(7, Caret())
        Say("caret left 3")
        Assert.Equal(4, Caret())
        Say("caret right")
        ' Without a count the caret moves one character, from 4 to 5.
        Assert.Equal(5, Caret())
        Say("caret down 2")
        ' The text is one line, so moving down goes to the end of the document at 27.
        Assert.Equal(27, Caret())
        Say("scroll to page 1")
        Assert.Equal(0, Caret())
    End Sub

    <Fact>
    Public Sub StopListeningPausesEverythingButStartListening()
        DictationOn()
        Say("stop listening", "hello", "select all")
        Assert.Equal("Dictation is paused. Say ""Start Listening"" to resume dictation.", Status())
        ' While paused, "hello" inserts nothing and "select all" selects nothing, so both strings
        ' are empty.
        Assert.Equal("", Text() & Selected())
        Say("start listening", "hello")
        Assert.Equal("Hello", Text())
    End Sub

    <Fact>
    Public Sub LowConfidenceIsHeldBackAndOkAcceptsItWhenAsked()
        Dim level = UI.Run(Function() ed.BarEditItemConfidenceLevel.EditValue)
        Dim ask = UI.Run(Function() JalleTix.My.Settings.AskIfLowConfidence)
        Try
            DictationOn()
            ' dictation is heard at 70, below this level
            UI.Run(Sub()
                       ed.BarEditItemConfidenceLevel.EditValue = 80
                       JalleTix.My.Settings.AskIfLowConfidence = False
                   End Sub)
            ' With asking off, a phrase below the level is dropped and only reported; "ok" is
            ' dictation at 70 as well, so it is dropped too and there is nothing for it to accept.
            Say("hello", "ok")
            Assert.Equal("", Text())
            Assert.Equal("Did you say ""ok?", Status())
            UI.Run(Sub() JalleTix.My.Settings.AskIfLowConfidence = True)
            Say("hello")
            ' With asking on, the phrase is held and shown with a prompt; only the following "ok"
            ' inserts it.
            Assert.Equal("Did you say ""hello?""  To accept, say ""OK""", Status())
            Assert.Equal("", Text())
            Say("ok")
            Assert.Equal("Hello", Text())
        Finally
            UI.Run(Sub()
                       ed.BarEditItemConfidenceLevel.EditValue = level
                       JalleTix.My.Settings.AskIfLowConfidence = ask
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub BlockStoresTheLastPhraseOnceUndoesItAndHoldsItBack()
        Dim file = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/JalleTix/blocklist.txt"
        ' The block list file and the list's count are kept so the Finally block can return both
        ' to how they were.
        Dim before = IO.File.ReadAllText(file)
        Dim count = UI.Run(Function() UI.Launch.BlockList.Count)
        Try
            DictationOn()
            Doc("Start", 5)
            Say("zorblax quimble", "block")
            ' "block" undoes the phrase just dictated, so the document is back to "Start".
            Assert.Equal("Start", Text())
            Assert.Equal("""zorblax quimble"" is now blocked. You can edit the Block List in the Options window.", Status())
            Say("zorblax frobnitz", "block")
            ' Skip(count) compares only the entries this test added; "zorblax" is stored once, so
            ' the second block adds only "frobnitz".
            Assert.Equal({"zorblax", "quimble", "frobnitz"}, UI.Run(Function() UI.Launch.BlockList.Cast(Of String).Skip(count).ToArray))
            Assert.Contains("frobnitz", IO.File.ReadAllText(file))
            Say("quimble zorblax")
            Assert.Equal("Start", Text())
            ' A phrase made of blocked words is held back with a prompt instead of being inserted,
            ' until "ok" accepts it.
            Assert.Equal("Blocked words: ""quimble zorblax""  To accept, say ""OK""", Status())
            Say("ok")
            Assert.Equal("Start quimble zorblax", Text())
        Finally
            UI.Run(Sub()
                       ' The entry at position count + 1 is removed until the count is back to its
                       ' old value, which takes off only the entries added by this test.
                       While UI.Launch.BlockList.Count > count
                           UI.Launch.BlockList.Remove(count + 1)
                       End While
                   End Sub)
            IO.File.WriteAllText(file, before)
        End Try
    End Sub

    <Fact>
    Public Sub TypingGrammarTypesLettersOnlyInTypingMode()
        DictationOn()
        Doc("x", 1)
        Say("start typing", "capital a", "bravo", "number 3", "stop typing", "bravo")
        ' In typing mode "capital a" gives "A", "bravo" gives "b" and "number 3" gives "3", with
        ' no spaces; after "stop typing", "bravo" is dictated as a word after a space.
        Assert.Equal("xAb3 bravo", Text())
    End Sub

End Class
