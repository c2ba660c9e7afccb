' Stand-in for System.Speech Recognition: the recognizer's event arguments and enums.
Namespace System.Speech.Recognition

    Public Enum RecognizeMode
        [Single] = 0
        Multiple = 1
    End Enum

    Public Enum AudioSignalProblem
        None = 0
        TooNoisy = 1
        NoSignal = 2
        TooLoud = 3
        TooSoft = 4
        TooFast = 5
        TooSlow = 6
    End Enum

    Public MustInherit Class RecognitionEventArgs
        Inherits EventArgs
        Private ReadOnly eventResult As RecognitionResult

        Friend Sub New(ByVal result As RecognitionResult)
            eventResult = result
        End Sub

        Public ReadOnly Property Result As RecognitionResult
            Get
                Return eventResult
            End Get
        End Property
    End Class

    Public Class SpeechRecognizedEventArgs
        Inherits RecognitionEventArgs

        Friend Sub New(ByVal result As RecognitionResult)
            MyBase.New(result)
        End Sub
    End Class

    Public Class SpeechRecognitionRejectedEventArgs
        Inherits RecognitionEventArgs

        Friend Sub New(ByVal result As RecognitionResult)
            MyBase.New(result)
        End Sub
    End Class

    Public Class SpeechHypothesizedEventArgs
        Inherits RecognitionEventArgs

        Friend Sub New(ByVal result As RecognitionResult)
            MyBase.New(result)
        End Sub
    End Class

    Public Class RecognizeCompletedEventArgs
        Inherits AsyncCompletedEventArgs

        Friend Sub New(ByVal cancelled As Boolean)
            MyBase.New(Nothing, cancelled, Nothing)
        End Sub
    End Class

    ''' <summary>Declared for the handlers; with no sound the stand-in never raises it.</summary>
    Public Class AudioLevelUpdatedEventArgs
        Inherits EventArgs

        Friend Sub New()
        End Sub

        Public ReadOnly Property AudioLevel As Integer
    End Class

    ''' <summary>Declared for the handlers; with no sound the stand-in never raises it.</summary>
    Public Class AudioSignalProblemOccurredEventArgs
        Inherits EventArgs

        Friend Sub New()
        End Sub

        Public ReadOnly Property AudioSignalProblem As AudioSignalProblem
    End Class

    ''' <summary>Declared for the handlers; with no sound the stand-in never raises it.</summary>
    Public Class AudioStateChangedEventArgs
        Inherits EventArgs

        Friend Sub New()
        End Sub
    End Class

End Namespace
