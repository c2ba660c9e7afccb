' Stand-in for System.Speech Recognition: SpeechRecognitionEngine, and the default audio device, which is the program's standard input (each line one utterance).
Namespace System.Speech.Recognition

    Public Class SpeechRecognitionEngine
        Implements IDisposable

        ''' <summary>
        ''' Every recognition here gets one of these fixed confidences, 0.9 for a rule grammar match
        ''' and 0.7 for dictation, whereas System.Speech reports a confidence that varies with the
        ''' input.
        ''' </summary>
        Private Const RuleConfidence As Single = 0.9F
        Private Const DictationConfidence As Single = 0.7F
        Private Shared ReadOnly EndPunctuation As Char() = {"."c, "?"c, "!"c, ","c, ";"c, ":"c}

        Private ReadOnly loadedGrammars As New List(Of Grammar)
        Private context As SynchronizationContext
        Private inputSet As Boolean
        Private fromDefaultDevice As Boolean
        Private recognizing As Boolean
        Private currentMode As RecognizeMode
        Private disposed As Boolean

        Public Event SpeechRecognized As EventHandler(Of SpeechRecognizedEventArgs)
        Public Event SpeechHypothesized As EventHandler(Of SpeechHypothesizedEventArgs)
        Public Event SpeechRecognitionRejected As EventHandler(Of SpeechRecognitionRejectedEventArgs)
        Public Event RecognizeCompleted As EventHandler(Of RecognizeCompletedEventArgs)
        ''' <summary>
        ''' AudioLevelUpdated, AudioSignalProblemOccurred and AudioStateChanged are declared but
        ''' never raised in this stub, while System.Speech raises them as it takes audio input.
        ''' </summary>
        Public Event AudioLevelUpdated As EventHandler(Of AudioLevelUpdatedEventArgs)
        Public Event AudioSignalProblemOccurred As EventHandler(Of AudioSignalProblemOccurredEventArgs)
        Public Event AudioStateChanged As EventHandler(Of AudioStateChangedEventArgs)

        ''' <summary>Events of live input are raised through the synchronization context of the creating thread.</summary>
        Public Sub New()
            context = SynchronizationContext.Current
        End Sub

        Public ReadOnly Property RecognizerInfo As New RecognizerInfo()

        Public Property MaxAlternates As Integer = 10

        Public ReadOnly Property Grammars As ReadOnlyCollection(Of Grammar)
            Get
                Return New ReadOnlyCollection(Of Grammar)(loadedGrammars)
            End Get
        End Property

        Public Sub LoadGrammar(ByVal grammar As Grammar)
            CheckDisposed()
            If grammar Is Nothing Then Throw New ArgumentNullException(NameOf(grammar))
            If grammar.Culture IsNot Nothing AndAlso Not String.Equals(grammar.Culture.Name, RecognizerInfo.Culture.Name, StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("The language for the grammar does not match the language of the speech recognizer.")
            End If
            loadedGrammars.Add(grammar)
        End Sub

        Public Sub UnloadGrammar(ByVal grammar As Grammar)
            CheckDisposed()
            If Not loadedGrammars.Remove(grammar) Then Throw New ArgumentException("The grammar is not loaded in this recognizer.")
        End Sub

        ''' <summary>Grammar changes take effect at once here, so there is nothing to wait for.</summary>
        Public Sub RequestRecognizerUpdate()
            ' This stub never raises a RecognizerUpdateReached event, which System.Speech raises
            ' once the recognizer has paused for the update.
            CheckDisposed()
        End Sub

        Public Sub SetInputToDefaultAudioDevice()
            CheckDisposed()
            inputSet = True
            fromDefaultDevice = True
            If recognizing Then DefaultAudioDevice.Attach(Me)
        End Sub

        Public Sub SetInputToNull()
            CheckDisposed()
            inputSet = True
            fromDefaultDevice = False
            DefaultAudioDevice.Detach(Me)
        End Sub

        ''' <summary>Single mode stops after one utterance; Multiple goes on until cancelled or stopped.</summary>
        Public Sub RecognizeAsync(ByVal mode As RecognizeMode)
            CheckDisposed()
            If recognizing Then Throw New InvalidOperationException("Cannot perform this operation while the recognizer is doing recognition.")
            If Not inputSet Then Throw New InvalidOperationException("The input to the recognizer has not been set.")
            If context Is Nothing Then context = SynchronizationContext.Current
            recognizing = True
            currentMode = mode
            If fromDefaultDevice Then DefaultAudioDevice.Attach(Me)
        End Sub

        Public Sub RecognizeAsyncCancel()
            StopRecognizing(True)
        End Sub

        Public Sub RecognizeAsyncStop()
            StopRecognizing(False)
        End Sub

        ''' <summary>Recognizes the text at once: the events are raised first, then the result (Nothing if rejected) is returned.</summary>
        Public Function EmulateRecognize(ByVal inputText As String) As RecognitionResult
            CheckDisposed()
            If String.IsNullOrEmpty(inputText) Then Throw New ArgumentException("The input text is empty.", NameOf(inputText))
            Return Hear(inputText)
        End Function

        ''' <summary>Matching ignores case whatever the options.</summary>
        Public Function EmulateRecognize(ByVal inputText As String, ByVal compareOptions As CompareOptions) As RecognitionResult
            ' The compareOptions argument is ignored in this stub, whereas System.Speech uses it
            ' when it matches the text against the grammars.
            Return EmulateRecognize(inputText)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            disposed = True
            recognizing = False
            DefaultAudioDevice.Detach(Me)
        End Sub

        ''' <summary>Called on the reader thread for each line of standard input.</summary>
        Friend Sub HearLine(ByVal line As String)
            Post(Sub()
                     If disposed OrElse Not recognizing OrElse Not fromDefaultDevice Then Return
                     Hear(line)
                     If currentMode = RecognizeMode.Single AndAlso recognizing Then
                         recognizing = False
                         DefaultAudioDevice.Detach(Me)
                         RaiseEvent RecognizeCompleted(Me, New RecognizeCompletedEventArgs(False))
                     End If
                 End Sub)
        End Sub

        Private Function Hear(ByVal utterance As String) As RecognitionResult
            Dim result As RecognitionResult = Recognize(utterance)
            If result Is Nothing Then
                RaiseEvent SpeechRecognitionRejected(Me, New SpeechRecognitionRejectedEventArgs(
                    New RecognitionResult(SplitWords(utterance), 0.0F, Nothing, New SemanticValue(Nothing, 0.0F))))
            Else
                RaiseEvent SpeechHypothesized(Me, New SpeechHypothesizedEventArgs(result))
                RaiseEvent SpeechRecognized(Me, New SpeechRecognizedEventArgs(result))
            End If
            Return result
        End Function

        ''' <summary>
        ''' The enabled rule grammars are tried in load order, case and end punctuation aside; the
        ''' first whole match wins. Otherwise an enabled dictation grammar takes the phrase as it is.
        ''' </summary>
        Private Function Recognize(ByVal utterance As String) As RecognitionResult
            Dim words As String() = SplitWords(utterance.Trim().TrimEnd(EndPunctuation))
            ' A phrase of punctuation alone (".", ",") is no command but is still dictation.
            If SplitWords(utterance).Length = 0 Then Return Nothing
            For Each grammar As Grammar In loadedGrammars
                If grammar.Enabled AndAlso Not TypeOf grammar Is DictationGrammar Then
                    Dim root As SemanticFrame = grammar.Match(words)
                    If root IsNot Nothing Then
                        Return New RecognitionResult(root.Text, RuleConfidence, grammar,
                            SemanticValue.FromOut(If(root.Assigned, root.Out, Nothing), RuleConfidence))
                    End If
                End If
            Next
            For Each grammar As Grammar In loadedGrammars
                If grammar.Enabled AndAlso TypeOf grammar Is DictationGrammar Then
                    Return New RecognitionResult(SplitWords(utterance), DictationConfidence, grammar, New SemanticValue(Nothing, DictationConfidence))
                End If
            Next
            Return Nothing
        End Function

        Private Shared Function SplitWords(ByVal text As String) As String()
            Return text.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        End Function

        Private Sub StopRecognizing(ByVal cancelled As Boolean)
            CheckDisposed()
            If Not recognizing Then Return
            recognizing = False
            DefaultAudioDevice.Detach(Me)
            Post(Sub()
                     If Not disposed Then RaiseEvent RecognizeCompleted(Me, New RecognizeCompletedEventArgs(cancelled))
                 End Sub)
        End Sub

        Private Sub Post(ByVal action As Action)
            Dim target As SynchronizationContext = If(context, New SynchronizationContext())
            target.Post(Sub(state) action(), Nothing)
        End Sub

        Private Sub CheckDisposed()
            If disposed Then Throw New ObjectDisposedException(NameOf(SpeechRecognitionEngine))
        End Sub
    End Class

    ''' <summary>
    ''' The default audio device: one background thread reads standard input, started when the
    ''' first engine listens, and hands each non-blank line to every engine listening then.
    ''' </summary>
    Friend Module DefaultAudioDevice
        Private ReadOnly listeners As New List(Of SpeechRecognitionEngine)
        Private reader As Thread

        Public Sub Attach(ByVal engine As SpeechRecognitionEngine)
            SyncLock listeners
                If Not listeners.Contains(engine) Then listeners.Add(engine)
                If reader Is Nothing Then
                    reader = New Thread(AddressOf ReadLines) With {.IsBackground = True, .Name = "Default audio device"}
                    reader.Start()
                End If
            End SyncLock
        End Sub

        Public Sub Detach(ByVal engine As SpeechRecognitionEngine)
            SyncLock listeners
                listeners.Remove(engine)
            End SyncLock
        End Sub

        ''' <summary>Ends at the end of input, or when standard input can't be read.</summary>
        Private Sub ReadLines()
            Do
                Dim line As String
                Try
                    line = Console.In.ReadLine()
                Catch ex As IO.IOException
                    Exit Do
                End Try
                If line Is Nothing Then Exit Do
                If line.Trim() = "" Then Continue Do
                Dim engines As SpeechRecognitionEngine()
                SyncLock listeners
                    engines = listeners.ToArray()
                End SyncLock
                For Each engine As SpeechRecognitionEngine In engines
                    engine.HearLine(line)
                Next
            Loop
        End Sub
    End Module

End Namespace
