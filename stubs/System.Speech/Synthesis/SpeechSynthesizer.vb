' Stand-in for System.Speech Synthesis: SpeechSynthesizer, which "speaks" by writing the text to standard output.
Namespace System.Speech.Synthesis

    ''' <summary>
    ''' The System.Speech enumeration also has a Paused value, which this stub lacks.
    ''' </summary>
    Public Enum SynthesizerState
        Ready = 0
        Speaking = 1
    End Enum

    Public Class Prompt
        Friend Cancelled As Boolean

        Friend Sub New()
        End Sub
    End Class

    Public Class SpeakCompletedEventArgs
        Inherits AsyncCompletedEventArgs

        Friend Sub New(ByVal prompt As Prompt)
            MyBase.New(Nothing, prompt.Cancelled, prompt)
        End Sub
    End Class

    Public NotInheritable Class SpeechSynthesizer
        Implements IDisposable

        Private ReadOnly context As SynchronizationContext
        Private ReadOnly pending As New List(Of Prompt)
        Private disposed As Boolean

        Public Event SpeakCompleted As EventHandler(Of SpeakCompletedEventArgs)

        ''' <summary>SpeakCompleted is raised through the synchronization context of the creating thread.</summary>
        Public Sub New()
            context = If(SynchronizationContext.Current, New SynchronizationContext())
        End Sub

        ''' <summary>Speaking while a prompt is queued and not cancelled.</summary>
        Public ReadOnly Property State As SynthesizerState
            Get
                SyncLock pending
                    Return If(pending.Exists(Function(p) Not p.Cancelled), SynthesizerState.Speaking, SynthesizerState.Ready)
                End SyncLock
            End Get
        End Property

        ''' <summary>Standard output is the only output here.</summary>
        Public Sub SetOutputToDefaultAudioDevice()
            CheckDisposed()
        End Sub

        ''' <summary>Writes "Speaking: text" at once; SpeakCompleted follows asynchronously.</summary>
        Public Function SpeakAsync(ByVal textToSpeak As String) As Prompt
            CheckDisposed()
            Dim prompt As New Prompt()
            Console.WriteLine("Speaking: " & textToSpeak)
            SyncLock pending
                pending.Add(prompt)
            End SyncLock
            context.Post(Sub(state) Complete(prompt), Nothing)
            Return prompt
        End Function

        ''' <summary>The queued prompts complete as cancelled.</summary>
        Public Sub SpeakAsyncCancelAll()
            CheckDisposed()
            SyncLock pending
                For Each prompt As Prompt In pending
                    prompt.Cancelled = True
                Next
            End SyncLock
        End Sub

        Private Sub Complete(ByVal prompt As Prompt)
            SyncLock pending
                If disposed OrElse Not pending.Remove(prompt) Then Return
            End SyncLock
            RaiseEvent SpeakCompleted(Me, New SpeakCompletedEventArgs(prompt))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            disposed = True
        End Sub

        Private Sub CheckDisposed()
            If disposed Then Throw New ObjectDisposedException(NameOf(SpeechSynthesizer))
        End Sub
    End Class

End Namespace
