' Speech tools and options: read aloud, lexicon, word-list import, speech set-up and
' check, options, block list, help/videos/about, each through the editor window's own items.
Public Class SpeechToolTests

    ''' <summary>
    ''' The settings object the program itself reads; tests change it only inside UI.Run and put
    ''' saved values back in Finally blocks, so later tests start from the same values.
    ''' </summary>
    Private Shared ReadOnly Property Settings As Global.JalleTix.My.MySettings
        Get
            Return Global.JalleTix.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Puts text in the editor and selects the part given.</summary>
    Private Shared Sub SetTextAndSelect(ByVal ed As Form1, ByVal text As String, ByVal selected As String)
        ' Runs on the UI thread, which owns the rich-edit control. The range starts at the first
        ' occurrence of selected, so selected must occur in text.
        UI.Run(Sub()
                   Dim d = UI.RichEdit(ed).Document
                   UI.RichEdit(ed).Text = text
                   ' The range is built on the new text: "Some Zqxdicword text" with "Zqxdicword"
                   ' gives start 5 and length 10.
                   d.Selection = d.CreateRange(text.IndexOf(selected), selected.Length)
               End Sub)
    End Sub

    ''' <summary>The words of the current user's speech lexicon.</summary>
    Private Shared Function LexiconWords() As List(Of String)
        ' Builds a fresh lexicon object from the registry token on each call, so words the program
        ' added or removed since the last call are seen.
        Dim token As New SpeechLib.SpObjectToken
        token.SetId("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Speech\CurrentUserLexicon")
        Return CType(token.CreateInstance, SpeechLib.SpLexicon).GetWords().Select(Function(w) w.Word).ToList
    End Function

    Private Shared Sub RemoveFromLexicon(ByVal ParamArray words() As String)
        Dim token As New SpeechLib.SpObjectToken
        token.SetId("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Speech\CurrentUserLexicon")
        ' Only words still present are removed. Because the filter is lazy, LexiconWords is read
        ' again for each candidate.
        For Each w In words.Where(Function(x) LexiconWords.Contains(x))
            ' Each removal uses a new lexicon instance from the same token.
            CType(token.CreateInstance, SpeechLib.SpLexicon).RemovePronunciation(w, 1033)
        Next
    End Sub

    ''' <summary>Waits (pumping) until the condition holds on the UI thread.</summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        ' Polls every 50 ms for up to 20 seconds and evaluates the condition on the UI thread each
        ' time. Meanwhile the test thread sleeps and the UI thread keeps handling its messages.
        Dim until = Now.AddSeconds(20)
        While Not UI.Run(condition)
            ' The timeout message carries the watcher's last list of open forms, taken from UI's
            ' private seen field, so it shows which dialog was up.
            If Now > until Then Throw New TimeoutException(what & ", forms: " & CStr(UI.Field(GetType(UI), "seen")))
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Clicks an item whose handler opens a modal dialog, without waiting for it (the result tells when it returned).</summary>
    Private Shared Function Post(ByVal ed As Form1, ByVal action As Action) As IAsyncResult
        ' BeginInvoke queues the action and returns at once, so a modal dialog opened by the click
        ' does not hold up UI.Run. Callers poll IsCompleted to learn when the handler, and with it
        ' the dialog, has returned.
        Return UI.Run(Function() ed.BeginInvoke(action))
    End Function

    ''' <summary>Turns Dictation on through its button (set-up dialog skipped), runs the action, turns it off.</summary>
    Private Shared Sub WithDictation(ByVal ed As Form1, ByVal action As Action)
        ' The set-up flag is read first, so the Finally block can restore it whatever the action
        ' does.
        Dim showInit = UI.Run(Function() Settings.ShowInitSpeech)
        Try
            UI.Run(Sub()
                       Settings.ShowInitSpeech = False
                       ' If Dictation is already down, this click turns it off, so the following
                       ' click starts from the off state.
                       If ed.BarButtonItemDictation.Down Then ed.BarButtonItemDictation.PerformClick()
                       ed.BarButtonItemDictation.PerformClick()
                   End Sub)
            ' Calls the window's Activated handler by reflection, as activation would, before the
            ' private NowListening flag is checked.
            UI.Call(ed, "Form1_Activated", ed, EventArgs.Empty)
            Assert.True(CBool(UI.Field(ed, "NowListening")))
            action()
        Finally
            ' Turns Dictation off only if it is still down, and restores the set-up flag even when
            ' the action or an assert fails.
            UI.Run(Sub()
                       If ed.BarButtonItemDictation.Down Then ed.BarButtonItemDictation.PerformClick()
                       Settings.ShowInitSpeech = showInit
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ReadAloudSpeaksTheSelectionAndStopsOrResetsOnCompletion()
        Dim ed = UI.Editor
        ' Console output is captured so the test can count the "Speaking:" lines; the original
        ' writer is put back in Finally.
        Dim out As New StringWriter, console0 = Console.Out
        ' Reads the window's private ReadingInProgress flag by reflection on each call.
        Dim reading = Function() CBool(UI.Field(ed, "ReadingInProgress"))
        ' Only the second sentence is selected, so the captured line must name just that text.
        SetTextAndSelect(ed, "First one. Read this sentence aloud.", "Read this sentence aloud.")
        Try
            Console.SetOut(out)
            ' The Read button starts reading; clicking it again while speaking stops.
            UI.Run(Sub()
                       ed.BarButtonItemRead.PerformClick()
                       Assert.True(reading())
                       ed.BarButtonItemRead.PerformClick()
                   End Sub)
            Assert.False(reading())
            Assert.Contains("Speaking: Read this sentence aloud.", out.ToString)
            ' Said "start reading": the timer starts reading, and completion resets the button.
            WithDictation(ed, Sub()
                                  ' EmulateRecognize hands the phrase to the window's recognizer
                                  ' as text, so the voice command runs without a microphone.
                                  UI.Run(Sub() ed.recognizer.EmulateRecognize("start reading"))
                                  ' Waits up to 20 seconds for the status text that completion
                                  ' writes.
                                  WaitFor(Function() CStr(ed.BarEditItemSpeechInfo.EditValue) = "Reading has completed.", "reading completes")
                              End Sub)
            Assert.False(reading())
            ' Splitting by the spoken line gives one more piece than there are occurrences. Two
            ' speeches, one from the button and one from the voice command, give three pieces, so
            ' Length - 1 = 2.
            Assert.Equal(2, Split(out.ToString, "Speaking: Read this sentence aloud.").Length - 1)
        Finally
            Console.SetOut(console0)
        End Try
        ' Errors holds exceptions raised by UI-thread handlers; it must still be empty after this
        ' test.
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub AddToDictionaryBySpeechAddsTheSelectionToTheUserLexicon()
        Dim ed = UI.Editor
        ' A made-up word, so its presence in the lexicon afterwards can only come from the
        ' command.
        SetTextAndSelect(ed, "A word Zqxlexword here", "Zqxlexword")
        Try
            WithDictation(ed, Sub()
                                  UI.Run(Sub() ed.recognizer.EmulateRecognize("add to dictionary"))
                                  ' The status text is read inside WithDictation, before Dictation
                                  ' is turned off.
                                  Assert.Equal("'Zqxlexword' was added to the Speech Dictionary.", UI.Run(Function() CStr(ed.BarEditItemSpeechInfo.EditValue)))
                              End Sub)
            Assert.Contains("Zqxlexword", LexiconWords)
        Finally
            ' Runs whether or not the asserts passed, so the user's lexicon ends as it began.
            RemoveFromLexicon("Zqxlexword")
        End Try
    End Sub

    <Fact>
    Public Sub SpeechDictionaryButtonShowsTheAddWordDialogForTheSelection()
        Dim ed = UI.Editor
        SetTextAndSelect(ed, "Some Zqxdicword text", "Zqxdicword")
        ' The message count is taken first, so the assert sees only the boxes this click raised.
        ' The watcher records each box as "caption: text".
        Dim before = UI.Messages.Count
        UI.Run(Sub() ed.BarButtonItemDictionary.PerformClick())
        Assert.Equal({"Speech Dictionary: Add or remove a word in the Speech Dictionary." & vbCrLf & vbCrLf & "Word: ""Zqxdicword"""}, UI.Messages.Skip(before).ToArray)
    End Sub

    <Fact>
    Public Sub ImportWordsAddsEachLineToTheLexiconAndRemovesThemAgain()
        Dim ed = UI.Editor
        ' The first entry contains a space, which shows that a whole line becomes one entry rather
        ' than being split into words.
        Dim words = {"Zqximport one", "zqximporttwo"}
        ' The blank line and the surrounding spaces check that the import skips empty lines and
        ' trims each line: list2 must show exactly the two words.
        UI.Run(Sub() UI.RichEdit(ed).Text = words(0) & vbCrLf & vbCrLf & "  " & words(1) & " " & vbCrLf)
        Try
            ' The first pass adds the words (combo index 0) and the second removes them (index 1),
            ' so the lexicon ends as it began.
            For Each removing In {False, True}
                Dim list2 As FormList2 = Nothing
                Dim before = UI.Messages.Count
                ' One-shot handlers are registered before the click: FormList1 is continued
                ' automatically, and FormList2 is captured for the test to drive.
                UI.WhenShown(Of FormList1)(Sub(f) f.ButtonContinue.PerformClick())
                UI.WhenShown(Of FormList2)(Sub(f) list2 = f)
                ' Posted because the click opens modal dialogs that a plain UI.Run would wait on.
                Dim click = Post(ed, Sub() ed.BarButtonItemWordList.PerformClick())
                WaitFor(Function() list2 IsNot Nothing, "FormList2 shown")
                UI.Run(Sub()
                           Assert.Equal(words, list2.ListBoxControl1.Items.Cast(Of Object).Select(Function(i) CStr(i)).ToArray)
                           list2.ComboBoxAddRemove.SelectedIndex = If(removing, 1, 0)
                           list2.ButtonImport.PerformClick()
                           ' Position 2 shows that both lines were processed before the Import
                           ' handler returned.
                           Assert.Equal(2, list2.ProgressBarControl1.Position)
                       End Sub)
                ' The posted click completes only after FormList2 has closed and the menu handler
                ' has returned.
                WaitFor(Function() click.IsCompleted, "FormList2 closed and the click returned")
                Assert.Equal({"Speech Dictionary: The Speech Dictionary has been updated."}, UI.Messages.Skip(before).ToArray)
                ' After adding, every word must be present. After removing, not all are; the check
                ' after the loop shows that none remain.
                Assert.Equal(Not removing, words.All(Function(w) LexiconWords.Contains(w)))
            Next
            Assert.False(words.Any(Function(w) LexiconWords.Contains(w)))
        Finally
            RemoveFromLexicon(words)
        End Try
    End Sub

    ''' <summary>Clicks Dictation while set-up is due: FormSpeechSetup opens instead (handed back open).</summary>
    Private Shared Function OpenSpeechSetup(ByVal ed As Form1) As FormSpeechSetup
        ' With ShowInitSpeech set to True, the next Dictation click shows set-up instead of
        ' listening. Dictation is first turned off if it is down.
        Dim setup As FormSpeechSetup = Nothing
        UI.Run(Sub()
                   Settings.ShowInitSpeech = True
                   If ed.BarButtonItemDictation.Down Then ed.BarButtonItemDictation.PerformClick()
               End Sub)
        UI.WhenShown(Of FormSpeechSetup)(Sub(f) setup = f)
        ' Posted because FormSpeechSetup is modal; the dialog is closed later through its own
        ' buttons.
        Post(ed, Sub() ed.BarButtonItemDictation.PerformClick())
        WaitFor(Function() setup IsNot Nothing, "FormSpeechSetup shown")
        ' The Dictation button stays up while set-up is open.
        Assert.False(UI.Run(Function() ed.BarButtonItemDictation.Down))
        Return setup
    End Function

    ''' <summary>After set-up is done, Dictation starts at once (the set-up branch would leave it off); then it is turned off.</summary>
    Private Shared Sub AssertDictationStarts(ByVal ed As Form1)
        ' A plain UI.Run: if set-up were still due, its modal dialog would keep this call from
        ' returning, so the helper only fits once ShowInitSpeech is off.
        UI.Run(Sub() ed.BarButtonItemDictation.PerformClick())
        Assert.True(CBool(UI.Field(ed, "NowListening")))
        Assert.True(UI.Run(Function() ed.BarButtonItemDictation.Down))
        UI.Run(Sub() ed.BarButtonItemDictation.PerformClick())
    End Sub

    ''' <summary>Closes what a failed test left open (confirming the check's cancel prompt).</summary>
    Private Shared Sub CloseDialogs(ByVal ParamArray forms() As Form)
        ' Skips forms that are Nothing or already hidden. Visibility is read on the UI thread.
        For Each f In forms.Where(Function(x) x IsNot Nothing AndAlso UI.Run(Function() x.Visible))
            ' A check window whose CloseOK flag is not yet set asks before closing, so Yes is
            ' queued for the watcher first.
            If TypeOf f Is FormSpeechCheck AndAlso Not CBool(UI.Field(f, "CloseOK")) Then UI.Answer("Yes")
            UI.Run(Sub() f.Close())
        Next
    End Sub

    <Fact>
    Public Sub SpeechSetupDoNotShowAgainLetsDictationStart()
        Dim ed = UI.Editor
        Dim showInit = UI.Run(Function() Settings.ShowInitSpeech)
        Dim setup As FormSpeechSetup = Nothing
        Try
            setup = OpenSpeechSetup(ed)
            UI.Run(Sub()
                       setup.ButtonOpenCPL.PerformClick()
                       ' The box is checked before Close, so closing stores ShowInitSpeech as
                       ' False.
                       setup.CheckEditDoNotShow.Checked = True
                       setup.ButtonClose.PerformClick()
                   End Sub)
            ' Close goes through the dialog's own loop, so the test waits for it to hide before
            ' reading the setting.
            WaitFor(Function() Not setup.Visible, "FormSpeechSetup closed")
            Assert.False(UI.Run(Function() Settings.ShowInitSpeech))
            AssertDictationStarts(ed)
        Finally
            CloseDialogs(setup)
            UI.Run(Sub() Settings.ShowInitSpeech = showInit)
        End Try
        Assert.Empty(UI.Errors)
    End Sub

    ''' <summary>
    ''' Set-up's Test button opens FormSpeechCheck over the editor window that opened set-up; the
    ''' sentences it shows are spoken to its own engine (XMLGrammarTest.xml), each utterance ending
    ''' its single recognition.
    ''' </summary>
    <Fact>
    Public Sub SpeechCheckPassesTheTenSentencesThroughItsOwnEngine()
        Dim ed = UI.Editor
        Dim showInit = UI.Run(Function() Settings.ShowInitSpeech)
        Dim setup As FormSpeechSetup = Nothing, check As FormSpeechCheck = Nothing
        Try
            setup = OpenSpeechSetup(ed)
            ' Registered before Test is posted; the watcher hands over the window once it has been
            ' visible for one check.
            UI.WhenShown(Of FormSpeechCheck)(Sub(f) check = f)
            ' Posted because the check window opens modally over set-up.
            Post(ed, Sub() setup.ButtonTest.PerformClick())
            WaitFor(Function() check IsNot Nothing, "FormSpeechCheck shown")
            ' Takes the window's private engine, so the test can feed it each sentence.
            Dim engine = CType(UI.Field(check, "recoSpCheck"), System.Speech.Recognition.SpeechRecognitionEngine)
            UI.Run(Sub()
                       ' The first OK passes the introduction and shows the test title; the second
                       ' OK starts the sentences.
                       check.ButtonOK.PerformClick()
                       Assert.Equal("Speech Recognition Test", check.LabelTitle.Text)
                       check.ButtonOK.PerformClick()
                   End Sub)
            For i = 1 To 10
                ' Copied, so each closure waits for this pass's number.
                Dim n = i
                WaitFor(Function() check.LabelInstructions.Text = "Read sentence #" & n & ".", "sentence " & n)
                UI.Run(Sub()
                           ' Recognizes exactly the sentence shown in the memo, then stops the
                           ' engine, so this sentence's single recognition ends.
                           engine.EmulateRecognize(check.MemoEdit1.Text)
                           engine.RecognizeAsyncStop()
                       End Sub)
            Next
            ' OK is enabled again only once the results are shown.
            WaitFor(Function() check.ButtonOK.Enabled, "the results")
            UI.Run(Sub()
                       Assert.Equal("Speech Recognition Passed!", check.LabelTitle.Text)
                       Assert.Contains("Correct 10: True", check.MemoEdit1.Text)
                       Assert.Contains("Confidence 1: 90", check.MemoEdit1.Text)
                       ' Passing the check has cleared the set-up flag, which is why
                       ' AssertDictationStarts can follow.
                       Assert.False(Settings.ShowInitSpeech)
                       check.ButtonOK.PerformClick()
                       setup.ButtonClose.PerformClick()
                   End Sub)
            WaitFor(Function() Not setup.Visible AndAlso Not check.Visible, "dialogs closed")
            AssertDictationStarts(ed)
            ' From System Settings it checks the same window, so OK passes step 0 and cancelling then asks.
            Dim before = UI.Messages.Count
            ' Runs inside the check window opened from System Settings. The queued Yes answers the
            ' prompt that Cancel raises.
            UI.WhenShown(Of FormSpeechCheck)(Sub(f)
                                                 f.ButtonOK.PerformClick()
                                                 UI.Answer("Yes")
                                                 f.ButtonCancel.PerformClick()
                                             End Sub)
            ' Returns only after the handler has closed the modal check window.
            UI.Run(Sub() ed.BarButtonSpeechTest.PerformClick())
            Assert.Equal({"Speech Recognition Check: Are you sure want to cancel? The Speech Recognition test is not completed."}, UI.Messages.Skip(before).ToArray)
        Finally
            ' The check sits over set-up, so it is closed first.
            CloseDialogs(check, setup)
            UI.Run(Sub() Settings.ShowInitSpeech = showInit)
        End Try
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub OptionsAreSavedReadBackAndPlayEachSound()
        Dim ed = UI.Editor
        Dim folder = Path.Combine(Path.GetTempPath, "JalleTix options test")
        ' Keeps the four settings and the launcher's load path at indices 0 to 4, to be restored
        ' in Finally.
        Dim saved = UI.Run(Function() New Object() {Settings.DefaultDirectory, Settings.FeedbackSound, Settings.AskIfLowConfidence, Settings.ConfidenceLevel, UI.Launch.DefaultLoadPath})
        Try
            ' Every sound of the combo plays by name, from the combo and from Play.
            UI.WhenShown(Of FormOptions)(
                Sub(f)
                    ' Selecting each sound, then clicking Play, plays every name twice. The test
                    ' only needs no error to come from any of them.
                    For Each sound In f.ComboBoxSound.Properties.Items.Cast(Of Object).ToList
                        f.ComboBoxSound.SelectedItem = sound
                        f.ButtonPlay.PerformClick()
                    Next
                    f.ButtonEditDirectory.Text = folder
                    f.ComboBoxSound.SelectedItem = "Raga"
                    ' Set to the opposite of the saved value, so the assert proves the change was
                    ' stored whichever value it started from.
                    f.CheckEditAsk.Checked = Not CBool(saved(2))
                    f.ButtonOK.PerformClick()
                End Sub)
            ' Returns after OK closes the modal dialog, so the settings can be read at once.
            UI.Run(Sub() ed.BarButtonItemOptionsSpeech.PerformClick())
            UI.Run(Sub()
                       Assert.Equal(folder, Settings.DefaultDirectory)
                       Assert.Equal(folder, UI.Launch.DefaultLoadPath)
                       Assert.Equal("Raga", Settings.FeedbackSound)
                       Assert.Equal(Not CBool(saved(2)), Settings.AskIfLowConfidence)
                   End Sub)
            ' The backstage Options shows the saved values; a change closed with Cancel asks and,
            ' answered No, is not saved.
            Dim shown As String() = Nothing
            UI.WhenShown(Of FormOptions)(
                Sub(f)
                    ' Captured as strings before anything is changed, to compare with the values
                    ' saved above.
                    shown = {f.ButtonEditDirectory.Text, CStr(f.ComboBoxSound.EditValue), CStr(f.CheckEditAsk.Checked)}
                    f.ButtonEditDirectory.Text = "/nowhere"
                    ' No is queued for the save prompt that Cancel raises after the directory
                    ' edit.
                    UI.Answer("No")
                    f.ButtonCancel.PerformClick()
                End Sub)
            Dim before = UI.Messages.Count
            UI.Run(Sub() ed.bvButtonOptions.PerformClick())
            Assert.Equal({folder, "Raga", CStr(Not CBool(saved(2)))}, shown)
            Assert.Equal({"Save Options: Do you want to save your changes?"}, UI.Messages.Skip(before).ToArray)
            ' The directory is unchanged, so answering No discarded "/nowhere".
            Assert.Equal(folder, UI.Run(Function() Settings.DefaultDirectory))
            ' The ribbon's confidence level is saved as it changes, and a new window shows it.
            UI.Run(Sub() ed.BarEditItemConfidenceLevel.EditValue = 73)
            Dim count = UI.Run(Function() UI.Launch.Form1Instances.Count)
            UI.Run(Sub() ed.BarButtonItemNew.PerformClick())
            ' A new window shows up as a higher instance count with a visible last entry.
            WaitFor(Function() UI.Launch.Form1Instances.Count > count AndAlso UI.Launch.Form1Instances.Last.Visible, "a new window")
            ' Pumping lets the new window finish loading before its ribbon value is read.
            UI.Pump(300)
            Dim second = UI.Run(Function() UI.Launch.Form1Instances.Last)
            Dim shownLevel = UI.Run(Function() CInt(second.BarEditItemConfidenceLevel.EditValue))
            UI.Run(Sub() second.Close())
            Assert.Equal(73, shownLevel)
            Assert.Equal(73, UI.Run(Function() Settings.ConfidenceLevel))
        Finally
            UI.Run(Sub()
                       Settings.DefaultDirectory = CStr(saved(0))
                       Settings.FeedbackSound = CStr(saved(1))
                       Settings.AskIfLowConfidence = CBool(saved(2))
                       ' Restored through the ribbon item, which saves the level as it changes.
                       ed.BarEditItemConfidenceLevel.EditValue = saved(3)
                       UI.Launch.DefaultLoadPath = CStr(saved(4))
                   End Sub)
        End Try
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub BlockedListAddsAndRemovesWordsInTheFileAndTheList()
        Dim ed = UI.Editor
        Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JalleTix", "blocklist.txt")
        ' The file must already exist, or ReadAllText throws; its text is written back in Finally.
        Dim original = IO.File.ReadAllText(file)
        ' Copies the launcher's in-memory list to strings on the UI thread on each call.
        Dim blockList = Function() UI.Run(Function() UI.Launch.BlockList.Cast(Of Object).Select(Function(w) CStr(w)).ToList)
        Dim originalList = blockList()
        ' Works FormBlockedList from Options > Edit Blocked List, then closes Options.
        Dim edit = Sub(work As Action(Of FormBlockedList))
                       UI.WhenShown(Of FormOptions)(Sub(f) f.ButtonEditBlocked.PerformClick())
                       UI.WhenShown(Of FormBlockedList)(
                           Sub(b)
                               work(b)
                               UI.WhenShown(Of FormOptions)(Sub(f) f.ButtonCancel.PerformClick())
                           End Sub)
                       UI.Run(Sub() ed.BarButtonItemOptionsSpeech.PerformClick())
                   End Sub
        Try
            edit(Sub(b)
                     ' Two words split by two spaces. The list shows them in lower case with the
                     ' last one added on top, and the assert takes only the top two.
                     b.TextEditAdd.Text = "Zqxblocka  zqxblockb"
                     b.ButtonAdd.PerformClick()
                     Assert.Equal({"zqxblockb", "zqxblocka"}, b.ListBoxControl1.Items.Cast(Of Object).Take(2).Select(Function(i) CStr(i)).ToArray)
                     ' Index 0 is zqxblockb, so only zqxblocka remains to be saved.
                     b.ListBoxControl1.SelectedIndex = 0
                     b.ButtonRemove.PerformClick()
                     b.ButtonOK.PerformClick()
                 End Sub)
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Contains("zqxblocka", lines)
            Assert.DoesNotContain("zqxblockb", lines)
            ' The file lines and the launcher's list must match in both content and order.
            Assert.Equal(lines, blockList().ToArray)
            ' Removing it again: Cancel asks, No keeps the dialog open, and OK then saves.
            Dim before = UI.Messages.Count
            edit(Sub(b)
                     ' The word is found by value, since its position depends on the other
                     ' entries.
                     b.ListBoxControl1.SelectedIndex = b.ListBoxControl1.Items.IndexOf("zqxblocka")
                     b.ButtonRemove.PerformClick()
                     ' No keeps the dialog open, and OK then saves the removal.
                     UI.Answer("No")
                     b.ButtonCancel.PerformClick()
                     Assert.True(b.Visible)
                     b.ButtonOK.PerformClick()
                 End Sub)
            Assert.Equal({"Cancel Changes?: Do you want to cancel without saving your changes?"}, UI.Messages.Skip(before).ToArray)
            Assert.DoesNotContain("zqxblocka", IO.File.ReadAllLines(file))
            Assert.Equal(originalList, blockList())
        Finally
            IO.File.WriteAllText(file, original)
            UI.Run(Sub()
                       UI.Launch.BlockList.Clear()
                       originalList.ForEach(Sub(w) UI.Launch.BlockList.Add(w))
                   End Sub)
        End Try
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub HelpVideosAndAboutOpenOrSayWhy()
        Dim ed = UI.Editor
        Dim before = UI.Messages.Count
        ' No help file is shipped and no browser launcher is here: the code's own messages show.
        UI.Run(Sub()
                   ed.bvButtonHelp.PerformClick()
                   ed.BarButtonItemSmallVideos.PerformClick()
               End Sub)
        ' Exactly these two messages are expected, in click order.
        Assert.Equal({"JalleTix: Sorry, the JalleTix Help file could not be found.", "JalleTix: Sorry, could not access the internet."}, UI.Messages.Skip(before).ToArray)
        Dim version As String = Nothing
        UI.WhenShown(Of FormAbout)(Sub(f)
                                       ' The label is read before OK closes the dialog.
                                       version = f.LabelVersion.Text
                                       f.ButtonOK.PerformClick()
                                   End Sub)
        UI.Run(Sub() ed.bvButtonInfo.PerformClick())
        Assert.Equal("Version 1.0.0.0", version)
        Assert.Empty(UI.Errors)
    End Sub

End Class
