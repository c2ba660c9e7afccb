' Voice modes: typing mode, the Spell It dialog, correction with alternates and
' "What can I say?", spoken to the first editor's recognizer after its Dictation button is on.
Public Class VoiceModeTests
    Implements IDisposable

    Private ReadOnly ed As Form1 = UI.Editor
    Private ReadOnly rich As DevExpress.XtraRichEdit.RichEditControl = UI.RichEdit(ed)
    Private ReadOnly wasListening As Boolean = UI.Run(Function() ed.BarButtonItemDictation.Down)
    Private ReadOnly showedSetup As Boolean = UI.Run(Function() JalleTix.My.MySettings.Default.ShowInitSpeech)

    Public Sub New()
        If Not wasListening Then
            ' On first use the Dictation button shows the setup guide instead of listening.
            If showedSetup Then
                UI.WhenShown(Of FormSpeechSetup)(Sub(f)
                                                     f.CheckEditDoNotShow.Checked = True
                                                     f.ButtonClose.PerformClick()
                                                 End Sub)
                UI.Run(Sub() ed.BarButtonItemDictation.PerformClick())
            End If
            UI.Run(Sub() ed.BarButtonItemDictation.PerformClick())
        End If
        ' No window manager runs here to tell the window it is active, as a click would.
        UI.Call(ed, "OnActivated", EventArgs.Empty)
        UI.Run(Sub() rich.Text = "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   If ed.BarButtonItemDictation.Down <> wasListening Then ed.BarButtonItemDictation.PerformClick()
                   JalleTix.My.MySettings.Default.ShowInitSpeech = showedSetup
                   rich.Text = ""
               End Sub)
    End Sub

    Private Sub Say(ParamArray lines() As String)
        For Each line In lines
            UI.Run(Sub() ed.recognizer.EmulateRecognize(line))
        Next
    End Sub

    Private Function Text() As String
        Return UI.Run(Function() CStr(rich.Text))
    End Function

    <Fact>
    Public Sub TypingModeTypesKeysUntilStopTypingReturnsToDictation()
        Say("start typing", "cap h", "i", "period")
        Assert.Equal("Hi.", Text)
        ' Back in dictation a phrase gets its space and its capital after the full stop.
        Say("stop typing", "there")
        Assert.Equal("Hi. There", Text)
        Assert.False(CBool(UI.Field(ed, "NowTyping")))
    End Sub

    <Fact>
    Public Sub SpellItReplacesTheSelectionWithTheSpelledWordInTheOpeningWindow()
        Say("the wrold is round")
        UI.Run(Sub() rich.Document.Selection = rich.Document.CreateRange(4, 5))
        ' A fresh dialog, so that it sets up its engine and writes its status line again.
        UI.Run(Sub() JalleTix.My.MyProject.Forms.FormSpellIt = Nothing)
        Dim seen As New List(Of String)
        UI.WhenShown(Of FormSpellIt)(Sub(f)
                                         seen.Add(f.TargetWord)
                                         seen.Add(CStr(ed.BarEditItemSpeechInfo.EditValue))
                                         Dim engine = UI.Field(f, "recspell")
                                         For Each line In {"go to 2", "o", "r", "ok"}
                                             engine.EmulateRecognize(line)
                                         Next
                                     End Sub)
        Say("spell it")
        Assert.Equal({"wrold", "Spell your word..."}, seen)
        Assert.Equal("The world is round", Text)
        Assert.True(UI.Run(Function() ed.Enabled AndAlso Not JalleTix.My.MyProject.Forms.FormSpellIt.Visible))
        ' The caret sits after the spelled word, which is no longer selected.
        Say("today")
        Assert.Equal("The world today is round", Text)
    End Sub

    <Fact>
    Public Sub SpellItGrammarEditsByPositionAndSpokenCancelKeepsTheDocument()
        Say("cat")
        UI.Run(Sub() rich.Document.Selection = rich.Document.CreateRange(0, 3))
        Dim words As New List(Of String)
        Dim status As String = ""
        UI.WhenShown(Of FormSpellIt)(Sub(f)
                                         Dim engine = UI.Field(f, "recspell")
                                         For Each line In {"go to 2", "o", "delete 1", "insert 1", "capital bravo", "undo", "start over", "number 4"}
                                             engine.EmulateRecognize(line)
                                             words.Add(f.TargetWord)
                                         Next
                                         engine.EmulateRecognize("cancel")
                                         status = f.ExitStatus
                                     End Sub)
        UI.Call(ed, "OpenSpellIt")
        Assert.Equal({"Cat", "Cot", "ot", " ot", "Bot", " ot", "", "4"}, words)
        Assert.Equal("cancel", status)
        Assert.Equal("Cat", Text)
    End Sub

    <Fact>
    Public Sub CorrectThatListsTheAlternatesAndANumberOrCancelEndsIt()
        ' "that" is the phrase just dictated, which was put in after a space.
        Say("it was", "wonderful", "correct that")
        Assert.True(CBool(UI.Field(ed, "CorrectInProgress")))
        Assert.Equal("wonderful", UI.Run(Function() CStr(rich.Document.GetText(rich.Document.Selection))))
        ' One alternate (the stand-in hears the text itself), then Cancel.
        Assert.Equal("wonderful", UI.Run(Function() ed.BarStaticItemAlt1.Caption))
        Assert.Equal(2, UI.Run(Function() ed.PopupMenuAlternates.ItemLinks.Count))
        Say("1")
        Assert.False(CBool(UI.Field(ed, "CorrectInProgress")))
        Assert.Equal("It was wonderful", Text)
        UI.Run(Sub() rich.Document.Selection = rich.Document.CreateRange(0, 2))
        Say("correct that", "cancel")
        Assert.False(CBool(UI.Field(ed, "CorrectInProgress")))
        Assert.Equal("It was wonderful", Text)
    End Sub

    <Fact>
    Public Sub WhatCanISayListsThePhrasesThatHoldEveryWordSpokenOrSearched()
        Dim shown = Function() UI.Run(Function() ed.ListBoxPhrases.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToList)
        Dim all As Integer = UI.Run(Function() UI.Launch.PhraseList.Count)
        Say("what can I say")
        Assert.True(UI.Run(Function() ed.PopupPhrases.Visible))
        Assert.Equal(all, shown().Count)
        Say("bold")
        Assert.Equal({"<b>Formatting</b>", "    bold that"}, shown())
        ' Search wants every word of the search box, in any order; Clear lists all again.
        UI.Run(Sub()
                   ed.TextEditSearch.Text = "that bold"
                   ed.ButtonSearch.PerformClick()
               End Sub)
        Assert.Equal({"<b>Formatting</b>", "    bold that"}, shown())
        UI.Run(Sub() ed.ButtonClear.PerformClick())
        Assert.Equal(all, shown().Count)
        Say("close")
        Assert.False(UI.Run(Function() ed.PopupPhrases.Visible OrElse CBool(UI.Field(ed, "ShowingPhrases"))))
        Say("bold")
        Assert.Equal("Bold", Text)
    End Sub

End Class
