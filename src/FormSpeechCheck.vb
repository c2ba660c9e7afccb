' Runs a ten-sentence dictation check. The form walks the user from an intro screen to
' instructions, then has them read one sentence at a time to a speech recognizer, and finally
' writes a pass/fail report with setup hints. Form state lives in the class fields, and the
' per-sentence results sit in parallel lists indexed by CurrentSentence, which recognizer event
' handlers fill while that sentence is active. Each sentence runs as a single asynchronous
' recognition; its completion enables Timer1, whose tick advances to the next sentence, and after
' the tenth the report is built. Registry and folder checks gathered when the form is shown feed
' the report and the control panel button.
Imports System.Speech.Recognition
Imports System.Speech.Recognition.SrgsGrammar

Public Class FormSpeechCheck
    ''' <summary>
    ''' The recognizer exists from construction but gets grammars and event handlers only in
    ''' InitSpeech; RecoInitialized guards every stop, cancel and dispose call on it.
    ''' </summary>
    Dim recoSpCheck As New SpeechRecognitionEngine
    Dim RecoInitialized As Boolean = False

    ''' <summary>
    ''' Drives ButtonOK_Click: 0 shows the intro, 1 the reading instructions, and any higher value
    ''' means the test is running or done, so OK then closes the form.
    ''' </summary>
    Dim CurrentStep As Integer = 0
    ''' <summary>
    ''' Index of the sentence being read, -1 before the first one; reaching SentenceArray.Count ends
    ''' the test. Every event handler checks that it lies in range before writing to the result
    ''' lists.
    ''' </summary>
    Dim CurrentSentence As Integer = -1
    Dim TestInProgress As Boolean = False
    Dim SetupComplete As Boolean = False
    ''' <summary>
    ''' Selects what ButtonOpenCPL_Click launches: "MainSetup", "MicSetup", "DoTraining" or
    ''' "DoTutorial".
    ''' </summary>
    Dim CPLWindowToOpen As String = "MainSetup"

    ''' <summary>
    ''' When set, FormClosing skips the cancel confirmation so the form can close at once after an
    ''' error.
    ''' </summary>
    Dim CriticalError As Boolean = False
    ''' <summary>
    ''' Set to False when the user moves to the reading instructions, and back to True by the
    ''' completion and error paths; while it is False, closing asks the user to confirm.
    ''' </summary>
    Dim CloseOK As Boolean = True

    Dim SpSetupCompleted As Boolean = False
    Dim SpTutorialCompleted As Boolean = False
    ''' <summary>
    ''' 99 is the value kept when the registry has no TutorialCompleted entry; CheckTutorialStarted
    ''' treats 99 as never started, and SystemSetupInfo treats 1 as completed.
    ''' </summary>
    Dim SpTutorialBookMark As Double = 99
    Dim SpTrainingStarted As Boolean = False
    Dim SpTutorialTopicBookMark As Double = 0
    Dim SpVoiceTrainingBookMark As Double = 0
    ''' <summary>
    ''' Count of files in the training audio folder; the report asks for more training below 20.
    ''' </summary>
    Dim SpVoiceTrainingFiles As Integer = 0

    Dim sentence0 As String = "I am now speaking to my computer."
    Dim sentence1 As String = "Some advice for speech recognition users."
    Dim sentence2 As String = "Take the Speech Tutorial first."
    Dim sentence3 As String = "Voice Training is required for good results."
    Dim sentence4 As String = "Speak in a clear and precise manner."
    Dim sentence5 As String = "Try speaking like a radio newscaster."
    Dim sentence6 As String = "A headset microphone keeps your hands free."
    Dim sentence7 As String = "Dictating in a quiet room improves accuracy."
    Dim sentence8 As String = "Practice by dictating from a book."
    Dim sentence9 As String = "Add new words to the Speech Dictionary."
    ''' <summary>
    ''' These seven lists are parallel, with ten entries each after InitForm and one slot per
    ''' sentence.
    ''' </summary>
    Dim SentenceArray As New ArrayList
    Dim TextResultArray As New ArrayList
    Dim ConfidenceArray As New ArrayList
    Dim AudioHighArray As New ArrayList
    Dim AudioErrorArray As New ArrayList
    Dim CorrectArray As New ArrayList
    Dim RecoErrorArray As New ArrayList


    ''' <summary>
    ''' Order matters: InitForm resets state before InitStart picks the intro text, and
    ''' SystemSetupInfo then reads the setup status used later in the report.
    ''' </summary>
    Private Sub FormSpeechCheck_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'call subs for processing at form show
        InitForm()
        InitStart()
        SystemSetupInfo()
    End Sub

    ''' <summary>
    ''' Returns the form to its first step and rebuilds the lists so that every index from 0 to 9
    ''' exists before any handler writes to it by index. The defaults are empty text, confidence 0,
    ''' audio level 0, "None" for both error lists, and not correct.
    ''' </summary>
    Private Sub InitForm()
        Timer1.Enabled = False
        RecoInitialized = False
        CurrentStep = 0
        CurrentSentence = -1
        SetupComplete = False
        CPLWindowToOpen = "MainSetup"
        CriticalError = False
        CloseOK = True

        SentenceArray.Clear()
        TextResultArray.Clear()
        ConfidenceArray.Clear()
        AudioHighArray.Clear()
        AudioErrorArray.Clear()
        CorrectArray.Clear()
        RecoErrorArray.Clear()

        SentenceArray.Add(sentence0)
        SentenceArray.Add(sentence1)
        SentenceArray.Add(sentence2)
        SentenceArray.Add(sentence3)
        SentenceArray.Add(sentence4)
        SentenceArray.Add(sentence5)
        SentenceArray.Add(sentence6)
        SentenceArray.Add(sentence7)
        SentenceArray.Add(sentence8)
        SentenceArray.Add(sentence9)

        For i = 0 To 9
            TextResultArray.Add("")
            ConfidenceArray.Add(0)
            AudioHighArray.Add(0)
            AudioErrorArray.Add("None")
            RecoErrorArray.Add("None")
            CorrectArray.Add(False)
        Next

    End Sub

    Private Sub InitStart()
        ' The setting is cleared once a test passes, so later runs show the shorter text that
        ' offers a retest.
        If My.Settings.ShowInitSpeech = True Then
            LabelInstructions.Text = "This dictation test is used to verify that your system is configured and working properly " & _
            "for Speech Recognition with JalleTix. If you have not yet gone through the Speech Recognition setup process, do that now." & vbNewLine & vbNewLine & _
            "If you don’t pass the test, check the test results for information on possible problems and solutions, " & _
            "such as setting up your microphone, completing the Speech Recognition Tutorial or doing more Voice Training. " & _
            "Then come back and take the test again." & vbNewLine & vbNewLine & _
            "Once you have successfully passed the test, you can use the JalleTix dictation feature." & vbNewLine & vbNewLine & _
            "Click OK when ready."
        Else
            LabelInstructions.Text = "This dictation test is used to verify that your system is configured and working properly " & _
            "for Speech Recognition with JalleTix." & vbNewLine & vbNewLine & _
            "If you have already passed the test, you can take it again if you suspect that there are problems with Speech Recognition. " & _
            "Send the results to JalleTix support and we can help you get it working." & vbNewLine & vbNewLine & _
            "Click OK when ready."
        End If

        ' The results box and the setup and support buttons stay hidden until they are needed.
        MemoEdit1.Visible = False
        ButtonOpenCPL.Visible = False
        ButtonSupport.Visible = False
        ButtonOK.Enabled = True
        ButtonCancel.Enabled = True
        LabelTitle.Text = "Speech Recognition Test"
    End Sub

    ''' <summary>
    ''' Shown at step 1; the box cleared here later holds each sentence to read.
    ''' </summary>
    Private Sub InitInstructions()
        LabelInstructions.Text = "Read the sentences that appear in the box below. " & _
            "Use your natural speaking voice. There are 10 sentences. The test takes about a minute. Click OK to begin."
        MemoEdit1.Visible = True
        MemoEdit1.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the result screen once all ten sentences are done. A pass requires two figures: the
    ''' number of sentences marked correct, held in AverageConfidence, and the mean of the seven
    ''' highest confidence scores, held in AverageAccuracy with NumAudioErrors as its divisor.
    ''' </summary>
    Private Sub InitTestCompleted()
        Dim NumAudioErrors As Integer = 0
        Dim AverageAccuracy As Double = 0
        Dim AverageConfidence As Single = 0

        Dim Accuracy As Double
        Dim TestSummary As Boolean = False
        Dim ConfidenceCheck As ArrayList
        ConfidenceCheck = New ArrayList
        Dim AudioErrorSoftWarning As Boolean = False
        Dim AudioErrorLoudWarning As Boolean = False
        Dim AudioErrorNoisyWarning As Boolean = False
        Dim AudioErrorSignalWarning As Boolean = False
        Dim AudioErrorWarning As Boolean = False

        CloseOK = True

        MemoEdit1.Height = 99
        MemoEdit1.Visible = True
        MemoEdit1.Text = ""
        ButtonOpenCPL.Visible = True
        ButtonSupport.Visible = True

        'count number of correct samples
        For i = 0 To SentenceArray.Count - 1
            ' AverageConfidence here only counts the sentences the test grammar matched; it does
            ' not hold a confidence value.
            If CorrectArray.Item(i) = True Then
                AverageConfidence = AverageConfidence + 1
            End If
        Next

        'get average confidence
        'first put confidence in array and sort it so we can lose the lowest values
        ConfidenceCheck.Clear()
        ' The clone is sorted so that the per-sentence order of ConfidenceArray, which the report
        ' below uses, stays intact.
        ConfidenceCheck = CType(Me.ConfidenceArray.Clone(), ArrayList)
        ConfidenceCheck.Sort()
        ConfidenceCheck.Reverse()
        ' Sorting ascending and then reversing puts the highest scores first. With ten sentences
        ' the loop runs for i from 0 to 6, summing the seven best and dropping the three lowest.
        ' For scores 95, 92, 90, 88, 87, 85, 80, 60, 40, 0, the first seven sum to 617 and the
        ' mean is about 88.1.
        For i = 0 To SentenceArray.Count - 4
            NumAudioErrors = NumAudioErrors + 1
            AverageAccuracy = AverageAccuracy + ConfidenceCheck.Item(i)
        Next
        AverageAccuracy = AverageAccuracy / NumAudioErrors


        'see if there are too many low sentence scores
        If AverageAccuracy >= 85 And AverageConfidence >= 4 Then
            ' A pass needs a mean of at least 85 and at least four correct sentences, so the
            ' example above passes only if four or more sentences were also marked correct. A pass
            ' also clears ShowInitSpeech for later runs.
            TestSummary = True
            My.Settings.ShowInitSpeech = False
        Else
            TestSummary = False
        End If

        If (TestSummary = True) Then
            LabelTitle.Text = "Speech Recognition Passed!"
            LabelInstructions.Text = "Congratulations! The Speech Recognition tested passed. You can use the JalleTix Dictation feature."
            MemoEdit1.Text = MemoEdit1.Text & "Below are the results of the test. If you are having problems with Speech Recognition that the test did not catch, copy and paste this information into the feedback form at the JalleTix website. We’re happy to help you get it working properly." & vbNewLine & vbNewLine
        Else
            LabelTitle.Text = "Speech Recognition Failed"
            LabelInstructions.Text = "You need to pass the test before using the dictation feature in JalleTix. Complete the Speech Recognition setup and then take the test again."
            MemoEdit1.Text = MemoEdit1.Text & "Below are the results of the test, along with suggestions for improving Speech recognition. If you cannot get Speech Recognition to work properly, copy and paste this information into the feedback form at the JalleTix website. We’re happy to help you get it working." & vbNewLine & vbNewLine
        End If

        'check for sentence errors
        For i = 0 To SentenceArray.Count - 1
            ' Each list entry holds the last audio problem reported for that sentence. Only the
            ' substrings "soft", "loud", "noise" and "Signal" raise a warning, matching the too
            ' soft, too loud, background noise and no signal texts; the too fast and too slow
            ' texts do not.
            If AudioErrorArray.Item(i).ToString.Contains("soft") Then
                AudioErrorSoftWarning = True
                AudioErrorWarning = True
            End If
            If AudioErrorArray.Item(i).ToString.Contains("loud") Then
                AudioErrorLoudWarning = True
                AudioErrorWarning = True
            End If
            If AudioErrorArray.Item(i).ToString.Contains("noise") Then
                AudioErrorNoisyWarning = True
                AudioErrorWarning = True
            End If
            If AudioErrorArray.Item(i).ToString.Contains("Signal") Then
                AudioErrorSignalWarning = True
                AudioErrorWarning = True
            End If
        Next

        ' These setup lines come from the values SystemSetupInfo read when the form was shown.
        MemoEdit1.Text = MemoEdit1.Text & "Speech Setup Completed: " & SpSetupCompleted & vbNewLine
        If SpSetupCompleted = False Then
            MemoEdit1.Text = MemoEdit1.Text & "IMPORTANT: Speech Recognition will not work until you complete Step 1 in the setup process: 'Start Speech Recognition'." & vbNewLine
        End If
        ' The printed value is the raw registry number (99 when the entry was absent), while the
        ' warning depends on SpTutorialCompleted, which is true only for 1.
        MemoEdit1.Text = MemoEdit1.Text & "Tutorial Completed: " & SpTutorialBookMark & vbNewLine
        If SpTutorialCompleted = False Then
            MemoEdit1.Text = MemoEdit1.Text & "IMPORTANT: Completing the Speech Tutorial will help you train your computer to better understand you, and teach you how to do dictation. Finish Step 2 in the setup process: 'Take the Speech Tutorial'." & vbNewLine
        End If
        MemoEdit1.Text = MemoEdit1.Text & "Voice Training Progress: " & SpVoiceTrainingFiles & vbNewLine
        ' Fewer than 20 files in the training audio folder, including the case where the folder is
        ' missing, adds the training warning.
        If SpVoiceTrainingFiles < 20 Then
            MemoEdit1.Text = MemoEdit1.Text & "IMPORTANT: The computer cannot understand dictation until you do the Voice Training. Finish Step 4 in the setup process: 'Train your computer to better understand you'." & vbNewLine
        End If
        MemoEdit1.Text = MemoEdit1.Text & "Audio Warnings: " & AudioErrorWarning.ToString & vbNewLine
        If AudioErrorWarning = True Then
            MemoEdit1.Text = MemoEdit1.Text & "IMPORTANT: Some audio warnings occurred during the dictation test. Try to speak at a constant volume during dictation. You can also do Step 2 in the setup process: 'Set up microphone'." & vbNewLine
        End If

        MemoEdit1.Text = MemoEdit1.Text & vbNewLine & "Speech Recognition Test Results:" & vbNewLine & vbNewLine
        'vertically spaced
        For i = 0 To SentenceArray.Count - 1
            ' Per-sentence accuracy is the share of prompt words found in the recognized text. The
            ' prompt is lowercased, stripped of periods and split on spaces. A word counts as
            ' found when a space plus the word occurs anywhere in a space plus the lowercased
            ' result, so it also matches the start of a longer word.
            Dim r = LCase(SentenceArray.Item(i).ToString)
            r = Replace(r, ".", "")
            Dim SampleLength As Integer = 0
            Dim sent() As String = Split(Trim(LCase(r)), " ")
            For Each word In sent
                If Not (" " & LCase(TextResultArray.Item(i)).ToString).Contains(" " & LCase(word)) Then
                    SampleLength = SampleLength + 1
                End If
            Next
            ' SampleLength is the count of missing words. Example: "Take the Speech Tutorial
            ' first." gives five words; if the result is "take the speech tutorial", only "first"
            ' is missing and the accuracy is CInt(100 * 4 / 5) = 80.
            Accuracy = CInt(100 * ((UBound(sent) + 1 - SampleLength) / (UBound(sent) + 1)))
            MemoEdit1.Text = MemoEdit1.Text & "Sentence " & i + 1 & ": " & SentenceArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Result " & i + 1 & ": " & TextResultArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Correct " & i + 1 & ": " & CorrectArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Accuracy " & i + 1 & ": " & Accuracy & "%" & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Confidence " & i + 1 & ": " & ConfidenceArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Audio Level " & i + 1 & ": " & AudioHighArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "Audio Warning " & i + 1 & ": " & AudioErrorArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "System Errors " & i + 1 & ": " & RecoErrorArray.Item(i).ToString & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & vbNewLine
        Next

        ' The step is now past 1, so the next OK click closes the form.
        ButtonOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Directs the user to turn on speech recognition when the registry showed setup as incomplete;
    ''' OK stays disabled, and the control panel button opens the main speech options.
    ''' </summary>
    Private Sub CheckSpeechConfigured()
        If SpSetupCompleted = False Then
            LabelInstructions.Text = "Windows System Speech Recognition is not setup yet. Click the button below to turn on Speech Recognition."
            MemoEdit1.Visible = False
            ButtonOK.Enabled = False
            ButtonOpenCPL.Visible = True
            CPLWindowToOpen = "MainSetup"
            ButtonOpenCPL.Text = "Turn on Speech Recognition"

        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the tutorial, keyed on the 99 value that SystemSetupInfo leaves when no
    ''' TutorialCompleted entry exists.
    ''' </summary>
    Private Sub CheckTutorialStarted()

        If SpTutorialBookMark = 99 Then
            LabelInstructions.Text = "You haven't gone through the Speech Recognition Tutorial yet. Click the button below to launch the tutorial."
            MemoEdit1.Visible = False
            ButtonOK.Enabled = False
            ButtonOpenCPL.Visible = True
            CPLWindowToOpen = "DoTutorial"
            ButtonOpenCPL.Text = "Launch the Tutorial"
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for voice training, keyed on whether the training audio folder exists.
    ''' </summary>
    Private Sub CheckTrainingStarted()
        If SpTrainingStarted = False Then
            LabelInstructions.Text = "You haven't trained the computer to understand your voice yet. Click the button below to do the training."
            MemoEdit1.Visible = False
            ButtonOK.Enabled = False
            ButtonOpenCPL.Visible = True
            CPLWindowToOpen = "DoTraining"
            ButtonOpenCPL.Text = "Do Speech Training"
        End If
    End Sub

    ''' <summary>
    ''' Reads the current user's speech preferences from the registry and checks for the local
    ''' training audio folder. When the key cannot be opened, the fields keep their defaults; a
    ''' missing folder leaves SpTrainingStarted false and the file count at 0.
    ''' </summary>
    Private Sub SystemSetupInfo()
        'get registry entries for speech
        Dim TrRegPath As String = "SOFTWARE\\Microsoft\\Speech\\Preferences"
        Dim SpPrefs As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(TrRegPath, False)
        If Not SpPrefs Is Nothing Then
            ' GetValue returns the given default when the value is absent, so a missing entry
            ' reads as not completed, and as 99 for the tutorial.
            If SpPrefs.GetValue("en-US_CompletedSpeechConfiguration", 0) = 1 Then
                SpSetupCompleted = True
            End If
            SpTutorialBookMark = SpPrefs.GetValue("TutorialCompleted", 99)
            If SpTutorialBookMark = 1 Then
                SpTutorialCompleted = True
            Else
                SpTutorialCompleted = False
            End If
            SpTutorialTopicBookMark = SpPrefs.GetValue("TutorialTopicBookMark", 0)
            SpVoiceTrainingBookMark = SpPrefs.GetValue("VoiceTrainingBookMark", 0)
            SpPrefs.Close()
        End If

        'get training exist
        Dim SpTrainingPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Microsoft\Speech\Files\TrainingAudio"
        Try
            If My.Computer.FileSystem.DirectoryExists(SpTrainingPath) Then
                SpTrainingStarted = True
                Dim SpTrainingFiles = IO.Directory.GetFiles(SpTrainingPath)
                ' This is the number of files in the folder, and an empty folder gives 0.
                SpVoiceTrainingFiles = SpTrainingFiles.Length
            End If
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' The owner must be a Form1, whose SupportedOS flag decides this check. On failure the form is
    ''' locked to Cancel, and CriticalError lets it close without the confirmation prompt.
    ''' </summary>
    Private Sub CheckOSSupported()
        If Not CType(Owner, Form1).SupportedOS Then
            LabelInstructions.Text = "Sorry, but Speech Recognition is not available in this version of Windows. You need to install JalleTix on a computer with Windows Vista or later."
            LabelTitle.Text = "Speech Recognition Error."
            ButtonOK.Enabled = False
            ButtonCancel.Enabled = True
            MemoEdit1.Visible = False
            ButtonOpenCPL.Visible = False
            CriticalError = True
            CloseOK = True
        End If
    End Sub

    ''' <summary>
    ''' Same handling as CheckOSSupported, driven by the owner's SupportedCulture flag.
    ''' </summary>
    Private Sub CheckCultureSupported()
        If Not CType(Owner, Form1).SupportedCulture Then
            LabelInstructions.Text = "Speech Recognition is not available for the current language settings." & vbNewLine & vbNewLine & _
            "The Language setting for Speech Recognition in the Windows Control Panel must first " & _
            "be set to 'English - US'. If 'English - US' is available for your system, " & _
            "change the setting and restart JalleTix." & vbNewLine & vbNewLine & _
            "For more information on adding languages to Windows, check the JalleTix blog at www.support-portal.example/blog"
            LabelTitle.Text = "Speech Recognition Error."
            ButtonOK.Enabled = False
            ButtonCancel.Enabled = True
            MemoEdit1.Visible = False
            ButtonOpenCPL.Visible = False
            CriticalError = True
            CloseOK = True
        End If
    End Sub

    ''' <summary>
    ''' Launches the Windows tool chosen by CPLWindowToOpen. Each wizard is started through rundll32
    ''' on SpeechUX.dll; if Shell throws, the speech recognition control panel page opens instead,
    ''' and a failure to open that page is ignored.
    ''' </summary>
    Private Sub ButtonOpenCPL_Click(sender As Object, e As EventArgs) Handles ButtonOpenCPL.Click
        If CPLWindowToOpen = "MainSetup" Then
            Try
                Shell("control /name Microsoft.SpeechRecognitionOptions", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                'do nothing
            End Try

        ElseIf CPLWindowToOpen = "MicSetup" Then
            Try
                Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard MicTraining", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                Shell("control /name Microsoft.SpeechRecognitionOptions", AppWinStyle.MinimizedFocus)
            End Try

        ElseIf CPLWindowToOpen = "DoTraining" Then
            Try
                Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard UserTraining", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                Shell("control /name Microsoft.SpeechRecognitionOptions", AppWinStyle.MinimizedFocus)
            End Try

        ElseIf CPLWindowToOpen = "DoTutorial" Then
            Try
                Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard Tutorial", AppWinStyle.MinimizedFocus)
            Catch ex As Exception
                Shell("control /name Microsoft.SpeechRecognitionOptions", AppWinStyle.MinimizedFocus)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Advances the form one step per click. At step 0 the OS and culture checks run first and can
    ''' stop the test there; only when both pass does it move to the instructions and mark the form
    ''' as needing confirmation to close. At step 1 the recognizer is set up and the first sentence
    ''' is shown.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        'setup info
        If CurrentStep = 0 Then
            If Not CType(Owner, Form1).SupportedOS Then
                CheckOSSupported()
            ElseIf Not CType(Owner, Form1).SupportedCulture Then
                CheckCultureSupported()
            Else
                CurrentStep = CurrentStep + 1
                CloseOK = False
                InitInstructions()
            End If

            'show first sentence
        ElseIf CurrentStep = 1 Then
            CurrentStep = CurrentStep + 1
            InitSpeech()
            ShowSentence()

            'finish
        Else
            CloseOK = True
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel, the title bar close button and Me.Close all end here. Choosing No or Cancel in the
    ''' prompt keeps the form open; Yes stops recognition if it was set up.
    ''' </summary>
    Private Sub FormSpeechCheck_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If CriticalError = True Then
            Exit Sub
        End If

        If CloseOK = False Then
            Dim result As DialogResult
            result = MessageBox.Show("Are you sure want to cancel? The Speech Recognition test is not completed.", _
                                     "Speech Recognition Check", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)

            If result = Windows.Forms.DialogResult.No Or result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            Else
                If RecoInitialized = True Then
                    recoSpCheck.RecognizeAsyncStop()
                End If
                e.Cancel = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a free dictation grammar and the test grammar from XMLGrammarTest.xml in the
    ''' application folder, then wires the handlers. Both grammars are active at once, so a result
    ''' can come from either; recspell_SpeechRecognized tells them apart by rule name. This runs
    ''' only at step 1, so the handlers are added once per form.
    ''' </summary>
    Private Sub InitSpeech()
        recoSpCheck.RequestRecognizerUpdate()
        Dim gramd As DictationGrammar = New DictationGrammar("grammar:dictation")
        gramd.Name = "dictation"
        gramd.Weight = 1.0F
        gramd.Enabled = True
        recoSpCheck.LoadGrammar(gramd)
        Dim gramspell As Grammar = New Grammar(New SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarTest.xml"))
        gramspell.Name = "speechtest"
        recoSpCheck.LoadGrammar(gramspell)
        recoSpCheck.RequestRecognizerUpdate()
        recoSpCheck.MaxAlternates = 10
        AddHandler recoSpCheck.SpeechRecognized, AddressOf recspell_SpeechRecognized
        AddHandler recoSpCheck.AudioSignalProblemOccurred, AddressOf recognizer_AudioSignalProblemOccurred
        AddHandler recoSpCheck.AudioStateChanged, AddressOf recognizer_AudioStateChanged
        AddHandler recoSpCheck.AudioLevelUpdated, AddressOf recognizer_AudioLevelUpdated
        AddHandler recoSpCheck.RecognizeCompleted, AddressOf recognizer_RecognizeCompleted
        RecoInitialized = True
        TestInProgress = True
    End Sub


    ''' <summary>
    ''' Starts one recognition for the current sentence; RecognizeMode.Single ends after the first
    ''' result and raises RecognizeCompleted. Any exception, such as a missing audio device, is
    ''' treated as fatal: the form is marked CriticalError and closed without the prompt.
    ''' </summary>
    Private Sub StartSpeech()
        Try
            recoSpCheck.RequestRecognizerUpdate()
            recoSpCheck.SetInputToDefaultAudioDevice()
            recoSpCheck.RecognizeAsync(RecognizeMode.Single)
        Catch ex As Exception
            Dim result As DialogResult
            result = MessageBox.Show("Speech recognition is not available. Make sure a microphone is connected and set up.", "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ButtonOK.Enabled = False
            ButtonCancel.Enabled = True
            MemoEdit1.Visible = False
            ButtonOpenCPL.Visible = False
            CriticalError = True
            CloseOK = True
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Records the latest audio problem for the active sentence, overwriting earlier ones; each
    ''' text starts with ", ". These strings must keep the substrings that InitTestCompleted
    ''' searches for.
    ''' </summary>
    Private Sub recognizer_AudioSignalProblemOccurred(ByVal sender As Object, ByVal e As AudioSignalProblemOccurredEventArgs)
        If CurrentSentence < SentenceArray.Count And CurrentSentence > -1 Then
            If e.AudioSignalProblem = AudioSignalProblem.NoSignal Then
                AudioErrorArray.Item(CurrentSentence) = ", No Signal"
            ElseIf e.AudioSignalProblem = AudioSignalProblem.TooFast Then
                AudioErrorArray.Item(CurrentSentence) = ", Speech too fast."
            ElseIf e.AudioSignalProblem = AudioSignalProblem.TooLoud Then
                AudioErrorArray.Item(CurrentSentence) = ", Speech too loud."
            ElseIf e.AudioSignalProblem = AudioSignalProblem.TooNoisy Then
                AudioErrorArray.Item(CurrentSentence) = ", Too much background noise."
            ElseIf e.AudioSignalProblem = AudioSignalProblem.TooSlow Then
                AudioErrorArray.Item(CurrentSentence) = ", Speech too slow."
            ElseIf e.AudioSignalProblem = AudioSignalProblem.TooSoft Then
                AudioErrorArray.Item(CurrentSentence) = ", Speech too soft"
            ElseIf e.AudioSignalProblem = AudioSignalProblem.None Then
                AudioErrorArray.Item(CurrentSentence) = ", None"
            End If
        End If
    End Sub

    Private Sub recognizer_AudioStateChanged(ByVal sender As Object, ByVal e As AudioStateChangedEventArgs)
    End Sub

    ''' <summary>
    ''' Keeps the peak level heard during each sentence; the library reports levels from 0 to 100.
    ''' </summary>
    Private Sub recognizer_AudioLevelUpdated(ByVal sender As Object, ByVal e As AudioLevelUpdatedEventArgs)
        'scan for the highest audio level / breath.
        If CurrentSentence < SentenceArray.Count And CurrentSentence > -1 Then
            If e.AudioLevel > CInt(AudioHighArray.Item(CurrentSentence)) Then
                AudioHighArray.Item(CurrentSentence) = e.AudioLevel
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires once per sentence, after a result, a timeout or an error. Starting the next sentence
    ''' is left to Timer1 rather than done inside this handler.
    ''' </summary>
    Private Sub recognizer_RecognizeCompleted(ByVal sender As Object, ByVal e As RecognizeCompletedEventArgs)
        'record the error for the current sentence
        If Not e.Error Is Nothing Then
            If CurrentSentence < SentenceArray.Count And CurrentSentence > -1 Then
                RecoErrorArray.Item(CurrentSentence) = e.Error.Message.ToString
            End If
        End If

        'continue test
        MemoEdit1.Text = ""
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Stores the recognized text and the confidence (0 to 1) as a whole percentage, so 0.873
    ''' becomes 87. A sentence counts as correct only when the result carries semantic values and
    ''' its grammar's rule name is "SpeechTest", so results from the dictation grammar stay marked
    ''' incorrect.
    ''' </summary>
    Private Sub recspell_SpeechRecognized(ByVal sender As Object, ByVal e As SpeechRecognizedEventArgs)
        'can be used for special command handling here
        Dim result As SemanticValue = e.Result.Semantics
        If CurrentSentence < SentenceArray.Count And CurrentSentence > -1 Then
            ConfidenceArray.Item(CurrentSentence) = CInt(100 * CDbl(e.Result.Confidence.ToString))
            TextResultArray.Item(CurrentSentence) = e.Result.Text.ToString
            If result.Count > 0 Then
                If e.Result.Grammar.RuleName.ToString() = "SpeechTest" Then
                    CorrectArray.Item(CurrentSentence) = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next index and then either prompts for that sentence and starts recognition,
    ''' or, past the last of the ten, ends the test and builds the report. OK is disabled so the
    ''' user cannot skip ahead while reading.
    ''' </summary>
    Private Sub ShowSentence()
        'check if it's the last sentence
        CurrentSentence = CurrentSentence + 1
        ButtonOK.Enabled = False
        If CurrentSentence < SentenceArray.Count Then
            LabelInstructions.Text = "Read sentence #" & CurrentSentence + 1 & "."
            MemoEdit1.Text = SentenceArray.Item(CurrentSentence)
            StartSpeech()
        Else
            TestInProgress = False
            InitTestCompleted()
        End If


    End Sub

    ''' <summary>
    ''' Runs once per completed sentence. The timer disables itself first so it ticks only once,
    ''' stops the recognizer, processes pending window messages, then shows the next sentence while
    ''' the test is still in progress.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        recoSpCheck.RecognizeAsyncStop()
        Application.DoEvents()
        If TestInProgress = True Then
            ShowSentence()
        End If
    End Sub


    ''' <summary>
    ''' Disposal ends with CloseSpeechEngine, so the recognizer is cancelled and released along with
    ''' the form.
    ''' </summary>
    Private Sub FormSpeechCheck_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        CloseSpeechEngine()
    End Sub

    ''' <summary>
    ''' Cancelling rather than stopping discards any pending result, and DoEvents processes pending
    ''' window messages before Dispose.
    ''' </summary>
    Private Sub CloseSpeechEngine()
        If RecoInitialized = True Then
            recoSpCheck.RecognizeAsyncCancel()
            Application.DoEvents()
            recoSpCheck.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Opens the support web page in the default browser; if starting it throws, a message box says
    ''' the internet could not be reached.
    ''' </summary>
    Private Sub ButtonSupport_Click(sender As Object, e As EventArgs) Handles ButtonSupport.Click
        Dim Title As String = "JalleTix"
        Dim Message As String
        Dim Buttons As MessageBoxButtons

        Dim result As DialogResult
        Try
            System.Diagnostics.Process.Start("http://www.support-portal.example/support.html")
        Catch ex As Exception
            Message = "Sorry, could not access the internet."
            Buttons = MessageBoxButtons.OK
            result = MessageBox.Show(Message, Title, Buttons, MessageBoxIcon.Information)
        End Try

    End Sub
End Class
