Imports NHunspell
Imports DevExpress.XtraEditors.Controls
Public Class FormThesaurus
    Dim thes As New MyThes(FormLaunch.DictionaryPath + "\th_en_US_new.dat")
    Friend ReplacementWord, InitialWord As String
    Friend ReplaceFlag As Boolean

    Private Sub FormThesaurus_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        CheckBackButton()
        ComboBoxSearchWord.Focus()
        ' Cleared on every show, so the caller reads an empty string unless Replace was clicked.
        ReplacementWord = ""

        ' InitialWord is set by the caller before showing. An empty value opens the form blank,
        ' with no search.
        If InitialWord <> "" Then
            ComboBoxSearchWord.SelectedText = InitialWord
            SearchThesaurus(InitialWord)
            TextBoxReplacement.Text = ""
            ButtonReplace.Enabled = False
            ButtonCopy.Enabled = False
        Else
            ' An index of -1 clears the selection, which keeps Back disabled.
            ComboBoxSearchWord.SelectedIndex = -1
            ListBoxResults.Items.Clear()
            TextBoxReplacement.Text = ""
            ButtonReplace.Enabled = False
            ButtonCopy.Enabled = False
        End If
    End Sub
    Private Sub SearchThesaurus(ByVal term As String)
        'Searches for the current term and returns synonyms in the Listbox

        Dim FoundFlag As Boolean = True

        'Populate listbox with synonym list
        ListBoxResults.Items.Clear()
        ' The Hunspell instance is opened for each search and disposed at the end of the Using
        ' block. The thesaurus file itself is loaded once, when the form is created.
        Using hun As New Hunspell(FormLaunch.DictionaryPath + "\en_US.aff", FormLaunch.DictionaryPath + "\en_US.dic")
            Dim result As ThesResult = thes.Lookup(term, hun)
            Try
                For i As Integer = 0 To result.Meanings.Count - 1
                    ' Headers are wrapped in bold tags, which show as bold because the list box
                    ' has HTML drawing on. Numbering starts at 1, so the first meaning reads "1.
                    ' ".
                    ListBoxResults.Items.Add("<b>" & i + 1 & ". " & result.Meanings(i).Description & "</b>")
                    For Each strtmp As String In result.Meanings(i).Synonyms
                        ' Synonyms are indented with spaces, and every selection handler trims
                        ' them off.
                        ListBoxResults.Items.Add("     " & strtmp)
                    Next
                Next
            Catch
                ListBoxResults.Items.Clear()
                ListBoxResults.Items.Add("No synonyms found")
                FoundFlag = False
            End Try
        End Using

        ' A word goes into the search history only if the lookup loop finished without an
        ' exception.
        If FoundFlag Then AddToComboBoxSearchWord(term, False)
    End Sub
    Private Sub ComboBoxSearchWord_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles ComboBoxSearchWord.Closed
        'Handle a new search term typed in the combobox - run the search method again

        Dim SearchText As String

        SearchText = ComboBoxSearchWord.Text

        If SearchText <> "" Then SearchThesaurus(SearchText)
        CheckBackButton()
    End Sub
    Private Sub ButtonSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        'Handle a new search term typed in the combobox - run the search method again

        Dim SearchText As String

        SearchText = ComboBoxSearchWord.Text

        If SearchText <> "" Then SearchThesaurus(SearchText)
        CheckBackButton()
    End Sub
    Private Sub ComboBoxSearchWord_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBoxSearchWord.KeyPress
        'Handle a new search term typed in the combobox followed by Enter - run the search method again

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Dim SearchText As String
            SearchText = ComboBoxSearchWord.Text
            If SearchText <> "" Then SearchThesaurus(SearchText)
        End If
        CheckBackButton()
    End Sub
    Private Sub AddToComboBoxSearchWord(ByVal term As String, ByVal updatecombobox As Boolean)

        Dim FoundFlag As Boolean = False

        If term <> "" Then
            'Check that term is not already in the searchwords combo-box
            For Each str As Object In Me.ComboBoxSearchWord.Properties.Items
                If str = term Then FoundFlag = True
            Next

            'Add term - but NOT empty string - to searchwords combobox if not already present
            'This observes the object-storage convention, even though no objects are being stored,
            'to avoid problems later in retrieving them.
            If Not FoundFlag Then
                With Me.ComboBoxSearchWord.Properties.Items
                    .Add(term)
                    Me.Controls.Add(Me.ComboBoxSearchWord)
                End With
            End If
        End If

        'Update ComboBoxSearchWord selected text with current term but only when 
        'selected from the listbox results to avoid selectedtext being invalidated by destroying
        'the combobox selection when searchwords are added.

        If updatecombobox Then ComboBoxSearchWord.SelectedItem = term

        CheckBackButton()

    End Sub
    Private Sub ListBoxResults_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxResults.MouseClick
        'Handle selection from the listbox: put it in the TextBoxReplacement

        Dim replacement As String

        ' Meaning headers are the only items that start with "<". Picking a header takes the item
        ' just below it, which is that meaning's first synonym.
        replacement = Trim(CStr(ListBoxResults.SelectedItem))
        'Check for html tag

        If Strings.Left(replacement, 1) = "<" Then replacement = Trim(CStr(ListBoxResults.Items(ListBoxResults.SelectedIndex + 1)))

        TextBoxReplacement.Text = replacement
        ' Replace is enabled only when the caller set ReplaceFlag. Copy is always allowed.
        If ReplaceFlag Then ButtonReplace.Enabled = True
        ButtonCopy.Enabled = True

    End Sub
    Private Sub ListBoxResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxResults.DoubleClick
        'Handle selection from the listbox: put it in ComboBoxSearchWord for new search

        Dim SearchWord As String

        SearchWord = Trim(CStr(ListBoxResults.SelectedItem))
        'Check for presence of <html> tags

        If Strings.Left(SearchWord, 1) = "<" Then SearchWord = Trim(CStr(ListBoxResults.Items(ListBoxResults.SelectedIndex + 1)))

        AddToComboBoxSearchWord(SearchWord, True)
        TextBoxReplacement.Text = SearchWord
        If ReplaceFlag Then ButtonReplace.Enabled = True
        ButtonCopy.Enabled = True
        ' The double-clicked word becomes both the replacement and the new search term.
        SearchThesaurus(SearchWord)
        CheckBackButton()

    End Sub
    Private Sub ListBoxResults_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListBoxResults.KeyPress
        'Handle selection from the listbox: put it in the TextBoxReplacement

        Dim Replacement As String

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Replacement = Trim(CStr(ListBoxResults.SelectedItem))

            'Check for presence of <html> tags
            If Strings.Left(Replacement, 1) = "<" Then Replacement = Trim(CStr(ListBoxResults.Items(ListBoxResults.SelectedIndex + 1)))

            TextBoxReplacement.Text = Replacement
            If ReplaceFlag Then ButtonReplace.Enabled = True
            ButtonCopy.Enabled = True
        End If
    End Sub

    Private Sub ButtonBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        'Step back through searchword combobox entries

        If ComboBoxSearchWord.SelectedIndex > 0 Then
            ' History entries are kept in the order they were added, so the entry one index lower
            ' is the word searched before this one.
            ComboBoxSearchWord.SelectedIndex = ComboBoxSearchWord.SelectedIndex - 1

            Dim SearchText As String = Trim(CStr(ComboBoxSearchWord.SelectedItem))

            SearchThesaurus(SearchText)
        End If

        CheckBackButton()
    End Sub
    ''' <summary>
    ''' Back stays disabled when nothing is selected (index -1) as well as at the first entry.
    ''' </summary>
    Private Sub CheckBackButton()
        'The BACK button is only present when the combobox has not yet reached the start of the list

        If ComboBoxSearchWord.SelectedIndex <= 0 Then
            ButtonBack.Enabled = False
        Else
            ButtonBack.Enabled = True
        End If
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        'Close thesaurus form

        Me.Close()
    End Sub
    Private Sub ButtonCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        'Copy the selected replacement word to the clipboard

        If TextBoxReplacement.Text <> "" Then Clipboard.SetDataObject(TextBoxReplacement.Text)
        ' Copy also closes the form, but ReplacementWord stays empty.
        Me.Close()
    End Sub
    Private Sub ButtonReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonReplace.Click
        'Places the replacement word in ReplacementWord which is read by the calling module

        ReplacementWord = TextBoxReplacement.Text
        Me.Close()
    End Sub
    Private Sub TextBoxReplacement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxReplacement.TextChanged
        'Handle a manually-edited replacement

        If TextBoxReplacement.Text = "" Then
            ButtonReplace.Enabled = False
            ButtonCopy.Enabled = False
        Else
            If ReplaceFlag Then ButtonReplace.Enabled = True
            ButtonCopy.Enabled = True
        End If
    End Sub
End Class
