' Handles the editor's backstage and ribbon tools (recent-folder labels, printing, the quick
' access toolbar, thesaurus and spell checking) together with text-to-speech reading and speech
' dictation for the rich edit control. Recent-folder labels carry their folder path in Tag, which
' the right-click popup copies onto its open and remove buttons so their click handlers know the
' target. Reading and dictation keep their state in flags shared with the event handlers here:
' ReadingInProgress follows the synthesizer, and NowListening follows the dictation button.
' InitSpeechSynthesis and InitSpeechEngine must run before reading or dictation, because they
' attach the handlers, load the grammars and set the SupportedOS and SupportedCulture flags that
' the dictation button checks.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit
Imports NHunspell.NHunspellExtender
Imports System.Threading
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.Speech.AudioFormat
Imports DevExpress.Utils

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Set when the spell checker's options form opens during a check and cleared in
    ''' spellChecker_AfterCheck, so option settings are written back only after the user could have
    ''' changed them.
    ''' </summary>
    Private SpellCheckerOptionsShown As Boolean

    ''' <summary>
    ''' True while the dictation button is down and the recognizer was started; cleared whenever
    ''' dictation is refused, stopped or loses its microphone signal.
    ''' </summary>
    Dim NowListening As Boolean

    ''' <summary>
    ''' True from a successful StartReading until StopReading or the SpeakCompleted handler resets
    ''' it.
    ''' </summary>
    Private ReadingInProgress As Boolean
    ''' <summary>
    ''' Follows the form's Activated and Deactivate events.
    ''' </summary>
    Private FormActive As Boolean

    ''' <summary>
    ''' The label's Tag holds the folder path, and its checked state is passed as the string "True"
    ''' or "False"; the labels are then redrawn so the list reflects the change.
    ''' </summary>
    Private Sub OnMRUFolderCheckChanged(sender As Object, e As EventArgs)
        FormLaunch.MRUFoldersCheckChanged(DirectCast(sender, AppMenuFileLabel).Tag.ToString, DirectCast(sender, AppMenuFileLabel).Checked.ToString)
        DrawMRUFolderLabels()
    End Sub

    ''' <summary>
    ''' Only a right click opens the menu; both popup buttons receive the clicked label's folder
    ''' path in Tag, which PopupFolderRemove and PopupFolderOpen read back.
    ''' </summary>
    Private Sub OnMRUFolderPopup(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            BarButtonbvOpenFolder.Tag = DirectCast(sender, AppMenuFileLabel).Tag.ToString
            BarButtonbvRemoveFolder.Tag = DirectCast(sender, AppMenuFileLabel).Tag.ToString
            bvFolderPopupMenu.ShowPopup(Control.MousePosition)
        End If
    End Sub

    Private Sub PopupFolderRemove(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonbvRemoveFolder.ItemClick
        FormLaunch.MRUFoldersRemove(e.Item.Tag.ToString)
        DrawMRUFolderLabels()
    End Sub

    ''' <summary>
    ''' The backstage view is closed before the folder is loaded.
    ''' </summary>
    Private Sub PopupFolderOpen(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonbvOpenFolder.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        FolderLoadCommand(e.Item.Tag.ToString, False)
    End Sub

    ''' <summary>
    ''' Both print commands close the backstage view before opening the preview or print dialog.
    ''' </summary>
    Private Sub bvPrintPreview(sender As Object, e As BackstageViewItemEventArgs) Handles bvButtonPrintPreview.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        Me.richEditControl.ShowPrintPreview()
    End Sub

    Private Sub bvPrint(sender As Object, e As BackstageViewItemEventArgs) Handles bvButtonPrint.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        Me.richEditControl.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Customization is suppressed only for links whose caption matches one of these exact strings,
    ''' mnemonic ampersands included; any non-null link, suppressed or not, marks the quick access
    ''' toolbar as changed.
    ''' </summary>
    Private Sub RibbonControl1_ShowCustomizationMenu(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonCustomizationMenuEventArgs) Handles ribbonControl.ShowCustomizationMenu
        If IsNothing(e.Link) = False Then
            Select Case e.Link.Caption.ToString
                Case "&Save", "Undo", "Redo", "&Print", "Print Pre&view"
                    e.ShowCustomizationMenu = False
                Case Else
            End Select
            FormLaunch.QuickAccessTBChanged = True
        End If
    End Sub

    ''' <summary>
    ''' The new location is kept both in FormLaunch and in the saved settings.
    ''' </summary>
    Private Sub QATLocationChanged(sender As Object, e As EventArgs) Handles ribbonControl.ToolbarLocationChanged
        FormLaunch.QuickAccessTBLocation = ribbonControl.ToolbarLocation
        My.Settings.ToolBarLocation = ribbonControl.ToolbarLocation
    End Sub

    ''' <summary>
    ''' Sends the trimmed selection to the thesaurus dialog and writes the chosen word back with the
    ''' same leading and trailing space.
    ''' </summary>
    Private Sub BarButtonThesaurus_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonThesaurus.ItemClick
        Dim strSelection As String = richEditControl.Document.GetText(richEditControl.Document.Selection)
        Dim SpacesFirst As Boolean = False
        Dim SpacesLast As Boolean = False
        If strSelection <> "" Then
            If Strings.Left(strSelection, 1) = " " Then SpacesFirst = True
            If Strings.Right(strSelection, 1) = " " Then SpacesLast = True
            ' Example: selecting " happy " passes "happy" to the dialog with ReplaceFlag True, and
            ' a chosen "glad" is written back as " glad ". A selection longer than 40 characters
            ' is cut to its first 40 and ReplaceFlag is False; with an empty selection ReplaceFlag
            ' keeps whatever the previous call set.
            If Len(strSelection) > 40 Then
                strSelection = Strings.Left(strSelection, 40)
                FormThesaurus.ReplaceFlag = False
            Else
                FormThesaurus.ReplaceFlag = True
            End If
        End If
        strSelection = Trim(strSelection)
        FormThesaurus.InitialWord = strSelection
        FormThesaurus.ShowDialog()
        strSelection = FormThesaurus.ReplacementWord
        If strSelection <> "" Then
            If SpacesLast Then strSelection = strSelection & " "
            If SpacesFirst Then strSelection = " " & strSelection
            ' The selection is measured again after the dialog closes, so the replacement happens
            ' only if it is at most 40 characters at that point.
            If Len(richEditControl.Document.GetText(richEditControl.Document.Selection)) < 41 Then richEditControl.Document.Replace(richEditControl.Document.Selection, strSelection)
        End If
        ' Ends the whole application with End when FormLaunch.UserNameCheck differs from the value
        ' School.FileDecrypt returns for FormLaunch.MachineNameCheck.
        Dim School As New School
        If FormLaunch.UserNameCheck <> School.FileDecrypt(FormLaunch.MachineNameCheck) Then
            End
        End If
    End Sub

    ''' <summary>
    ''' The check item and the button below apply the same mode change and saved setting, each
    ''' driven by its own checked or down state.
    ''' </summary>
    Private Sub BarCheckItemSpellCheckAsYouType_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItemSpellCheckAsYouType.CheckedChanged
        If BarCheckItemSpellCheckAsYouType.Checked Then
            spellChecker.SpellCheckMode = SpellCheckMode.AsYouType
            My.Settings.SpellCheckAsYouType = True
        Else
            spellChecker.SpellCheckMode = SpellCheckMode.OnDemand
            My.Settings.SpellCheckAsYouType = False
        End If
    End Sub

    Private Sub BarButtonItemCheckType_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCheckType.ItemClick
        If BarButtonItemCheckType.Down Then
            spellChecker.SpellCheckMode = SpellCheckMode.AsYouType
            My.Settings.SpellCheckAsYouType = True
        Else
            spellChecker.SpellCheckMode = SpellCheckMode.OnDemand
            My.Settings.SpellCheckAsYouType = False
        End If
    End Sub

    Private Sub BarButtonSpellCheck_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonSpellCheck.ItemClick
        spellChecker.Check(richEditControl)
    End Sub

    ''' <summary>
    ''' Runs after every check but saves the options only if the options form was shown during it;
    ''' CInt stores a True option as -1 and False as 0.
    ''' </summary>
    Private Sub spellChecker_AfterCheck(ByVal sender As Object, ByVal e As EventArgs) Handles spellChecker.AfterCheck
        If SpellCheckerOptionsShown Then
            SpellCheckerOptionsShown = False
            My.Settings.SpellIgnoreEmails = CInt(spellChecker.OptionsSpelling.IgnoreEmails)
            My.Settings.SpellIgnoreMixedCaseWords = CInt(spellChecker.OptionsSpelling.IgnoreMixedCaseWords)
            My.Settings.SpellIgnoreRepeatedWords = CInt(spellChecker.OptionsSpelling.IgnoreRepeatedWords)
            My.Settings.SpellIgnoreUpperCaseWords = CInt(spellChecker.OptionsSpelling.IgnoreUpperCaseWords)
            My.Settings.SpellIgnoreURLs = CInt(spellChecker.OptionsSpelling.IgnoreUrls)
            My.Settings.SpellIgnoreWordsWithNumbers = CInt(spellChecker.OptionsSpelling.IgnoreWordsWithNumbers)
        End If
    End Sub

    Private Sub spellChecker_OptionsFormShowing(ByVal sender As Object, ByVal e As FormShowingEventArgs) Handles spellChecker.OptionsFormShowing
        SpellCheckerOptionsShown = True
    End Sub

    ''' <summary>
    ''' Audio goes to the default device; the SpeakCompleted handler restores the Read button when
    ''' speech ends.
    ''' </summary>
    Private Sub InitSpeechSynthesis()
        synth.SetOutputToDefaultAudioDevice()
        AddHandler synth.SpeakCompleted, AddressOf synth_SpeakCompleted
    End Sub

    ''' <summary>
    ''' The Read button toggles: while the synthesizer is speaking it stops, otherwise it starts
    ''' reading the current selection.
    ''' </summary>
    Private Sub BarButtonItemRead_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemRead.ItemClick
        If synth.State = SynthesizerState.Speaking Then
            StopReading()
        Else
            StartReading()
        End If
    End Sub

    ''' <summary>
    ''' One-shot: the tick handler disables the timer before reading, so each SetReadTimer call
    ''' starts reading at most once.
    ''' </summary>
    Private Sub SetReadTimer()
        TimerRead.Enabled = True
    End Sub

    Private Sub TimerRead_Tick(sender As Object, e As EventArgs) Handles TimerRead.Tick
        TimerRead.Enabled = False
        StartReading()
    End Sub

    ''' <summary>
    ''' Does nothing unless the synthesizer is Ready, so a call while speaking or paused queues no
    ''' more text; otherwise the selection is spoken asynchronously, and even an empty selection
    ''' switches the button to glyph 14.
    ''' </summary>
    Private Sub StartReading()
        If synth.State = SynthesizerState.Ready Then
            synth.SpeakAsync(richEditControl.Document.GetText(richEditControl.Document.Selection))
            BarButtonItemRead.LargeGlyph = Me.ribbonImageCollectionLarge.Images(14)
            BarEditItemSpeechInfo.EditValue = "Say ""Stop reading"" or click the Read button to cancel reading."
            ReadingInProgress = True
        End If
    End Sub

    ''' <summary>
    ''' Cancels all queued speech and resets the button glyph to index 13, the status text and
    ''' ReadingInProgress, which is the same idle state that synth_SpeakCompleted sets.
    ''' </summary>
    Private Sub StopReading()
        synth.SpeakAsyncCancelAll()
        BarButtonItemRead.LargeGlyph = Me.ribbonImageCollectionLarge.Images(13)
        BarEditItemSpeechInfo.EditValue = "Reading has completed."
        ReadingInProgress = False
    End Sub

    Private Sub synth_SpeakCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        BarButtonItemRead.LargeGlyph = Me.ribbonImageCollectionLarge.Images(13)
        BarEditItemSpeechInfo.EditValue = "Reading has completed."
        ReadingInProgress = False
    End Sub

    ''' <summary>
    ''' A major OS version below 6, for example 5, sets SupportedOS False and returns. The
    ''' recognizer's culture must equal "en-us" ignoring case, or SupportedCulture is False and no
    ''' grammars or handlers are set up. Each flag is set before its exit so the dictation button
    ''' can report which check failed.
    ''' </summary>
    Private Sub InitSpeechEngine()
        Dim ver As Double = CDbl(System.Environment.OSVersion.Version.Major.ToString)
        If ver < 6 Then
            SupportedOS = False
            Exit Sub
        End If
        SupportedOS = True
        Dim ri As RecognizerInfo = recognizer.RecognizerInfo
        If LCase(ri.Culture.ToString) <> "en-us" Then
            SupportedCulture = False
            Exit Sub
        End If
        SupportedCulture = True
        recognizer.RequestRecognizerUpdate()
        ' Free dictation starts enabled and spelling dictation disabled; the SRGS command grammars
        ' are read from XML files in the application directory, and the typing grammar also starts
        ' disabled.
        recognizer.LoadGrammar(New DictationGrammar("grammar:dictation") With {.Name = "dictation", .Weight = 1.0F, .Enabled = True})
        recognizer.LoadGrammar(New DictationGrammar("grammar:dictation#spelling") With {.Name = "spelling", .Weight = 1.0F, .Enabled = False})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarCommands.xml")) With {.Name = "commands"})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarSelect.xml")) With {.Name = "select"})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarSelectNumber.xml")) With {.Name = "selectnumber"})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarGoTo.xml")) With {.Name = "goto"})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarGoToNumber.xml")) With {.Name = "gotonumber"})
        recognizer.LoadGrammar(New Grammar(New SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarTyping.xml")) With {.Name = "typing", .Enabled = False})
        LoadBlockListGrammar()
        AddHandler recognizer.SpeechRecognized, AddressOf recognizer_SpeechRecognized
        AddHandler recognizer.SpeechHypothesized, AddressOf recognizer_SpeechHypothesized
        AddHandler recognizer.RecognizeCompleted, AddressOf recognizer_Completed
        AddHandler recognizer.AudioSignalProblemOccurred, AddressOf recognizer_AudioSignalProblemOccurred
        AddHandler recognizer.AudioStateChanged, AddressOf recognizer_AudioStateChanged
        AddHandler recognizer.AudioLevelUpdated, AddressOf recognizer_AudioLevelUpdated
        recognizer.RequestRecognizerUpdate()
        ' Up to ten alternate results are kept for each recognition.
        recognizer.MaxAlternates = 10

        BarEditItemSpeechInfo.EditValue = "Dictation is off."
        ' ConfidenceLevel starts from the value in the ribbon edit box.
        ConfidenceLevel = CDbl(BarEditItemConfidenceLevel.EditValue)
        ' A second engine holds only a dictation grammar named "correction"; its input is set to
        ' null so it never captures microphone audio, and its results go to their own recognized
        ' and rejected handlers.
        recognizetext.RequestRecognizerUpdate()
        recognizetext.LoadGrammar(New DictationGrammar("grammar:dictation") With {.Name = "correction", .Weight = 1.0F})
        recognizetext.SetInputToNull()
        recognizetext.MaxAlternates = 10
        AddHandler recognizetext.SpeechRecognized, AddressOf recognizetext_SpeechRecognized
        AddHandler recognizetext.SpeechRecognitionRejected, AddressOf recognizetext_SpeechRejected
        ' Same termination check as in the thesaurus handler.
        Dim School As New School
        If FormLaunch.UserNameCheck <> School.FileDecrypt(FormLaunch.MachineNameCheck) Then
            End
        End If
    End Sub

    Private Sub BarButtonItemDictionary_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDictionary.ItemClick
        OpenDictionary()
    End Sub

    ''' <summary>
    ''' Same one-shot timer pattern as SetReadTimer, but it opens the dictionary on the tick.
    ''' </summary>
    Private Sub SetDictionaryTimer()
        TimerDictionary.Enabled = True
    End Sub

    Private Sub TimerDictionary_Tick(sender As Object, e As EventArgs) Handles TimerDictionary.Tick
        TimerDictionary.Enabled = False
        OpenDictionary()
    End Sub

    ''' <summary>
    ''' A selection of 1 to 49 characters is trimmed and stripped of line breaks to preset the word
    ''' in the speech dictionary's add/remove dialog; any other selection passes an empty string.
    ''' The dialog is opened through a late-bound SAPI COM object, and any failure there shows a
    ''' warning and returns.
    ''' </summary>
    Private Sub OpenDictionary()
        Dim strWordCheck As String = ""
        If richEditControl.Document.Selection.Length > 0 And richEditControl.Document.Selection.Length < 50 Then
            Dim drSelectionRange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
            strWordCheck = Trim(richEditControl.Document.GetText(drSelectionRange))
            strWordCheck = Replace(strWordCheck, vbLf, "")
            strWordCheck = Replace(strWordCheck, vbCr, "")
        End If
        Dim dicNew As Object
        Try
            dicNew = CreateObject("SAPI.SpSharedRecognizer")
            dicNew.DisplayUI(65552, strWordCheck, "AddRemoveWord", strWordCheck)
        Catch ex As Exception
            Dim Result As DialogResult = MessageBox.Show("Sorry, an error occurred opening the Speech Dictionary.", "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: operating system support, culture support, then the first-run setup
    ''' setting, which shows FormSpeechSetup instead of starting dictation. Each refusal puts the
    ''' button back up with glyph 11 and clears NowListening.
    ''' </summary>
    Private Sub BarButtonItemSpeech_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDictation.ItemClick
        Dim Result As DialogResult
        If SupportedOS = False Then
            BarEditItemSpeechInfo.EditValue = "Dictation is not available..."
            BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
            BarButtonItemDictation.Down = False
            NowListening = False
            Result = MessageBox.Show("Speech Recognition is not available in this version of Windows. Windows Vista or later is required.", "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If SupportedCulture = False Then
            BarEditItemSpeechInfo.EditValue = "Dictation is not available..."
            BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
            BarButtonItemDictation.Down = False
            NowListening = False
            Result = MessageBox.Show("Speech Recognition is not available for the current language settings." _
                                     & vbCrLf & vbCrLf & "The Language setting for Speech Recognition in the Windows Control Panel must first be set to 'English - US'. If 'English - US' is available for your system, change the setting and restart JalleTix." _
                                     & vbCrLf & vbCrLf & "For more information on adding languages to Windows, check the JalleTix blog at http://www.product-blog.example/blog", _
                                     "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If My.Settings.ShowInitSpeech Then
            BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
            NowListening = False
            BarButtonItemDictation.Down = False
            FormSpeechSetup.ShowDialog(Me)
            Exit Sub
        End If
        ' Button down starts continuous recognition (RecognizeMode.Multiple) from the default
        ' audio device; if that throws, the UI reverts and the user is told to plug in a
        ' microphone. Button up cancels recognition and ignores any error from doing so.
        If BarButtonItemDictation.Down Then
            Try
                BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(12)
                NowListening = True
                BarEditItemSpeechInfo.EditValue = "Dictation is on. Listening..."
                recognizer.RequestRecognizerUpdate()
                recognizer.SetInputToDefaultAudioDevice()
                recognizer.RecognizeAsync(RecognizeMode.Multiple)
            Catch
                BarEditItemSpeechInfo.EditValue = "Dictation is not available..."
                BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
                BarButtonItemDictation.Down = False
                NowListening = False
                Result = MessageBox.Show("Speech Recognition is not available." _
                                         & vbCrLf & vbCrLf & "Plugging in a microphone and restarting the program may correct the problem.", _
                                         "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
        Else
            Try
                BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
                NowListening = False
                BarEditItemSpeechInfo.EditValue = "Dictation is off."
                recognizer.RecognizeAsyncCancel()
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The value is kept as a Double in ConfidenceLevel and saved as an Integer; CInt rounds half
    ''' to even, so 2.5 would be saved as 2.
    ''' </summary>
    Private Sub BarEditItemConfidenceLevel_EditValueChanged(sender As Object, e As EventArgs) Handles BarEditItemConfidenceLevel.EditValueChanged
        ConfidenceLevel = CDbl(BarEditItemConfidenceLevel.EditValue)
        My.Settings.ConfidenceLevel = CInt(BarEditItemConfidenceLevel.EditValue)
    End Sub

    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        FormActive = True
    End Sub

    Private Sub Form1_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        FormActive = False
    End Sub

    ''' <summary>
    ''' Attached in InitSpeechEngine but empty, as is the audio state handler below.
    ''' </summary>
    Private Sub recognizer_AudioLevelUpdated(sender As Object, e As AudioLevelUpdatedEventArgs)
    End Sub

    Private Sub recognizer_AudioStateChanged(sender As Object, e As AudioStateChangedEventArgs)
    End Sub

    ''' <summary>
    ''' Only NoSignal is handled: it updates the status and button glyph and clears NowListening,
    ''' but it does not cancel the recognizer itself.
    ''' </summary>
    Private Sub recognizer_AudioSignalProblemOccurred(sender As Object, e As AudioSignalProblemOccurredEventArgs)
        Select Case e.AudioSignalProblem
            Case AudioSignalProblem.NoSignal
                BarEditItemSpeechInfo.EditValue = "No microphone is detected. Make sure the microphone is plugged in."
                BarButtonItemDictation.LargeGlyph = Me.ribbonImageCollectionLarge.Images(11)
                NowListening = False
        End Select
    End Sub

End Class
