' Stand-in for DevExpress XtraSpellChecker: the spelling dialog that walks the misspelt words of an editor, and the options dialog.
Namespace DevExpress.XtraSpellChecker

    Friend Class SpellingForm
        Inherits Form

        Private ReadOnly Checker As SpellChecker
        Private ReadOnly Editor As Control
        Private ReadOnly LabelWord As New Label With {.Location = New Point(12, 12), .Size = New Size(300, 18)}
        Private ReadOnly TextChange As New TextBox With {.Location = New Point(12, 34), .Size = New Size(300, 22)}
        Private ReadOnly ListSuggestions As New ListBox With {.Location = New Point(12, 88), .Size = New Size(300, 160), .IntegralHeight = False}
        Private ReadOnly ButtonChange As Button
        ' The error shown, and the position in the text from which the next one is looked for.
        Private Current As SpellingError
        Private Position As Integer
        Friend Cancelled As Boolean

        Friend Sub New(ByVal checker As SpellChecker, ByVal editor As Control)
            Me.Checker = checker
            Me.Editor = editor
            Text = "Spelling"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(434, 262)
            Controls.AddRange(New Control() {LabelWord, TextChange, New Label With {.Text = "Suggestions:", .Location = New Point(12, 66), .Size = New Size(300, 18)}, ListSuggestions})
            AddButton("Ignore", 12, AddressOf IgnoreClick)
            AddButton("Ignore All", 46, AddressOf IgnoreAllClick)
            AddButton("Add", 80, AddressOf AddClick)
            ButtonChange = AddButton("Change", 126, AddressOf ChangeClick)
            AddButton("Options...", 172, AddressOf OptionsClick)
            CancelButton = AddButton("Cancel", 224, AddressOf CancelClick)
            AcceptButton = ButtonChange
            AddHandler ListSuggestions.SelectedIndexChanged, Sub() If ListSuggestions.SelectedItem IsNot Nothing Then TextChange.Text = CStr(ListSuggestions.SelectedItem)
            AddHandler ListSuggestions.DoubleClick, AddressOf ChangeClick
        End Sub

        Private Function AddButton(ByVal caption As String, ByVal top As Integer, ByVal handler As EventHandler) As Button
            Dim button As New Button With {.Text = caption, .Bounds = New Rectangle(324, top, 98, 26)}
            AddHandler button.Click, handler
            Controls.Add(button)
            Return button
        End Function

        ' Shows the next error from Position on; False (and the form closed) when there is none.
        Friend Function FindNext() As Boolean
            Dim text As String = SpellChecker.EditorText(Editor)
            Dim errors As List(Of SpellingError) = Checker.FindErrors(text, Position, text.Length, True)
            If errors.Count = 0 Then
                Current = Nothing
                If Visible Then Close()
                Return False
            End If
            Current = errors(0)
            SpellChecker.SelectInEditor(Editor, Current.Start, Current.Length)
            ListSuggestions.Items.Clear()
            If Current.Repeated Then
                LabelWord.Text = "Repeated word: " & Current.Word
                TextChange.Text = ""
                ButtonChange.Text = "Delete"
            Else
                LabelWord.Text = "Not in dictionary: " & Current.Word
                ListSuggestions.Items.AddRange(Checker.Suggest(Current.Word).Take(12).ToArray())
                TextChange.Text = If(ListSuggestions.Items.Count > 0, CStr(ListSuggestions.Items(0)), Current.Word)
                If ListSuggestions.Items.Count > 0 Then ListSuggestions.SelectedIndex = 0
                ButtonChange.Text = "Change"
            End If
            TextChange.Focus()
            Return True
        End Function

        Private Sub IgnoreClick(ByVal sender As Object, ByVal e As EventArgs)
            Position = Current.Start + Current.Length
            FindNext()
        End Sub

        Private Sub IgnoreAllClick(ByVal sender As Object, ByVal e As EventArgs)
            If Not Current.Repeated Then Checker.IgnoredWords.Add(Current.Word)
            IgnoreClick(sender, e)
        End Sub

        ' Adds the word to the first custom dictionary (or, with none, ignores it from now on).
        Private Sub AddClick(ByVal sender As Object, ByVal e As EventArgs)
            If Not Current.Repeated Then
                Dim custom As SpellCheckerCustomDictionary = Checker.Dictionaries.OfType(Of SpellCheckerCustomDictionary)().FirstOrDefault(Function(d) d.Load())
                If custom IsNot Nothing Then custom.Add(Current.Word) Else Checker.IgnoredWords.Add(Current.Word)
            End If
            IgnoreClick(sender, e)
        End Sub

        ' Puts the text of the Change box in place of the word; a repeated word with an empty box is
        ' deleted together with the white space before it.
        Private Sub ChangeClick(ByVal sender As Object, ByVal e As EventArgs)
            If Current.Repeated AndAlso TextChange.Text = "" Then
                SpellChecker.ReplaceInEditor(Editor, Current.Start - Current.Gap, Current.Gap + Current.Length, "")
                Position = Current.Start - Current.Gap
            Else
                SpellChecker.ReplaceInEditor(Editor, Current.Start, Current.Length, TextChange.Text)
                Position = Current.Start + TextChange.Text.Length
            End If
            FindNext()
        End Sub

        Private Sub OptionsClick(ByVal sender As Object, ByVal e As EventArgs)
            Checker.ShowOptions(Me)
            Position = Current.Start
            FindNext()
        End Sub

        Private Sub CancelClick(ByVal sender As Object, ByVal e As EventArgs)
            Close()
        End Sub

        ' Closed while a word is shown (Cancel, Escape or the close box), the check counts as cancelled.
        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            Cancelled = Current IsNot Nothing
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    Friend Class SpellingOptionsForm
        Inherits Form

        Private Shared ReadOnly Names() As String = {"IgnoreEmails", "IgnoreMixedCaseWords", "IgnoreRepeatedWords", "IgnoreUpperCaseWords", "IgnoreUrls", "IgnoreWordsWithNumbers"}
        Private Shared ReadOnly Captions() As String = {"Ignore e-mail addresses", "Ignore mixed-case words", "Ignore repeated words", "Ignore upper-case words", "Ignore URLs and file names", "Ignore words with numbers"}

        Friend Sub New(ByVal options As OptionsSpelling)
            Text = "Spelling Options"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(300, 240)
            Dim boxes As New List(Of CheckBox)
            For i As Integer = 0 To Names.Length - 1
                Dim value As DevExpress.Utils.DefaultBoolean = CallByName(options, Names(i), CallType.Get)
                ' Left at Default, repeated words are looked for and the rest are ignored.
                Dim box As New CheckBox With {.Text = Captions(i), .Location = New Point(16, 12 + i * 28), .Size = New Size(270, 24),
                    .Checked = value = DevExpress.Utils.DefaultBoolean.True OrElse (value = DevExpress.Utils.DefaultBoolean.Default AndAlso Names(i) <> "IgnoreRepeatedWords")}
                boxes.Add(box)
                Controls.Add(box)
            Next
            Dim ok As New Button With {.Text = "OK", .Bounds = New Rectangle(110, 200, 84, 26), .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Text = "Cancel", .Bounds = New Rectangle(204, 200, 84, 26), .DialogResult = DialogResult.Cancel}
            Controls.AddRange(New Control() {ok, cancel})
            AcceptButton = ok
            CancelButton = cancel
            AddHandler ok.Click, Sub()
                                     For i As Integer = 0 To Names.Length - 1
                                         CallByName(options, Names(i), CallType.Let, If(boxes(i).Checked, DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.False))
                                     Next
                                 End Sub
        End Sub
    End Class

End Namespace
