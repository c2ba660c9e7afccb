' Turns a recognised spoken navigation phrase, held in RecEventArgsCopy.Result, into one call to
' one of the form's selection helpers. The first two words choose the command family. "Go
' to"-style phrases jump to a named place or unit, or else search for the spoken text. "Move/go
' forward, down, ahead, back, up" phrases step by a spoken count of characters, words, sentences
' or paragraphs. Every helper receives "goto" as its first argument, and its Boolean result goes
' into DidSelection. All helper paths end at the shared ExitSub label, where a failed selection is
' answered with a "Did you say" prompt in BarEditItemSpeechInfo.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSpellChecker.Commands
Imports DevExpress.XtraBars.Ribbon
Imports NHunspell
Imports DevExpress.Office.History
Imports DevExpress.XtraEditors.Controls

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Declared without an As clause, so the result comes back as an Object holding a Boolean. It
    ''' is False only when the phrase has two or fewer words or starts with an unknown command pair.
    ''' Otherwise it is True, whether or not the selection itself succeeded.
    ''' </summary>
    Private Function ParseGoTo()

        ' The first two recognised words, lower-cased and joined by one space, e.g. "go to" or
        ' "move back".
        Dim GoToCommand As String
        ' The whole phrase, lower-cased, with the first occurrence of the command pair removed and
        ' then trimmed. This is the text searched for when no keyword matches.
        Dim NewString As String
        ' NewString with the first occurrence of the letters "the" removed, wherever they occur,
        ' not only as a whole word.
        Dim NewString2 As String
        ' The step count for the forward/back family. It stays 0 when the spoken count is not
        ' recognised, and that family then does nothing but prompt.
        Dim NewNum As Integer
        Dim NewNumString As String
        ' Must be set by whichever helper runs; if it is still False at ExitSub, the user is asked
        ' to repeat.
        Dim DidSelection As Boolean
        ' Becomes True when any word before the last contains "word". Keyword matching is then
        ' skipped and the phrase is treated as a search.
        Dim NotWordSpecified As Boolean
        DidSelection = False
        NotWordSpecified = False

        ' More than two words are required: two for the command and at least one target. This also
        ' keeps the Words.Count - 2 indexing below in range.
        If RecEventArgsCopy.Result.Words.Count > 2 Then
            GoToCommand = LCase(RecEventArgsCopy.Result.Words(0).Text.ToString) + " " + LCase(RecEventArgsCopy.Result.Words(1).Text.ToString)
            'Remove GoTo Part of command
            NewString = Trim(LCase(Replace(LCase(RecEventArgsCopy.Result.Text.ToString), GoToCommand, "", 1, 1)))
            'Also remove THE from word or line the if its there
            NewString2 = Trim(LCase(Replace(NewString, "the", "", 1, 1)))

            ' The misheard forms "go too" and "moved to" are accepted alongside "go to" and "move
            ' to".
            If GoToCommand = "go to" Or GoToCommand = "go too" Or GoToCommand = "move to" Or GoToCommand = "moved to" Then
                NotWordSpecified = False

                ' The last word is left out, so "go to next word" still reaches the keyword
                ' branches. "Go to word end" sets the flag, so it searches for "end" instead of
                ' jumping to the end. Contains is case-sensitive and also matches longer words
                ' such as "words".
                For i = 0 To RecEventArgsCopy.Result.Words.Count - 2
                    If RecEventArgsCopy.Result.Words(i).Text.ToString.Contains("word") Then
                        'then a word number is defined
                        NotWordSpecified = True
                    End If
                Next

                If NotWordSpecified = False Then
                    ' Dispatch on the last word. The Boolean passed to the helpers is True for
                    ' start forms and False when " end " appears, e.g. "go to end of document"
                    ' gives SelectAllText("goto", False).
                    If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "document" _
                    Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "text" Then
                        ' The padding spaces mean only an inner "end" or "bottom" counts. Here the
                        ' last word is "document" or "text", so such a word is always inner.
                        If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Or RecEventArgsCopy.Result.Text.ToString.Contains(" bottom ") Then
                            DidSelection = SelectAllText("goto", False)
                            GoTo ExitSub
                        Else
                            DidSelection = SelectAllText("goto", True)
                            GoTo ExitSub
                        End If

                        'Move to "Top"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "start" _
                       Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "top" _
                       Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "beginning" Then
                        ' "Go to the top" passes the same True value as a plain "go to the
                        ' document".
                        DidSelection = SelectAllText("goto", True)
                        GoTo ExitSub

                        'Move to "Bottom"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "end" _
                        Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "bottom" Then
                        ' The phrase ends with "end" or "bottom", e.g. "go to the end", so False
                        ' is passed.
                        DidSelection = SelectAllText("goto", False)
                        GoTo ExitSub

                        'Move to "Sentence"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "sentence" Then

                        'Move to "Next Sentence"
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "next" Then
                            ' For "next sentence", " end " anywhere, as in "go to end of next
                            ' sentence", passes False, otherwise True; the step count is fixed at
                            ' 1.
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectNextSentence("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectNextSentence("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "Last Sentence"
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "last" Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "previous" Then
                            ' "Last" and "previous" are treated alike; the " end " rule and the
                            ' count of 1 match the "next" case.
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectLastSentence("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectLastSentence("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "This Sentence"
                        Else
                            ' Any other word before "sentence", e.g. "go to this sentence",
                            ' selects the current sentence.
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectThisSentence("goto", False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectThisSentence("goto", True)
                                GoTo ExitSub
                            End If

                        End If

                        'Move to "Paragraph"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "paragraph" Then

                        'Move to "Next Paragraph"
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "next" Then
                            ' Paragraphs follow the same next / last-or-previous / anything-else
                            ' split as sentences, with the same " end " rule.
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectNextParagraph("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectNextParagraph("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "Last Paragraph"
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "last" Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "previous" Then
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectLastParagraph("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectLastParagraph("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "This Paragraph"
                        Else
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectThisParagraph("goto", False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectThisParagraph("goto", True)
                                GoTo ExitSub
                            End If


                        End If

                        'Move to "Word"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "word" Then
                        'Move to "Next Word"
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "next" Then
                            ' Words follow the same three-way split; "go to end of next word"
                            ' passes False.
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectNextWord("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectNextWord("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "Last Word"
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "last" Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "previous" Then
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectLastWord("goto", 1, False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectLastWord("goto", 1, True)
                                GoTo ExitSub
                            End If

                            'Move to "This Word"
                        Else
                            If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                                DidSelection = SelectThisWord("goto", False)
                                GoTo ExitSub
                            Else
                                DidSelection = SelectThisWord("goto", True)
                                GoTo ExitSub
                            End If

                        End If


                        'Move to "Character"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "character" Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "letter" Then
                        'Move to "Next Character"
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "next" Then
                            ' Character and letter take no start/end flag. If the word before is
                            ' neither "next" nor "last"/"previous", no helper runs, and control
                            ' drops to the search branches below; "go to this letter" then
                            ' searches for "this letter".
                            DidSelection = SelectNextCharacter("goto", 1)
                            GoTo ExitSub

                            'Move to "Last Character"
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "last" Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString) = "previous" Then
                            DidSelection = SelectLastCharacter("goto", 1)
                            GoTo ExitSub
                        End If

                        'Move to "Selection"
                    ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "selection" Then
                        ' "Go to end of selection" passes False; any other phrase ending in
                        ' "selection" passes True.
                        If RecEventArgsCopy.Result.Text.ToString.Contains(" end ") Then
                            DidSelection = GoToSelection("goto", False)
                            GoTo ExitSub
                        Else
                            DidSelection = GoToSelection("goto", True)
                            GoTo ExitSub

                        End If
                    End If
                End If

                ' Reached only when no keyword branch jumped to ExitSub. "Go to that" reselects
                ' LastSpoken, and this is skipped when LastSpoken is empty. If neither of the
                ' first two tests matches, the last branch always runs, because Words.Count is
                ' already above two there. It searches for NewString, which keeps any "the".
                If NewString2 = "that" And Not LastSpoken = "" Then
                    DidSelection = SelectTheString("goto", LastSpoken)

                ElseIf Strings.Left(NewString2, 5) = "word " Or Strings.Left(NewString2, 6) = "words " Then
                    ' Code to handle "go to word x thru word y" - remove "go to" and only 1 x word x removed

                    Dim tmpStr As String
                    ' Handles "go to word x" or "words x" by dropping the leading token. E.g. "go
                    ' to the word hello there" gives NewString "the word hello there". NewString2
                    ' is then "word hello there", NewString3(0) is "word", and tmpStr is "hello
                    ' there".
                    Dim NewString3() As String
                    NewString3 = Split(NewString2, " ")
                    ' Only the first "word " is removed, so a later "word" inside the target text
                    ' stays.
                    tmpStr = Replace(LCase(NewString2), NewString3(0) + " ", "", 1, 1)
                    DidSelection = SelectTheString("goto", tmpStr)
                ElseIf RecEventArgsCopy.Result.Words.Count > 1 Then 'changed from 2 to 1 as causing "go to the xxx" not to work
                    ' put in code so sentences that have the word THE in them don't mess up

                    DidSelection = SelectTheString("goto", NewString)
                End If

            ElseIf GoToCommand = "move forward" Or GoToCommand = "go forward" Or GoToCommand = "move down" Or GoToCommand = "go down" Or GoToCommand = "move back" Or GoToCommand = "go back" Or GoToCommand = "go up" Or GoToCommand = "move up" Or GoToCommand = "move ahead" Or GoToCommand = "go ahead" Then
                NewNum = 0
                ' ReplacementWordUnits lists spans whose display text the recogniser substituted.
                ' When any exist, the first one's text is taken as the count.
                If RecEventArgsCopy.Result.ReplacementWordUnits.Count > 0 Then
                    NewNumString = RecEventArgsCopy.Result.ReplacementWordUnits(0).Text.ToString
                Else
                    ' Otherwise the count is the second-to-last word, e.g. "three" in "move
                    ' forward three words".
                    NewNumString = LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString)
                End If
                'Whadda we gonna move here?
                If IsNumeric(NewNumString) Then
                    ' Numeric text is converted directly. A result of zero or below fails the
                    ' NewNum > 0 test, so no helper runs.
                    NewNum = CType(NewNumString, Integer)
                Else
                    ' Only the spelled numbers one through ten are mapped. Any other word leaves
                    ' NewNum at 0, and the phrase ends at the prompt.
                    Select Case NewNumString
                        Case "one"
                            NewNum = 1
                        Case "two"
                            NewNum = 2
                        Case "three"
                            NewNum = 3
                        Case "four"
                            NewNum = 4
                        Case "five"
                            NewNum = 5
                        Case "six"
                            NewNum = 6
                        Case "seven"
                            NewNum = 7
                        Case "eight"
                            NewNum = 8
                        Case "nine"
                            NewNum = 9
                        Case "ten"
                            NewNum = 10
                    End Select
                End If

                If NewNum > 0 Then
                    ' Forward, down and ahead call the Next helpers. The unit must be plural: a
                    ' singular "word" matches nothing and ends at the prompt. E.g. "move forward
                    ' three words" gives SelectNextWords("goto", 3, False).
                    If GoToCommand = "move forward" Or GoToCommand = "go forward" Or GoToCommand = "move down" Or GoToCommand = "go down" Or GoToCommand = "move ahead" Or GoToCommand = "go ahead" Then
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "letters" _
                           Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "characters" Then
                            ' Characters and letters take only the count, with no flag.
                            DidSelection = SelectNextCharacters("goto", NewNum)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "words" Then
                            'Forward
                            DidSelection = SelectNextWords("goto", NewNum, False)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "sentences" Then
                            'Forward sent
                            DidSelection = SelectNextSentences("goto", NewNum, False)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "paragraphs" Then
                            'Forward para
                            DidSelection = SelectNextParagraphs("goto", NewNum, False)
                            GoTo ExitSub
                        End If

                    ElseIf GoToCommand = "move up" Or GoToCommand = "go up" Or GoToCommand = "move back" Or GoToCommand = "go back" Then
                        ' Up and back call the Last helpers, with True for words, sentences and
                        ' paragraphs. E.g. "go back 2 paragraphs" gives
                        ' SelectLastParagraphs("goto", 2, True).
                        If LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "letters" _
                           Or LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "characters" Then
                            DidSelection = SelectLastCharacters("goto", NewNum)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "words" Then
                            'Backward
                            DidSelection = SelectLastWords("goto", NewNum, True)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "sentences" Then
                            'Backward sent
                            DidSelection = SelectLastSentences("goto", NewNum, True)
                            GoTo ExitSub
                        ElseIf LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "paragraphs" Then
                            'Backward para
                            DidSelection = SelectLastParagraphs("goto", NewNum, True)
                            GoTo ExitSub
                        End If

                    End If


                End If

            Else
                ' An unknown command pair returns at once, without touching the prompt.
                Return False
            End If

        Else
            ' Phrases of two or fewer words return here, also without a prompt.
            Return False

        End If

' Every helper call arrives here, either by GoTo or by falling out of the search branches. Paths
' where no helper ran arrive with DidSelection still False.
ExitSub:
        If Not DidSelection Then
            ' Shows the full recognised phrase so the user sees what was heard. True is still
            ' returned, so the phrase counts as handled.
            BarEditItemSpeechInfo.EditValue = "Did you say """ + RecEventArgsCopy.Result.Text.ToString + "?"""
            Return True

        Else : Return DidSelection
        End If


    End Function


End Class
