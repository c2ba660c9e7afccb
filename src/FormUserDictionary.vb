''' <summary>
''' Lists the current user's US English speech lexicon entries and lets one be picked for editing.
''' On show, UpdateWordList fills the list through late-bound SAPI objects, then the selection is
''' cleared and Edit and Delete start disabled. Picking an entry enables both buttons, and Edit
''' passes the selected text to FormAddWord modally.
''' </summary>
Public Class FormUserDictionary

#Region " Variables "

#End Region

#Region " Events "
    Private Sub FormUserDictionary_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        UpdateWordList()
        Me.ListBoxWordList.SelectedIndex = -1
        ' Disabling comes after the reset so a selection-change event raised by it cannot leave
        ' the buttons enabled.
        Me.ButtonEdit.Enabled = False
        Me.ButtonDelete.Enabled = False
    End Sub
#End Region

#Region " Methods "
    Private Sub UpdateWordList()
        Dim UserDictionary As Object, Lexicon As Object, Words As Object, Word As Object
        Dim Pronunciations As Object, Pronunciation As Object, strWord As String
        strWord = ""
        Lexicon = CreateObject("SAPI.SpObjectToken")
        Lexicon.SetId("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Speech\CurrentUserLexicon")
        UserDictionary = Lexicon.CreateInstance()
        Words = UserDictionary.GetWords(1)
        Me.ListBoxWordList.Items.Clear()
        For Each Word In Words
            If Word.LangId = 1033 Then 'Only show en-us words and phrases
                Pronunciations = Word.Pronunciations
                If Pronunciations.Count() = 0 Then
                    Me.ListBoxWordList.Items.Add(Word.word)
                Else
                    ' Each pronunciation adds its own entry, so a word with two appears twice, as
                    ' "word (a)" and "word (b)". Resetting strWord each pass stops suffixes piling
                    ' up.
                    For Each Pronunciation In Pronunciations
                        strWord = Word.word
                        ' Part of speech 61440 is shown as blocked instead of with its symbolic
                        ' pronunciation.
                        If Pronunciation.PartOfSpeech = 61440 Then
                            Const strBlock As String = " (BLOCKED)"
                            strWord = strWord & strBlock
                            Me.ListBoxWordList.Items.Add(strWord)
                        Else
                            strWord = strWord & " (" & Pronunciation.Symbolic & ")"
                            Me.ListBoxWordList.Items.Add(strWord)
                        End If
                    Next Pronunciation
                End If
            End If
        Next Word
        Me.ListBoxWordList.SortOrder = SortOrder.Ascending
    End Sub

    Private Sub ListBoxWordList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListBoxWordList.SelectedIndexChanged
        Me.ButtonEdit.Enabled = True
        Me.ButtonDelete.Enabled = True
    End Sub

    Private Sub ButtonEdit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonEdit.Click
        ' This passes the full display text, including any pronunciation or BLOCKED suffix.
        FormAddWord.SelectedWord = Me.ListBoxWordList.SelectedItem
        FormAddWord.ShowDialog()
    End Sub
#End Region

End Class
