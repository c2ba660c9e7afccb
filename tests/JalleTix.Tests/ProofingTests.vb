' Tests of the proofing jobs of the Review page: word count, spelling and thesaurus.
Public Class ProofingTests

    <Fact>
    Public Sub WordCountShowsTheFiguresOfTheOpenDocument()
        Dim ed = UI.Editor
        Dim figures As String = Nothing
        WithText(ed, "The quick brown fox jumps." & vbLf & "It was a sunny day.",
            Sub()
                UI.WhenShown(Of FormStats)(
                    Sub(f)
                        figures = String.Join(" ", f.LabelPages.Text, f.LabelParagraphs.Text, f.LabelWords.Text, f.LabelCharacters.Text, f.LabelCharactersAll.Text)
                        f.ButtonOK.PerformClick()
                    End Sub)
                UI.Run(Sub() ed.BarButtonWordCount.PerformClick())
            End Sub)
        ' 1 page, 2 paragraphs, 10 words; 37 characters without spaces and 45 with them, to which
        ' the code adds the paragraph break: CR LF in the editor's text, one position in the
        ' document's length.
        Assert.Equal("1 2 10 39 46", figures)
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub WordCountIsOfferedOnlyInPrintLayout()
        Dim ed = UI.Editor
        Dim states = UI.Run(
            Function()
                ed.BarButtonItemDraftView.PerformClick()
                Dim draft = {ed.BarButtonWordCount.Enabled, ed.BarButtonItemWordCount.Enabled}
                ed.BarButtonItemPrintView.PerformClick()
                Return {draft(0), draft(1), ed.BarButtonWordCount.Enabled, ed.BarButtonItemWordCount.Enabled}
            End Function)
        Assert.Equal({False, False, True, True}, states)
    End Sub

    <Fact>
    Public Sub SpellingOffersEachMisspeltWordAndChangePutsTheSuggestionIn()
        Dim ed = UI.Editor
        Dim offered As New List(Of String)
        Dim result As String = Nothing
        Dim messages = UI.Messages.Count
        WithText(ed, "This sentense has a mispelled word",
            Sub()
                ' The dialog is the spell checker's own: each Change shows the next word in it.
                WhenShownOf(GetType(DevExpress.XtraSpellChecker.SpellChecker).Assembly.GetType("DevExpress.XtraSpellChecker.SpellingForm"),
                    Sub(f)
                        For i = 1 To 5
                            If Not f.Visible Then Exit For
                            Dim suggestions = f.Controls.OfType(Of ListBox).First.Items
                            offered.Add(f.Controls.OfType(Of Label).First.Text & " > " & If(suggestions.Count > 0, suggestions(0), ""))
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Change").PerformClick()
                        Next
                    End Sub)
                UI.Run(Sub() ed.BarButtonSpellCheck.PerformClick())
                result = UI.Run(Function() UI.RichEdit(ed).Text)
            End Sub)
        Assert.Equal({"Not in dictionary: sentense > sentence", "Not in dictionary: mispelled > misspelled"}, offered)
        Assert.Equal("This sentence has a misspelled word", result)
        ' The check ends with the spell checker's message box (its caption; Mono draws the text itself).
        Assert.Contains(UI.Messages.Skip(messages), Function(m) m.StartsWith("Spelling:"))
    End Sub

    <Fact>
    Public Sub ThesaurusListsMeaningsAndReplacePutsTheSynonymInPlaceOfTheSelection()
        Dim ed = UI.Editor
        Dim items As List(Of String) = Nothing
        Dim result As String = Nothing
        WithText(ed, "I am happy today",
            Sub()
                UI.WhenShown(Of FormThesaurus)(
                    Sub(f)
                        items = f.ListBoxResults.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList
                        ' Picking a meaning's header takes its first synonym.
                        f.ListBoxResults.SelectedIndex = items.IndexOf("<b>2. (adj)</b>")
                        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.ListBoxResults, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                        f.ButtonReplace.PerformClick()
                    End Sub)
                UI.Run(Sub()
                           Dim doc = UI.RichEdit(ed).Document
                           doc.Selection = doc.CreateRange(5, 5)
                           ed.BarButtonThesaurus.PerformClick()
                       End Sub)
                result = UI.Run(Function() UI.RichEdit(ed).Text)
            End Sub)
        Assert.Contains("<b>1. (adj)</b>", items)
        Assert.Contains("     glad (related term)", items)
        Assert.Equal("I am felicitous today", result)
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub ThesaurusSaysSoWhenAWordHasNoEntry()
        Dim ed = UI.Editor
        Dim items As List(Of String) = Nothing
        Dim replaceEnabled As Boolean = True
        Dim history As List(Of String) = Nothing
        Dim result As String = Nothing
        WithText(ed, "I am qwzxv today",
            Sub()
                UI.WhenShown(Of FormThesaurus)(
                    Sub(f)
                        items = f.ListBoxResults.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList
                        replaceEnabled = f.ButtonReplace.Enabled
                        history = f.ComboBoxSearchWord.Properties.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList
                        f.ButtonClose.PerformClick()
                    End Sub)
                UI.Run(Sub()
                           Dim doc = UI.RichEdit(ed).Document
                           doc.Selection = doc.CreateRange(5, 5)
                           ed.BarButtonThesaurus.PerformClick()
                       End Sub)
                result = UI.Run(Function() UI.RichEdit(ed).Text)
            End Sub)
        Assert.Equal({"No synonyms found"}, items)
        Assert.False(replaceEnabled)
        ' A word with no entry is not kept in the search history.
        Assert.DoesNotContain("qwzxv", history)
        Assert.Equal("I am qwzxv today", result)
    End Sub

    ' Runs the test with this text in the editor, then puts back the text that was there.
    Private Shared Sub WithText(ByVal ed As Form1, ByVal text As String, ByVal test As Action)
        Dim before = UI.Run(Function() New Object() {UI.RichEdit(ed).Text, UI.RichEdit(ed).Modified})
        UI.Run(Sub() UI.RichEdit(ed).Text = text)
        Try
            test()
        Finally
            UI.Run(Sub()
                       UI.RichEdit(ed).Text = CStr(before(0)).Replace(vbCrLf, vbLf)
                       UI.RichEdit(ed).Modified = CBool(before(1))
                   End Sub)
        End Try
    End Sub

    ' UI.WhenShown for a form type the tests can't name (a Friend type of a stand-in).
    Private Shared Sub WhenShownOf(ByVal formType As Type, ByVal action As Action(Of Form))
        GetType(UI).GetMethod("WhenShown").MakeGenericMethod(formType).Invoke(Nothing, {action})
    End Sub

End Class
