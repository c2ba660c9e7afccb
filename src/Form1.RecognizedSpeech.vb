' Routes each speech recognition result for the rich-text editor form and turns it into a mode
' change, a filtered or blocked phrase, a parsed editing command, or inserted dictation.
' recognizer_SpeechRecognized decides the route and hands dictated text to EnterRecognizedText,
' which applies spacing and capitalization rules before it inserts or replaces text. State is
' shared across recognition events: RecEventArgsCopy keeps the latter result so a following "OK"
' can accept the earlier phrase, and WaitingForBlockedOK is set by BlockedFilter and used up by
' the next event. The block list is written to a text file and rebuilt as a grammar named
' "BlockedWords", so words on it are matched by that grammar and filtered out instead of typed.
' OpenSpellIt cancels recognition while its modal dialog is open and then restarts it.
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors.Controls
Imports NHunspell
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.IO

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Fields"
    ''' <summary>
    ''' When True, results from grammars named "spelling" or "typing" go to ParseTypingCommands, and
    ''' the "block" command is ignored.
    ''' </summary>
    Private NowTyping As Boolean
    ''' <summary>
    ''' Trimmed text of the last dictated insertion. The block command acts on it only when it is
    ''' non-empty, and command branches clear it so a later "block" cannot target a command phrase.
    ''' </summary>
    Private LastSpoken As String
    ''' <summary>
    ''' Holds the latest recognition result. At the start of each event, its text is read as the
    ''' previous phrase before it is overwritten. BlockedFilter reads its text and confidence.
    ''' </summary>
    Private RecEventArgsCopy As SpeechRecognizedEventArgs
    ''' <summary>
    ''' While True, every dictation result goes to ParseCorrect before any other check, and the
    ''' block command is refused.
    ''' </summary>
    Private CorrectInProgress As Boolean
    ''' <summary>
    ''' Set by OpenWhatCanISay. While True, dictation results go to ParseWhatCanISay ahead of all
    ''' commands except correction.
    ''' </summary>
    Private ShowingPhrases As Boolean
    ''' <summary>
    ''' Set by BlockedFilter so that only the very next result is tested as an "OK" confirmation.
    ''' </summary>
    Private WaitingForBlockedOK As Boolean

    Private WithEvents ribbonImageCollection As DevExpress.Utils.ImageCollection

#End Region 'Fields

#Region "Methods"

    ''' <summary>
    ''' The order of checks decides priority. A pending OK confirmation comes first, then the
    ''' correction and phrase-list modes, then the listening, typing, spelling, reading and
    ''' dictionary commands. These commands still work while listening is paused, which is how
    ''' "start listening" can resume. After them come pause and reading guards, blocking,
    ''' blocked-word and low-confidence filters, typing mode, rule-specific command parsers, and
    ''' finally plain insertion.
    ''' </summary>
    Private Sub recognizer_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)

        ' Results that arrive while the form is not active are dropped before any state changes,
        ' so RecEventArgsCopy still holds the earlier result.
        If Not FormActive Then Exit Sub

        Dim Action As String = ""
        Dim LastAction As String = "" ' last item spoken to be replaced
        Dim sem As SemanticValue
        ' The previous result's text is captured before RecEventArgsCopy is replaced. It is the
        ' phrase an "OK" answer will accept.
        If Not IsNothing(RecEventArgsCopy) Then
            LastAction = RecEventArgsCopy.Result.Text.ToString
        End If
        RecEventArgsCopy = e
        sem = RecEventArgsCopy.Result.Semantics

        'If waiting for blocked word confirmation and heard word is OK, parse previous blocked word
        If WaitingForBlockedOK Then
            ' The flag is cleared before the answer is tested. Any reply other than "ok"/"okay"
            ' falls through and is handled as a new phrase, and the held phrase is dropped.
            WaitingForBlockedOK = False
            If LCase(RecEventArgsCopy.Result.Text.ToString) = "ok" Or LCase(RecEventArgsCopy.Result.Text.ToString) = "okay" Then
                ' Example: "barrel" is heard at low confidence and BlockedFilter asks for
                ' confirmation. The next event hears "okay", LastAction is "barrel", and "barrel"
                ' is inserted as if it had been dictated.
                EnterRecognizedText(LastAction) ' Previous low confidence word
                RepositoryItemMemoEdit1.BorderStyle = BorderStyles.Default
                RepositoryItemMemoEdit2.BorderStyle = BorderStyles.Default
                BarEditItemSpeechInfo.Glyph = ribbonImageCollection.Images(17)
                LastSpoken = ""
                Exit Sub ' Done with this OK
            End If
        End If

        ' Confidence from the recognizer is between 0 and 1 and is shown as a percentage. For
        ' example, 0.87 is displayed as 87.
        BarEditItemConfidence.EditValue = CInt(100 * RecEventArgsCopy.Result.Confidence.ToString)
        ' Clears the border highlight that BlockedFilter may have set for the previous phrase.
        RepositoryItemMemoEdit1.BorderStyle = BorderStyles.Default
        RepositoryItemMemoEdit2.BorderStyle = BorderStyles.Default
        BarEditItemSpeechInfo.Glyph = ribbonImageCollection.Images(17)
        Dim rs As Section

        If BarButtonItemDictation.Down And RecEventArgsCopy.Result.Text.ToString <> "" Then
            If richEditControl.IsSelectionInHeaderOrFooter Then ' Function won't work in header. But if it will, we will let it into the code below
                BarEditItemSpeechInfo.EditValue = "Dictation works only in the main document. Dictate there and then copy into the header."
                LastSpoken = ""
            ElseIf richEditControl.IsFloatingObjectSelected Then
                BarEditItemSpeechInfo.EditValue = "Dictation works only in the main document. Dictate there and then copy into the text box."
                LastSpoken = ""
            Else
                Try
                    ' Any exception while finding the section at the caret is treated as the caret
                    ' being outside the main document, and the phrase is discarded.
                    rs = richEditControl.Document.GetSection(richEditControl.Document.CaretPosition)
                Catch ex As Exception
                    BarEditItemSpeechInfo.EditValue = "Dictation works only in the main document. Dictate there and then copy into the text box."
                    LastSpoken = ""
                    Exit Sub
                End Try

                If sem.Count > 0 Then
                    ' The command word is read from the semantic key "action" only for results of
                    ' the GeneralCommands rule. For other rules, Action stays empty and only the
                    ' spoken text is compared.
                    If RecEventArgsCopy.Result.Grammar.RuleName.ToString = "GeneralCommands" Then Action = sem.Item("action").Value.ToString
                End If

                If CorrectInProgress Then
                    ParseCorrect()
                ElseIf ShowingPhrases Then
                    ParseWhatCanISay()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "stop listening" Or Action = "stop listening" Then
                    NowListening = False
                    BarEditItemSpeechInfo.EditValue = "Dictation is paused. Say ""Start Listening"" to resume dictation."
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "start listening" Or Action = "start listening" Then
                    BarEditItemSpeechInfo.EditValue = "Listening..."
                    NowListening = True
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "start typing" Or Action = "start typing" Then
                    BarEditItemSpeechInfo.EditValue = "Typing mode is on..."
                    InitTypingMode()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "stop typing" Or Action = "stop typing" Then
                    BarEditItemSpeechInfo.EditValue = "Typing mode is off. Listening..."
                    CancelTypingMode()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "spell it" Or LCase(RecEventArgsCopy.Result.Text.ToString) = "start spelling" Or Action = "start spelling" Then
                    OpenSpellIt()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "start reading" Or Action = "start reading" Then
                    SetReadTimer()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "stop reading" Or Action = "stop reading" Then
                    StopReading()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "what can i say?" Or Action = "what can I say" Then
                    OpenWhatCanISay()
                ElseIf LCase(RecEventArgsCopy.Result.Text.ToString) = "open dictionary" Or Action = "open dictionary" Then
                    SetDictionaryTimer()
                Else
                    ' Beyond this point, a paused listener or a read-aloud in progress swallows
                    ' the phrase without feedback.
                    If NowListening = False Then Exit Sub
                    If ReadingInProgress Then Exit Sub
                    ' "block" adds the last dictated phrase to the block list. It needs a
                    ' non-empty LastSpoken and neither typing nor correction active.
                    If sem.Count > 0 AndAlso e.Result.Grammar.RuleName.ToString = "GeneralCommands" AndAlso sem.Item("action").Value.ToString = "block" AndAlso (Not NowTyping And Not CorrectInProgress) AndAlso LastSpoken <> "" Then
                        AddToBlockList(LastSpoken) ' block the item just spoken
                    ElseIf RecEventArgsCopy.Result.Grammar.Name.ToString = "BlockedWords" Then ' ignore a blocked word heard
                        BlockedFilter("blocked")
                        LastSpoken = ""
                    ElseIf CInt(100 * RecEventArgsCopy.Result.Confidence.ToString) < ConfidenceLevel Then ' ignore a low confidence action
                        BlockedFilter("lowcon")
                    ElseIf NowTyping And (RecEventArgsCopy.Result.Grammar.Name.ToString = "spelling" Or RecEventArgsCopy.Result.Grammar.Name.ToString = "typing") Then
                        If ParseTypingCommands(RecEventArgsCopy.Result.Grammar.Name.ToString) = True Then ' Now typing in typing mode, ignore a phrase normally blocked
                            LastSpoken = ""
                        Else
                            BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                        End If
                    Else 'Finally, deal with what's left
                        ' Each rule-specific parser returns True when it acted. The handler then
                        ' exits, so a recognized command is never also typed as text.
                        If sem.Count > 0 Then
                            ' Look for commands that act on the text selected
                            If RecEventArgsCopy.Result.Grammar.RuleName.ToString = "SelectCommands" Then
                                If ParseSelectCommands() = True Then
                                    LastSpoken = ""
                                Else
                                    BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                                End If
                                Exit Sub
                            ElseIf RecEventArgsCopy.Result.Grammar.RuleName.ToString = "SelectNumberCommands" Then
                                If ParseSelectNumberCommands() = True Then
                                    LastSpoken = ""
                                Else
                                    BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                                End If
                                Exit Sub
                            ElseIf RecEventArgsCopy.Result.Grammar.RuleName.ToString = "GoToCommands" Then
                                If ParseGoToCommands() = True Then
                                    LastSpoken = ""
                                Else
                                    BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                                End If
                                Exit Sub
                            ElseIf RecEventArgsCopy.Result.Grammar.RuleName.ToString = "GoToNumberCommands" Then
                                If ParseGoToNumberCommands() = True Then
                                    LastSpoken = ""
                                Else
                                    BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                                End If
                                Exit Sub
                            ElseIf RecEventArgsCopy.Result.Grammar.RuleName.ToString = "GeneralCommands" Then
                                If ParseMiscCommands() = True Then
                                    LastSpoken = ""
                                Else
                                    BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
                                End If
                                Exit Sub
                            End If
                        End If
                        ' Phrases with no semantics, or with a rule not listed above, are first
                        ' tried as selection and then as navigation phrases. They are inserted as
                        ' dictation only if both parsers return False.
                        If ParseSelect() = True Then
                            LastSpoken = ""
                        ElseIf ParseGoTo() = True Then
                            LastSpoken = ""
                        Else
                            EnterRecognizedText(RecEventArgsCopy.Result.Text.ToString)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts at the caret or replaces the selection. It then sets an undo point, scrolls to the
    ''' caret, records LastSpoken, echoes the text, and plays the feedback click.
    ''' </summary>
    Private Sub EnterRecognizedText(ByVal replacementtext As String)
        Dim ReplacementText2 As String = " "
        Dim OldWord As String = " "
        Dim ToReplace As String = ""
        OldWord = ""
        Dim pos As DocumentPosition
        Dim r As DocumentRange
        Dim DocEnd As DocumentPosition

        pos = richEditControl.Document.CaretPosition

        ' At the very start of the document, no leading space is added.
        If pos.ToInt = 0 Then ' if at beginning of document
            ReplacementText2 = ""
        Else
            ' The single character before the caret decides both spacing and capitalization.
            r = richEditControl.Document.CreateRange(pos.ToInt - 1, 1) 'Gets last character/symbol
            OldWord = richEditControl.Document.GetText(r)
            ReplacementText2 = " "
            ' Example: after "(" the word "note" is inserted as "note", not " note". The same
            ' applies after a paragraph mark, a space, "{", "[" or a left curly double quote.
            If Char.IsControl(OldWord) Or OldWord = "" Or OldWord = " " Or OldWord = "(" Or OldWord = "{" Or OldWord = "[" Or OldWord = ChrW(8220) Then ReplacementText2 = "" ' if last character is space or beginning
        End If

        If richEditControl.Document.Selection.Length = 0 Then
            ' Capitalizes the first letter after a control character, at an empty preceding text,
            ' or after ".", "!" or "?". For example, "next" dictated after "done." becomes "
            ' Next".
            If Char.IsControl(OldWord) Or OldWord = "" Or OldWord = "." Or OldWord = "!" Or OldWord = "?" Then
                replacementtext = UCase(Strings.Left(replacementtext, 1)) & Strings.Right(replacementtext, Len(replacementtext) - 1)
            End If
            ' Spoken punctuation attaches to the previous word without a space. For example, ","
            ' after "word" gives "word,".
            If replacementtext = "." Or replacementtext = "," Or replacementtext = "?" Or replacementtext = "!" Or replacementtext = ":" Or replacementtext = ";" Then ReplacementText2 = ""
            replacementtext = ReplacementText2 & replacementtext
            richEditControl.Document.BeginUpdate()
            Dim lastposition As Integer
            pos = richEditControl.Document.CaretPosition
            lastposition = pos.ToInt
            richEditControl.Document.InsertText(pos, replacementtext)
            richEditControl.Document.EndUpdate()
        Else

            Dim example As DocumentRange

            example = richEditControl.Document.Selection

            ToReplace = richEditControl.Document.GetText(example)

            ' The replacement is capitalized only when the replaced text starts with an ASCII
            ' capital A–Z. Only its first letter changes.
            If Len(ToReplace) > 0 Then
                If Asc(Strings.Left(ToReplace, 1)) > 64 And Asc(Strings.Left(ToReplace, 1)) < 91 Then
                    replacementtext = UCase(Strings.Left(replacementtext, 1)) & Strings.Right(replacementtext, Len(replacementtext) - 1)
                End If
            End If

            richEditControl.BeginUpdate()
            richEditControl.Document.Replace(example, replacementtext)
            ' The caret is moved to the end of the replaced range so that the next dictation
            ' continues after it.
            DocEnd = richEditControl.Document.Selection.End
            richEditControl.Document.CaretPosition = DocEnd
            richEditControl.EndUpdate()
        End If

        ' Text containing a straight double quote or an apostrophe is also passed to
        ' CurlyQuotesForDic.
        If replacementtext.Contains(ChrW(34)) Or replacementtext.Contains("'") Then CurlyQuotesForDic(replacementtext)

        SetUndoPoint()
        richEditControl.ScrollToCaret()
        ' LastSpoken is kept without the leading space, so "select that" finds the phrase as
        ' whole words and selects it without the space before it.
        LastSpoken = Trim(replacementtext)
        BarEditItemSpeechInfo.EditValue = replacementtext
        PlayClick()

    End Sub

    ''' <summary>
    ''' The file is overwritten, not appended. Each non-blank entry is written trimmed on its own
    ''' line. A failure is reported in a message box and not raised to the caller.
    ''' </summary>
    Private Sub SaveBlockList()
        ' StreamWriter does not create folders, so the JalleTix folder under AppData must
        ' already exist.
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\blocklist.txt"
        Try
            Using outputFile As New StreamWriter(path, False)
                For Each line In FormLaunch.BlockList
                    If Trim(line) <> "" Then outputFile.WriteLine(Trim(line))
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show("The Block List could not be saved. " & ex.Message, "Block List Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Lower-cases the phrase and splits it on spaces, so each word is blocked on its own. For
    ''' example, "Foo Bar" adds "foo" and "bar". A word already on the list is not added again. The
    ''' list is then saved, the grammar is rebuilt, and the last edit is undone.
    ''' </summary>
    Private Sub AddToBlockList(ByVal blockedword As String)
        ' first, lower case the blockedword
        blockedword = LCase(blockedword)
        ' next, split the blocked word into an array of parts
        Dim Parts As String()
        Parts = Split(Trim(LCase(blockedword)), " ")
        ' now for each part, add a line to FormLaunch.blocklist
        For Each s In Parts
            If Trim(s) <> "" Then
                If Not FormLaunch.BlockList.Cast(Of String).Contains(Trim(s)) Then
                    FormLaunch.BlockList.Add(Trim(s))
                End If
            End If
        Next
        ' next save blocklist
        SaveBlockList()
        ' now add blocked word to grammar blocklist so it won't be recognized anymore
        LoadBlockListGrammar()
        richEditControl.Document.BeginUpdate()
        ' Undo reverses the most recent edit. When reached through the block command, that edit is
        ' expected to be the dictated text that LastSpoken recorded.
        richEditControl.Undo() ' remove last word
        richEditControl.Document.EndUpdate()
        richEditControl.ScrollToCaret()
        'reaffirm item to user, and play feedback sound
        PlayClick()
        BarEditItemSpeechInfo.EditValue = """" & blockedword & """ is now blocked. You can edit the Block List in the Options window."
    End Sub

    Private Sub PlayClick() ' play a click to confirm word has been entered
        If My.Settings.PlayFeedBack = True Then
            ' The sound is looked up by the resource name stored in settings. It plays in the
            ' background so recognition handling is not held up.
            My.Computer.Audio.Play(My.Resources.ResourceManager.GetObject(My.Settings.FeedbackSound), AudioPlayMode.Background) 'Plays a click to confirm a selected location has been reached
        End If
    End Sub

    ' load Block List Grammar
    Private Sub LoadBlockListGrammar()
        ' With an empty list, nothing is rebuilt, and any "BlockedWords" grammar already loaded
        ' stays in place.
        If FormLaunch.BlockList.Count > 0 Then
            Dim LoadLine As Object
            ' Load blocklist if it has contents

            ' Create the Blocked Words grammar, then set it as a private grammar

            Dim BlockedWords As New GrammarBuilder

            ' Now we're going to add all the blocked words to the "Choices" object and then add that to the grammar
            Dim Words = New Choices
            ' We'll go through the block list presently to accomplish this
            Dim blocklisted As Boolean = False
            For Each LoadLine In FormLaunch.BlockList

                ' Process each piece of text for the blocklist and get rid of any blank words
                If Trim(LoadLine) <> "" Then
                    ' Each blocked word becomes a separate alternative, so any one of them can
                    ' match at each position.
                    Words.Add(New String() {Trim(LoadLine)})
                    blocklisted = True
                End If
            Next

            ' if (or when) we have words in our block list, we'll set them as a grammar
            If blocklisted = True Then
                ' The grammar matches a run of 1 to 20 blocked words. For example, "foo bar foo"
                ' matches when both words are on the list, but a phrase containing any other word
                ' does not.
                BlockedWords.Append(Words, 1, 20) 'This grammar can be repeated up to 20 times
                Dim BlockedWordsGrammar As New Grammar(BlockedWords)
                BlockedWordsGrammar.Name = "BlockedWords"
                BlockedWordsGrammar.Enabled = True
                recognizer.RequestRecognizerUpdate()
                ' The grammar collection is copied with ToList before unloading, so removing items
                ' does not disturb the enumeration. Every existing grammar named "BlockedWords" is
                ' removed, which leaves only the new one loaded.
                For Each g As Grammar In recognizer.Grammars.ToList()
                    If g.Name = "BlockedWords" Then recognizer.UnloadGrammar(g)
                Next
                'Add blockedwordsgrammar to grammar list for checking tokens spoken
                recognizer.LoadGrammar(BlockedWordsGrammar)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Three outcomes. A low-confidence phrase without the ask setting is only flagged in orange. A
    ''' low-confidence phrase with the ask setting is flagged in orange and waits for "OK". Any
    ''' other block type highlights the first edit in sky blue, changes the glyph, and waits for
    ''' "OK".
    ''' </summary>
    Private Sub BlockedFilter(ByVal BlockType As String)
        If BlockType = "lowcon" And Not My.Settings.AskIfLowConfidence Then
            BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"
            BarEditItemConfidence.EditValue = CInt(100 * RecEventArgsCopy.Result.Confidence.ToString)
            RepositoryItemMemoEdit1.BorderStyle = BorderStyles.HotFlat
            RepositoryItemMemoEdit1.Appearance.BorderColor = Color.Orange
            RepositoryItemMemoEdit2.BorderStyle = BorderStyles.HotFlat
            RepositoryItemMemoEdit2.Appearance.BorderColor = Color.Orange
        ElseIf BlockType = "lowcon" And My.Settings.AskIfLowConfidence Then
            BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?""  To accept, say ""OK"""
            BarEditItemConfidence.EditValue = CInt(100 * RecEventArgsCopy.Result.Confidence.ToString)
            RepositoryItemMemoEdit1.BorderStyle = BorderStyles.HotFlat
            RepositoryItemMemoEdit1.Appearance.BorderColor = Color.Orange
            RepositoryItemMemoEdit2.BorderStyle = BorderStyles.HotFlat
            RepositoryItemMemoEdit2.Appearance.BorderColor = Color.Orange
            ' The next result is tested as an answer. On "ok"/"okay", the held phrase is entered
            ' through EnterRecognizedText.
            WaitingForBlockedOK = True ' listen for a response
        Else
            RepositoryItemMemoEdit1.BorderStyle = BorderStyles.HotFlat
            RepositoryItemMemoEdit1.Appearance.BorderColor = Color.SkyBlue
            BarEditItemSpeechInfo.Glyph = ribbonImageCollection.Images(16)
            RepositoryItemMemoEdit2.BorderStyle = BorderStyles.Default
            BarEditItemSpeechInfo.EditValue = "Blocked words: """ & RecEventArgsCopy.Result.Text.ToString & """  To accept, say ""OK"""
            BarEditItemConfidence.EditValue = CInt(100 * RecEventArgsCopy.Result.Confidence.ToString)
            WaitingForBlockedOK = True ' listen for a response
        End If

    End Sub

    Private Sub richEditControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles richEditControl.MouseDown
    End Sub

    Private Sub richEditControl_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles richEditControl.PreviewKeyDown
    End Sub

    ''' <summary>
    ''' Undo followed by Redo leaves the text as it was. The pair is wrapped in a document update so
    ''' the intermediate state is not displayed.
    ''' </summary>
    Private Sub SetUndoPoint()
        richEditControl.Document.BeginUpdate()
        richEditControl.Undo()
        richEditControl.Redo()
        richEditControl.Document.EndUpdate()
    End Sub

    Private Sub OpenSpellIt() ' Produces spell dialog box
        Dim msgResult As System.Windows.Forms.DialogResult
        ' Recognition is cancelled while the modal dialog is open, so speech is not handled behind
        ' it. It is restarted below once the dialog closes.
        recognizer.RecognizeAsyncCancel()

        If richEditControl.Document.Selection.Length > 0 Then
            Dim originalword As String
            ' A selection is trimmed and offered to the dialog as the word to edit. With no
            ' selection, the dialog starts empty.
            originalword = Trim(richEditControl.Document.GetText(richEditControl.Document.Selection))
            FormSpellIt.TargetWord = originalword
        Else
            FormSpellIt.TargetWord = ""
        End If

        FormSpellIt.ShowDialog(Me)

        ' Only an "ok" exit changes the document. The typed word is inserted without the spacing
        ' and capitalization rules that EnterRecognizedText applies.
        If FormSpellIt.ExitStatus = "ok" Then
            If richEditControl.Document.Selection.Length = 0 Then
                richEditControl.Document.BeginUpdate()
                Dim pos2 As DocumentPosition
                pos2 = richEditControl.Document.CaretPosition
                richEditControl.Document.InsertText(pos2, Trim(FormSpellIt.TargetWord))
                richEditControl.Document.EndUpdate()
            Else
                ' we will replace the selection with the target word
                Dim RichRange As DocumentRange
                Dim cr As SubDocument
                Dim DocEnd As DocumentPosition

                RichRange = richEditControl.Document.Selection
                ' The replacement is made between BeginUpdateDocument and EndUpdateDocument on the
                ' selected range. The caret then moves to the end of the new text.
                cr = RichRange.BeginUpdateDocument()
                richEditControl.Document.Replace(RichRange, Trim(FormSpellIt.TargetWord))
                RichRange.EndUpdateDocument(cr)
                DocEnd = richEditControl.Document.Selection.End
                richEditControl.Document.CaretPosition = DocEnd
            End If
            SetUndoPoint()
            LastSpoken = "" ' clear this so no correction of this word is possible
            PlayClick()
        End If

        Try
            ' Recognition restarts in Multiple mode, so it keeps listening after each phrase. If
            ' the restart fails, dictation is marked unavailable and NowListening is turned off.
            recognizer.RequestRecognizerUpdate()
            recognizer.RecognizeAsync(RecognizeMode.Multiple)
        Catch
            BarEditItemSpeechInfo.EditValue = "Dictation is not available..."
            BarButtonItemDictation.LargeGlyph = ribbonImageCollectionLarge.Images(11)
            NowListening = False
            msgResult = MessageBox.Show("Speech recognition is not available. Restarting the program may correct the problem.", "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub OpenWhatCanISay()
        Dim lCurPos As Point
        Dim rc As Rectangle = New Rectangle
        ' The screen bounds of the first link of the phrases button are used to place the popup.
        rc = CType(BarButtonItemPhrases.Links(0), DevExpress.XtraBars.BarItemLink).ScreenBounds
        lCurPos = New Point(rc.Left, rc.Bottom) 'This is to vertically align the popup bottom left with the toolbar button bottom left
        PopupPhrases.ShowPopup(lCurPos)
        ' With this flag set, the next dictation result is routed to ParseWhatCanISay.
        ShowingPhrases = True
    End Sub

#End Region 'Methods

End Class
