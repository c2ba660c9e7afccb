' Stand-in for NHunspell: the Hunspell spell checker, handing on to WeCantSpell.Hunspell.
Namespace NHunspell
    Public Class Hunspell
        Implements IDisposable

        Private Words As WeCantSpell.Hunspell.WordList

        Public Sub New(ByVal affFile As String, ByVal dictFile As String)
            Words = WeCantSpell.Hunspell.WordList.CreateFromFiles(dictFile, affFile)
        End Sub

        ' The roots Hunspell finds for the word as written and in lower case (e.g. "happy" for
        ' "Happiest"); a word with no root of its own is its own stem. MyThes looks these up.
        Friend Function Stems(ByVal word As String) As List(Of String)
            Dim result As New List(Of String)
            If Words Is Nothing OrElse String.IsNullOrEmpty(word) Then Return result
            For Each form As String In New String() {word, word.ToLowerInvariant()}
                Dim details = Words.CheckDetails(form)
                If details.Correct Then
                    Dim root As String = If(String.IsNullOrEmpty(details.Root), form, details.Root)
                    If Not result.Contains(root) Then result.Add(root)
                End If
            Next
            Return result
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Words = Nothing
        End Sub
    End Class
End Namespace
