' Stand-in for NHunspell: the MyThes thesaurus (reads the .idx index and the .dat entries) and its results.
Namespace NHunspell
    Public Class MyThes
        Private ReadOnly DataPath As String
        Private ReadOnly DataEncoding As Encoding
        ' Offsets into the .dat file, by lower-case entry word, from the .idx file beside it.
        Private ReadOnly Offsets As New Dictionary(Of String, Long)(StringComparer.Ordinal)

        Public Sub New(ByVal datFile As String)
            DataPath = datFile
            Using data As New FileStream(datFile, FileMode.Open, FileAccess.Read)
                DataEncoding = EncodingNamed(ReadLine(data, Encoding.ASCII))
            End Using
            Using index As New StreamReader(Path.ChangeExtension(datFile, ".idx"), DataEncoding)
                index.ReadLine() ' encoding
                index.ReadLine() ' number of entries
                Dim line As String = index.ReadLine()
                Do While line IsNot Nothing
                    Dim bar As Integer = line.LastIndexOf("|"c)
                    Dim offset As Long
                    If bar > 0 AndAlso Long.TryParse(line.Substring(bar + 1), offset) Then Offsets(line.Substring(0, bar).ToLowerInvariant()) = offset
                    line = index.ReadLine()
                Loop
            End Using
        End Sub

        ' The meanings of a word; when the word has no entry, those of its stems. Nothing when none is found.
        Public Function Lookup(ByVal word As String, ByVal stemming As Hunspell) As ThesResult
            If String.IsNullOrEmpty(word) Then Return Nothing
            Dim result As ThesResult = Lookup(word.Trim())
            If result Is Nothing AndAlso stemming IsNot Nothing Then
                For Each stem As String In stemming.Stems(word.Trim())
                    result = Lookup(stem)
                    If result IsNot Nothing Then Exit For
                Next
            End If
            Return result
        End Function

        Private Function Lookup(ByVal word As String) As ThesResult
            Dim offset As Long
            If Not Offsets.TryGetValue(word.ToLowerInvariant(), offset) Then Return Nothing
            Dim result As New ThesResult
            Using data As New FileStream(DataPath, FileMode.Open, FileAccess.Read)
                data.Position = offset
                ' The entry line is "word|number of meanings"; each meaning line is "(part of speech)|synonym|...",
                ' the part of speech, e.g. "(adj)", being the meaning's description.
                Dim head As String = ReadLine(data, DataEncoding)
                Dim count As Integer
                Integer.TryParse(head.Substring(head.LastIndexOf("|"c) + 1), count)
                For i As Integer = 1 To count
                    Dim fields() As String = ReadLine(data, DataEncoding).Split("|"c)
                    result.Meanings.Add(New ThesMeaning(fields(0), New List(Of String)(fields.Skip(1).Where(Function(s) s <> ""))))
                Next
            End Using
            If result.Meanings.Count = 0 Then Return Nothing
            Return result
        End Function

        ' One line of bytes from the current position of the stream, without its line end.
        Private Shared Function ReadLine(ByVal data As Stream, ByVal enc As Encoding) As String
            Dim bytes As New List(Of Byte)
            Dim b As Integer = data.ReadByte()
            Do While b >= 0 AndAlso b <> 10
                If b <> 13 Then bytes.Add(CByte(b))
                b = data.ReadByte()
            Loop
            Return enc.GetString(bytes.ToArray())
        End Function

        ' The encoding the first line of the .dat file names, e.g. "UTF-8" or "ISO8859-1".
        Private Shared Function EncodingNamed(ByVal name As String) As Encoding
            name = name.Trim()
            If name.StartsWith("ISO", StringComparison.OrdinalIgnoreCase) AndAlso Not name.StartsWith("ISO-", StringComparison.OrdinalIgnoreCase) Then name = "ISO-" & name.Substring(3)
            Try
                Return Encoding.GetEncoding(name)
            Catch ex As ArgumentException
                Return Encoding.UTF8
            End Try
        End Function
    End Class

    Public Class ThesResult
        Private ReadOnly MeaningList As New List(Of ThesMeaning)
        Public ReadOnly Property Meanings As List(Of ThesMeaning)
            Get
                Return MeaningList
            End Get
        End Property
    End Class

    Public Class ThesMeaning
        Private ReadOnly Text As String
        Private ReadOnly Words As List(Of String)
        Friend Sub New(ByVal description As String, ByVal synonyms As List(Of String))
            Text = description
            Words = synonyms
        End Sub
        Public ReadOnly Property Description As String
            Get
                Return Text
            End Get
        End Property
        Public ReadOnly Property Synonyms As List(Of String)
            Get
                Return Words
            End Get
        End Property
    End Class
End Namespace
