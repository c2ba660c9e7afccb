' Stand-in for SAPI: the voice, which "speaks" by writing the text to standard output.
Namespace SpeechLib

    <ProgId("Sapi.SpVoice")>
    Public Class SpVoice

        ''' <summary>Returns the stream number, always 1 here.</summary>
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As Integer = 0) As Integer
            Console.WriteLine("Speaking: " & Text)
            Return 1
        End Function
    End Class

End Namespace
