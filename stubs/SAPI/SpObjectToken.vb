' Stand-in for SAPI: the object token of the current user's lexicon, and that lexicon, kept in a file in the user's application-data folder so it lasts between runs.
Namespace SpeechLib

    <ProgId("SAPI.SpObjectToken")>
    Public Class SpObjectToken
        Private tokenId As String = ""

        Public Sub SetId(ByVal Id As String)
            tokenId = Id
        End Sub

        ''' <summary>The current user's lexicon is the only object a token makes here.</summary>
        Public Function CreateInstance() As Object
            If Not tokenId.EndsWith("\CurrentUserLexicon", StringComparison.OrdinalIgnoreCase) Then
                Throw New COMException("This token has no object to create: " & tokenId)
            End If
            Return New SpLexicon()
        End Function
    End Class

    ''' <summary>
    ''' The user lexicon. Each line of its file is "word TAB language id", for a word with no
    ''' pronunciation, or "word TAB language id TAB part of speech TAB pronunciation".
    ''' </summary>
    Public Class SpLexicon
        Private Shared ReadOnly FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SAPI", "CurrentUserLexicon.txt")

        Friend Sub New()
        End Sub

        Public Sub AddPronunciation(ByVal bstrWord As String, ByVal LangId As Integer, Optional ByVal PartOfSpeech As Integer = 0, Optional ByVal bstrPronunciation As String = "")
            Dim entries As List(Of String()) = Load()
            If PartOfSpeech = 0 AndAlso bstrPronunciation = "" Then
                If entries.Exists(Function(e) e(0) = bstrWord AndAlso CInt(e(1)) = LangId) Then Return
                entries.Add({bstrWord, CStr(LangId)})
            Else
                entries.RemoveAll(Function(e) e(0) = bstrWord AndAlso CInt(e(1)) = LangId AndAlso e.Length = 2)
                If entries.Exists(Function(e) e(0) = bstrWord AndAlso CInt(e(1)) = LangId AndAlso CInt(e(2)) = PartOfSpeech AndAlso e(3) = bstrPronunciation) Then Return
                entries.Add({bstrWord, CStr(LangId), CStr(PartOfSpeech), bstrPronunciation})
            End If
            Save(entries)
        End Sub

        ''' <summary>Without a pronunciation every entry of the word goes; a word not in the lexicon is an error, as in SAPI.</summary>
        Public Sub RemovePronunciation(ByVal bstrWord As String, ByVal LangId As Integer, Optional ByVal PartOfSpeech As Integer = 0, Optional ByVal bstrPronunciation As String = "")
            Dim entries As List(Of String()) = Load()
            Dim removed As Integer = entries.RemoveAll(Function(e) e(0) = bstrWord AndAlso CInt(e(1)) = LangId AndAlso (bstrPronunciation = "" OrElse (e.Length = 4 AndAlso e(3) = bstrPronunciation)))
            If removed = 0 Then Throw New COMException("The word is not in the lexicon: " & bstrWord)
            Save(entries)
        End Sub

        ''' <summary>The words of the user lexicon (flag 1); the stand-in has no application lexicon.</summary>
        Public Function GetWords(Optional ByVal Flags As Integer = 3) As List(Of SpeechLexiconWord)
            Dim words As New List(Of SpeechLexiconWord)
            If (Flags And 1) = 0 Then Return words
            For Each entry As String() In Load()
                Dim word As SpeechLexiconWord = words.Find(Function(w) w.Word = entry(0) AndAlso w.LangId = CInt(entry(1)))
                If word Is Nothing Then
                    word = New SpeechLexiconWord(entry(0), CInt(entry(1)))
                    words.Add(word)
                End If
                If entry.Length = 4 Then word.Pronunciations.Add(New SpeechLexiconPronunciation(CInt(entry(2)), entry(3)))
            Next
            Return words
        End Function

        Private Shared Function Load() As List(Of String())
            If Not File.Exists(FilePath) Then Return New List(Of String())
            Return File.ReadAllLines(FilePath).Where(Function(l) l <> "").Select(Function(l) l.Split(ControlChars.Tab)).ToList()
        End Function

        Private Shared Sub Save(ByVal entries As List(Of String()))
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
            File.WriteAllLines(FilePath, entries.Select(Function(e) String.Join(ControlChars.Tab, e)))
        End Sub
    End Class

    Public Class SpeechLexiconWord
        Public ReadOnly Property Word As String
        Public ReadOnly Property LangId As Integer
        Public ReadOnly Property Pronunciations As New List(Of SpeechLexiconPronunciation)

        Friend Sub New(ByVal word As String, ByVal langId As Integer)
            Me.Word = word
            Me.LangId = langId
        End Sub
    End Class

    Public Class SpeechLexiconPronunciation
        Public ReadOnly Property PartOfSpeech As Integer
        Public ReadOnly Property Symbolic As String

        Friend Sub New(ByVal partOfSpeech As Integer, ByVal symbolic As String)
            Me.PartOfSpeech = partOfSpeech
            Me.Symbolic = symbolic
        End Sub
    End Class

End Namespace
