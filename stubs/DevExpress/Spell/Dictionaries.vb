' Stand-in for DevExpress XtraSpellChecker: the dictionaries (Hunspell files through WeCantSpell.Hunspell, and the custom word list).
Namespace DevExpress.XtraSpellChecker

    Public MustInherit Class SpellCheckerDictionaryBase
        Public Property Culture As Globalization.CultureInfo
        Public Property DictionaryPath As String

        ' Reads the files when their paths have changed since the last call. False while they can't be
        ' read: such a dictionary takes no part in the check.
        Friend MustOverride Function Load() As Boolean
        Friend MustOverride Function Contains(ByVal word As String) As Boolean
        Friend MustOverride Function Suggest(ByVal word As String) As IEnumerable(Of String)
    End Class

    Public Class HunspellDictionary
        Inherits SpellCheckerDictionaryBase

        Public Property GrammarPath As String
        Private Words As WeCantSpell.Hunspell.WordList
        ' The paths last read (or tried).
        Private LoadedPaths As String

        Friend Overrides Function Load() As Boolean
            Dim paths As String = DictionaryPath & "|" & GrammarPath
            If paths <> LoadedPaths Then
                LoadedPaths = paths
                Words = Nothing
                Try
                    Words = WeCantSpell.Hunspell.WordList.CreateFromFiles(DictionaryPath, GrammarPath)
                Catch ex As Exception
                End Try
            End If
            Return Words IsNot Nothing
        End Function

        Friend Overrides Function Contains(ByVal word As String) As Boolean
            Return Load() AndAlso Words.Check(word)
        End Function

        Friend Overrides Function Suggest(ByVal word As String) As IEnumerable(Of String)
            If Not Load() Then Return New String() {}
            Return Words.Suggest(word)
        End Function
    End Class

    Public Class SpellCheckerCustomDictionary
        Inherits SpellCheckerDictionaryBase

        Public Property AlphabetPath As String
        Public Property CacheKey As String
        Public Property Encoding As Text.Encoding
        Private ReadOnly Words As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Private Alphabet As String = ""
        Private LoadedPaths As String

        ' A missing word file is an empty list (Add creates the file).
        Friend Overrides Function Load() As Boolean
            Dim paths As String = DictionaryPath & "|" & AlphabetPath
            If paths <> LoadedPaths Then
                LoadedPaths = paths
                Words.Clear()
                Alphabet = ""
                Try
                    If File.Exists(DictionaryPath) Then
                        For Each line As String In File.ReadAllLines(DictionaryPath, FileEncoding)
                            If line.Trim() <> "" Then Words.Add(line.Trim())
                        Next
                    End If
                    If File.Exists(AlphabetPath) Then Alphabet = File.ReadAllText(AlphabetPath, FileEncoding).Trim().ToLowerInvariant()
                Catch ex As Exception
                End Try
            End If
            Return Not String.IsNullOrEmpty(DictionaryPath)
        End Function

        Private ReadOnly Property FileEncoding As Text.Encoding
            Get
                Return If(Encoding, New Text.UTF8Encoding(False))
            End Get
        End Property

        Friend Overrides Function Contains(ByVal word As String) As Boolean
            Return Load() AndAlso Words.Contains(word)
        End Function

        ' Adds the word to the list and appends it to the word file.
        Public Sub Add(ByVal word As String)
            If Not Load() OrElse String.IsNullOrEmpty(word) OrElse Words.Contains(word) Then Return
            Words.Add(word)
            File.AppendAllText(DictionaryPath, word & Environment.NewLine, FileEncoding)
        End Sub

        ' The words of the list one letter of the alphabet away from the word: a letter left out,
        ' added, changed, or two letters swapped.
        Friend Overrides Function Suggest(ByVal word As String) As IEnumerable(Of String)
            Dim result As New List(Of String)
            If Not Load() OrElse Words.Count = 0 Then Return result
            Dim w As String = word.ToLowerInvariant()
            Dim candidates As New List(Of String)
            For i As Integer = 0 To w.Length
                If i < w.Length Then candidates.Add(w.Remove(i, 1))
                If i < w.Length - 1 Then candidates.Add(w.Substring(0, i) & w(i + 1) & w(i) & w.Substring(i + 2))
                For Each letter As Char In Alphabet
                    candidates.Add(w.Insert(i, letter))
                    If i < w.Length Then candidates.Add(w.Substring(0, i) & letter & w.Substring(i + 1))
                Next
            Next
            Dim found As String = Nothing
            For Each candidate As String In candidates
                If Words.TryGetValue(candidate, found) AndAlso Not result.Contains(found) Then result.Add(found)
            Next
            Return result
        End Function
    End Class

End Namespace
