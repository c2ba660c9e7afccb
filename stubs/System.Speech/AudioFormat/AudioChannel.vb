' Stand-in for System.Speech AudioFormat: the namespace is only imported by src/ (Form1.ToolsAndDictation.vb, Form1.SelectParagraphsAndSentences.vb); this one enum makes it exist.
Namespace System.Speech.AudioFormat

    Public Enum AudioChannel
        Mono = 1
        Stereo = 2
    End Enum

End Namespace
