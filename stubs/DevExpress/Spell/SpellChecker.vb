' Stand-in for DevExpress XtraSpellChecker: the spell checker component, its options and the words it finds in a text.
Namespace DevExpress.XtraSpellChecker

    Public Enum SpellCheckMode
        OnDemand = 0
        AsYouType = 1
    End Enum

    Public Class OptionsSpelling
        Public Property IgnoreEmails As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IgnoreMixedCaseWords As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IgnoreRepeatedWords As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IgnoreUpperCaseWords As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IgnoreUrls As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property IgnoreWordsWithNumbers As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class FormShowingEventArgs
        Inherits EventArgs
    End Class

    Public Class DictionaryCollection
        Inherits List(Of SpellCheckerDictionaryBase)

        Public Shadows Function Add(ByVal dictionary As SpellCheckerDictionaryBase) As Integer
            MyBase.Add(dictionary)
            Return Count - 1
        End Function
    End Class

    ' A word of a text that the check stops at: misspelt, or the same word as the one before it.
    Friend Class SpellingError
        Public Start, Length As Integer
        ' For a repeated word, the length of the white space between it and the word it repeats.
        Public Gap As Integer
        Public Word As String
        Public Repeated As Boolean
    End Class

    Public Class SpellChecker
        Inherits Component

        Public Event AfterCheck As EventHandler
        Public Event OptionsFormShowing(ByVal sender As Object, ByVal e As FormShowingEventArgs)

        Public Property Culture As Globalization.CultureInfo
        Public Property ParentContainer As Control
        Private ReadOnly DictionaryList As New DictionaryCollection
        Private ReadOnly Options As New OptionsSpelling
        Private Mode As SpellCheckMode = SpellCheckMode.OnDemand
        ' Words the user chose to ignore everywhere, for as long as the checker lives.
        Friend ReadOnly IgnoredWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        ' The editors the checker marks misspelt words in while checking as you type.
        Private ReadOnly Editors As New List(Of Control)
        Private ReadOnly Markers As New Dictionary(Of Control, SpellingMarker)

        Private Shared ReadOnly WordPattern As New Text.RegularExpressions.Regex(
            "(?<url>\b(?:(?:https?|ftp)://|www\.)\S+)|(?<email>[\w.+-]+@[\w-]+(?:\.[\w-]+)+)|(?<word>[\p{L}\p{N}]+(?:['’][\p{L}\p{N}]+)*)")

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Dictionaries As DictionaryCollection
            Get
                Return DictionaryList
            End Get
        End Property

        Public ReadOnly Property OptionsSpelling As OptionsSpelling
            Get
                Return Options
            End Get
        End Property

        Public Property SpellCheckMode As SpellCheckMode
            Get
                Return Mode
            End Get
            Set(ByVal value As SpellCheckMode)
                Mode = value
                RefreshMarkers()
            End Set
        End Property

        ' The control is checked as you type (the options the checker itself holds apply to every control).
        Public Sub SetSpellCheckerOptions(ByVal control As Control, ByVal options As OptionsSpelling)
            If Not Editors.Contains(control) Then Editors.Add(control)
            RefreshMarkers()
        End Sub

        ' No menu of suggestions is offered on the editors here: the setting is taken and left unused.
        Public Sub SetShowSpellCheckMenu(ByVal control As Control, ByVal show As Boolean)
        End Sub

        ' Walks the misspelt words of the control's text in a dialog, then says the check is complete
        ' unless the user cancelled it.
        Public Sub Check(ByVal control As Control)
            Using dialog As New SpellingForm(Me, control)
                If dialog.FindNext() Then dialog.ShowDialog(control.FindForm())
                If Not dialog.Cancelled Then MessageBox.Show(control.FindForm(), "The spelling check is complete.", "Spelling", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Using
            RefreshMarkers()
            RaiseEvent AfterCheck(Me, EventArgs.Empty)
        End Sub

        ' The editor's text, with one character ("\n") for a paragraph end as its positions count it.
        Friend Shared Function EditorText(ByVal control As Control) As String
            Dim editor As DevExpress.XtraRichEdit.RichEditControl = TryCast(control, DevExpress.XtraRichEdit.RichEditControl)
            If editor IsNot Nothing Then Return editor.Document.GetText(editor.Document.Range).Replace(vbCrLf, vbLf)
            Return control.Text
        End Function

        Friend Shared Sub SelectInEditor(ByVal control As Control, ByVal start As Integer, ByVal length As Integer)
            Dim editor As DevExpress.XtraRichEdit.RichEditControl = TryCast(control, DevExpress.XtraRichEdit.RichEditControl)
            If editor IsNot Nothing Then
                editor.Document.Selection = editor.Document.CreateRange(start, length)
                editor.ScrollToCaret()
            ElseIf TypeOf control Is TextBoxBase Then
                DirectCast(control, TextBoxBase).Select(start, length)
                DirectCast(control, TextBoxBase).ScrollToCaret()
            End If
        End Sub

        Friend Shared Sub ReplaceInEditor(ByVal control As Control, ByVal start As Integer, ByVal length As Integer, ByVal text As String)
            Dim editor As DevExpress.XtraRichEdit.RichEditControl = TryCast(control, DevExpress.XtraRichEdit.RichEditControl)
            If editor IsNot Nothing Then
                editor.Document.Replace(editor.Document.CreateRange(start, length), text)
            ElseIf TypeOf control Is TextBoxBase Then
                DirectCast(control, TextBoxBase).Select(start, length)
                DirectCast(control, TextBoxBase).SelectedText = text
            Else
                control.Text = control.Text.Remove(start, length).Insert(start, text)
            End If
        End Sub

        Friend Sub ShowOptions(ByVal owner As IWin32Window)
            RaiseEvent OptionsFormShowing(Me, New FormShowingEventArgs)
            Using dialog As New SpellingOptionsForm(Options)
                dialog.ShowDialog(owner)
            End Using
        End Sub

        ' Attaches a marker to every editor while checking as you type, and takes them away otherwise.
        Friend Sub RefreshMarkers()
            For Each editor As Control In Editors
                Dim marker As SpellingMarker = Nothing
                If Markers.TryGetValue(editor, marker) Then
                    marker.Detach()
                    Markers.Remove(editor)
                End If
                If Mode = SpellCheckMode.AsYouType Then
                    marker = SpellingMarker.Attach(Me, editor)
                    If marker IsNot Nothing Then Markers(editor) = marker
                End If
            Next
        End Sub

        ' An option left at Default follows byDefault: repeated words are looked for, the rest ignored.
        Private Shared Function Ignores(ByVal value As DevExpress.Utils.DefaultBoolean, ByVal byDefault As Boolean) As Boolean
            If value = DevExpress.Utils.DefaultBoolean.Default Then Return byDefault
            Return value = DevExpress.Utils.DefaultBoolean.True
        End Function

        Friend Function IsCorrect(ByVal word As String) As Boolean
            If word.All(AddressOf Char.IsDigit) OrElse IgnoredWords.Contains(word) Then Return True
            If Ignores(Options.IgnoreWordsWithNumbers, True) AndAlso word.Any(AddressOf Char.IsDigit) Then Return True
            Dim letters As String = New String(word.Where(AddressOf Char.IsLetter).ToArray())
            If letters.Length > 1 AndAlso letters = letters.ToUpperInvariant() Then
                If Ignores(Options.IgnoreUpperCaseWords, True) Then Return True
            ElseIf letters.Length > 1 AndAlso letters.Substring(1) <> letters.Substring(1).ToLowerInvariant() Then
                If Ignores(Options.IgnoreMixedCaseWords, True) Then Return True
            End If
            Dim known As Boolean = False
            For Each dictionary As SpellCheckerDictionaryBase In DictionaryList.ToArray()
                If dictionary.Load() Then
                    If dictionary.Contains(word) OrElse dictionary.Contains(word.Replace("’"c, "'"c)) Then Return True
                    If TypeOf dictionary Is HunspellDictionary Then known = True
                End If
            Next
            ' Without a language dictionary that could be read (the user's own word list alone is not
            ' enough), nothing is taken for misspelt.
            Return Not known
        End Function

        Friend Function Suggest(ByVal word As String) As List(Of String)
            Dim result As New List(Of String)
            For Each dictionary As SpellCheckerDictionaryBase In DictionaryList.ToArray()
                If dictionary.Load() Then
                    For Each suggestion As String In dictionary.Suggest(word)
                        If Not result.Contains(suggestion) Then result.Add(suggestion)
                    Next
                End If
            Next
            Return result
        End Function

        Private Shared Function IsWordChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "'"c OrElse c = "’"c
        End Function

        ' The words to stop at in text(first to last - 1), a word that overlaps first or last taken
        ' whole; the word before first is read too, to tell whether the next one repeats it.
        Friend Function FindErrors(ByVal text As String, ByVal first As Integer, ByVal last As Integer, Optional ByVal firstOnly As Boolean = False) As List(Of SpellingError)
            Dim result As New List(Of SpellingError)
            first = Math.Max(0, Math.Min(first, text.Length))
            Do While first > 0 AndAlso first < text.Length AndAlso IsWordChar(text(first - 1)) AndAlso IsWordChar(text(first))
                first -= 1
            Loop
            Dim from As Integer = first
            Do While from > 0 AndAlso Char.IsWhiteSpace(text(from - 1))
                from -= 1
            Loop
            Do While from > 0 AndAlso IsWordChar(text(from - 1))
                from -= 1
            Loop
            Dim previous As Text.RegularExpressions.Match = Nothing
            Dim found As Text.RegularExpressions.Match = WordPattern.Match(text, from)
            Do While found.Success AndAlso found.Index < last
                If found.Index >= first Then
                    Dim word As String = found.Value
                    Dim wrong As Boolean
                    If found.Groups("url").Success Then
                        wrong = Not Ignores(Options.IgnoreUrls, True)
                    ElseIf found.Groups("email").Success Then
                        wrong = Not Ignores(Options.IgnoreEmails, True)
                    Else
                        wrong = Not IsCorrect(word)
                    End If
                    Dim gap As String = If(previous Is Nothing, "x", text.Substring(previous.Index + previous.Length, found.Index - previous.Index - previous.Length))
                    Dim repeated As Boolean = Not wrong AndAlso gap.Trim() = "" AndAlso Not Ignores(Options.IgnoreRepeatedWords, False) AndAlso
                        String.Equals(previous.Value, word, StringComparison.OrdinalIgnoreCase) AndAlso Not word.All(AddressOf Char.IsDigit)
                    If wrong OrElse repeated Then
                        result.Add(New SpellingError With {.Start = found.Index, .Length = found.Length, .Word = word, .Repeated = repeated, .Gap = If(repeated, gap.Length, 0)})
                        If firstOnly Then Exit Do
                    End If
                End If
                previous = found
                found = found.NextMatch()
            Loop
            Return result
        End Function
    End Class

End Namespace
