' Turns speech recognition results into editing actions on the rich edit control, and runs a
' one-shot delayed save. The two select parsers read the Action, Target, Which and Count semantic
' keys from RecEventArgsCopy and hand them to a helper chosen by target and direction. The caller
' must set RecEventArgsCopy to the current result before calling any parser. InitTypingMode and
' CancelTypingMode switch which named grammars are enabled and set NowTyping. ParseTypingCommands
' then builds text from the result and inserts it at the caret or replaces the selection.
' LastSpoken is shared state: it is cleared after a save and after typed text, and it steers the
' "that" command.
Option Strict On
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit


Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.Threading


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Only enables the timer; because the tick handler disables it again, each call leads to at
    ''' most one save.
    ''' </summary>
    Private Sub SetSaveTimer()
        Me.TimerSave.Enabled = True
    End Sub

    Private Sub TimerSave_Tick(sender As Object, e As EventArgs) Handles TimerSave.Tick
        ' Disabling first makes the timer fire once per SetSaveTimer call instead of saving on
        ' every interval.
        Me.TimerSave.Enabled = False
        ' With LastSpoken empty, a later "that" command with no selection goes to SelectThisWord
        ' rather than SelectTheString.
        Me.LastSpoken = ""
        DoSaveCommand()
        ' The status text is set only if the save left Modified False; otherwise the info bar
        ' keeps its previous message.
        If Me.richEditControl.Modified = False Then
            Me.BarEditItemSpeechInfo.EditValue = "Document saved."
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a Boolean boxed as Object, so callers must convert it. The result is False when no
    ''' known target matched.
    ''' </summary>
    Private Function ParseSelectCommands() As Object
        'If no keyword commands, the rec result may be treated as a string for selecting
        'grammar must include action, target, and for some targets, modifier
        'e.g., Select Next Three Words
        '       action= select, target= words, modifier= Next ' which is read for word counts
        'e.g., Select Previous One Paragraph
        '       action= select , target= paragraph, modifier= previous or last or preceding...

        'grammar includes Action, Target, array of Target, and theModifier
        'then test values in target array as string type, such as paragraph, word, sentence
        'then test target modifiers

        Dim commands As SemanticValue = RecEventArgsCopy.Result.Semantics

        Dim strKey As String = ""
        Dim strValue As String = ""

        Dim strACTION As String
        Dim strTarget As String
        Dim strWhich As String

        Dim wasUnderstood As Boolean
        Dim boolResult As Boolean


        strACTION = ""
        strTarget = ""
        strWhich = ""

        wasUnderstood = True
        boolResult = False


        Dim pair As KeyValuePair(Of String, SemanticValue)
        If commands.Count > 0 Then
            ' A later pair with the same key would overwrite an earlier value; keys other than
            ' Action, Target and Which are ignored.
            For Each pair In commands
                strKey = pair.Key.ToString
                strValue = commands(strKey).Value.ToString

                Select Case strKey
                    Case "Action"
                        strACTION = strValue
                    Case "Target"
                        strTarget = strValue
                    Case "Which"
                        strWhich = strValue
                        ' An empty Which becomes "this". Only "last" and "next" are tested below,
                        ' so any other value also takes the "this" branch.
                        If strValue = "" Then strWhich = "this"

                End Select

            Next
        End If

        'Now check for that aspect
        If strTarget = "that" Then
            ' When a selection exists, delete returns True whatever DeleteText reports. With no
            ' selection, delete or correct falls through to the Else branch and the action is
            ' passed to a select helper.
            If strACTION = "delete" And Me.richEditControl.Document.Selection.Length > 0 Then
                boolResult = CBool(DeleteText(strACTION))
                Return True
            ElseIf strACTION = "correct" And Me.richEditControl.Document.Selection.Length > 0 Then
                CorrectSelection()
                Return True
            Else
                ' With no remembered phrase the word under the caret is used; otherwise LastSpoken
                ' is passed to SelectTheString.
                If Me.LastSpoken = "" Then
                    boolResult = CBool(SelectThisWord(strACTION, True))
                    Return boolResult
                ElseIf Me.LastSpoken <> "" Then
                    boolResult = CBool(SelectTheString(strACTION, Me.LastSpoken))
                    Return boolResult
                End If
            End If

        End If
        If strTarget = "alltext" Then
            boolResult = CBool(SelectAllText(strACTION, True))
            Return boolResult
        End If



        ' For a single character, "last" goes backward and every other Which, including "next" and
        ' "this", goes forward with a count of 1.
        If strTarget = "character" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastCharacter(strACTION, 1))
            Else
                boolResult = CBool(SelectNextCharacter(strACTION, 1))
            End If

            Return boolResult

        End If
        'Next one should select the last or next word, etc, not a count...
        If strTarget = "word" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastWord(strACTION, 1, True))
            ElseIf strWhich = "next" Then
                boolResult = CBool(SelectNextWord(strACTION, 1, True))
            Else
                boolResult = CBool(SelectThisWord(strACTION, True))
            End If
            Return boolResult
        End If

        If strTarget = "sentence" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastSentence(strACTION, 1, True))
            ElseIf strWhich = "next" Then
                boolResult = CBool(SelectNextSentence(strACTION, 1, True))
            Else
                boolResult = CBool(SelectThisSentence(strACTION, True))
            End If

            Return boolResult

        End If

        If strTarget = "paragraph" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastParagraph(strACTION, 1, True))
            ElseIf strWhich = "next" Then
                boolResult = CBool(SelectNextParagraph(strACTION, 1, True))
            Else
                boolResult = CBool(SelectThisParagraph(strACTION, True))
            End If

            Return boolResult

        End If

        If strTarget = "string" Then

        End If


        ' Reached for "string" and for any unknown target, and then boolResult is still False.
        Return boolResult
    End Function

    ''' <summary>
    ''' Same dispatch as ParseSelectCommands, but for plural targets that carry a Count. If Count is
    ''' missing, the helpers receive 0.
    ''' </summary>
    Private Function ParseSelectNumberCommands() As Object

        Dim commands As SemanticValue = RecEventArgsCopy.Result.Semantics

        Dim strKey As String = ""
        Dim strValue As String = ""

        Dim strACTION As String = ""
        Dim strTarget As String = ""
        Dim strWhich As String = ""
        Dim strTargetPos As Integer = 0

        Dim wasUnderstood As Boolean = True
        Dim boolResult As Boolean = False

        Dim pair As KeyValuePair(Of String, SemanticValue)
        If commands.Count > 0 Then
            For Each pair In commands
                strKey = pair.Key.ToString
                strValue = commands(strKey).Value.ToString

                Select Case strKey
                    Case "Action"
                        strACTION = strValue
                    Case "Target"
                        strTarget = strValue
                    Case "Count"
                        ' CInt converts the semantic value; a non-numeric string would throw an
                        ' InvalidCastException. For example, Count "3" with Which "next" and
                        ' Target "words" calls SelectNextWords(action, 3, True).
                        strTargetPos = CInt(strValue)
                    Case "Which"
                        strWhich = strValue

                End Select
            Next
        End If

        If strTarget = "characters" Then
            ' Only "last" selects the backward helper, so an empty or missing Which counts
            ' forward.
            If strWhich = "last" Then
                boolResult = CBool(SelectLastCharacters(strACTION, strTargetPos))
            Else
                boolResult = CBool(SelectNextCharacters(strACTION, strTargetPos))
            End If

            Return boolResult

        End If

        If strTarget = "words" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastWords(strACTION, strTargetPos, True))
            Else
                boolResult = CBool(SelectNextWords(strACTION, strTargetPos, True))
            End If

            Return boolResult

        End If

        If strTarget = "sentences" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastSentences(strACTION, strTargetPos, True))
            Else
                boolResult = CBool(SelectNextSentences(strACTION, strTargetPos, True))
            End If

            Return boolResult

        End If

        If strTarget = "paragraphs" Then
            If strWhich = "last" Then
                boolResult = CBool(SelectLastParagraphs(strACTION, strTargetPos, True))
            Else
                boolResult = CBool(SelectNextParagraphs(strACTION, strTargetPos, True))
            End If

            Return boolResult

        End If

        Return boolResult
    End Function


    ''' <summary>
    ''' Turns dictation off and spelling and typing on; grammars with other names are left as they
    ''' are. RequestRecognizerUpdate is called before each change. CancelTypingMode must stay the
    ''' exact mirror of this method.
    ''' </summary>
    Private Sub InitTypingMode()
        Dim existingGrammar As Grammar

        For Each existingGrammar In recognizer.Grammars
            If existingGrammar.Name = "dictation" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = False
            End If
            If existingGrammar.Name = "spelling" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = True
            End If
            If existingGrammar.Name = "typing" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = True
            End If
        Next
        Me.NowTyping = True
    End Sub

    ''' <summary>
    ''' Undoes InitTypingMode: dictation back on, spelling and typing off, NowTyping False.
    ''' </summary>
    Private Sub CancelTypingMode()
        Dim existingGrammar As Grammar

        For Each existingGrammar In recognizer.Grammars
            If existingGrammar.Name = "dictation" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = True
            End If
            If existingGrammar.Name = "spelling" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = False
            End If
            If existingGrammar.Name = "typing" Then
                recognizer.RequestRecognizerUpdate()
                existingGrammar.Enabled = False
            End If
        Next
        Me.NowTyping = False
    End Sub

    ''' <summary>
    ''' GrammarName is only read, never assigned, despite ByRef. Returns a Boolean boxed as Object:
    ''' True only when non-empty text was inserted.
    ''' </summary>
    Private Function ParseTypingCommands(ByRef GrammarName As String) As Object
        'collect the semantic values
        'collect words if not a "spell" grammar

        Dim commands As SemanticValue = RecEventArgsCopy.Result.Semantics

        Dim wordText As String
        Dim actionLetter As String = ""

        Dim strKey As String = ""
        Dim strValue As String = ""
        Dim text As String = ""

        Dim runagain As Integer = 1
        Dim boolResult As Boolean = False
        Dim boolWasRead As Boolean = False
        Dim boolWasC As Boolean = False

        ' A result with no words does nothing and returns False.
        If RecEventArgsCopy.Result.Words.Count > 0 Then
            If GrammarName = "typing" Then
                If commands.Count > 0 Then
                    Dim pair As KeyValuePair(Of String, SemanticValue)
                    ' Only the value of the last semantic pair survives the loop; earlier pairs
                    ' are overwritten.
                    For Each pair In commands
                        strKey = pair.Key.ToString
                        strValue = commands(strKey).Value.ToString
                    Next

                    runagain = 1

                    ' Walks strValue one character at a time and treats "C" as a marker: the
                    ' marker is dropped and the next character is upper-cased. For example, "aCb"
                    ' gives "aB" and "Cc" gives "C". A second "C" right after a marker is also
                    ' taken as a marker, and a trailing marker is dropped. An empty value ends
                    ' after one pass with no text.
                    Do
                        If runagain <= Len(strValue) Then

                            actionLetter = Mid(strValue, runagain, 1)

                            If actionLetter = "C" Then
                                boolWasC = True
                            ElseIf boolWasC = True Then
                                actionLetter = UCase(actionLetter)
                                boolWasC = False
                            End If

                            If boolWasC = False Then
                                text = text & actionLetter
                            End If

                        Else
                            ' Ends the loop once the index passes the string length.
                            boolWasRead = True
                        End If
                        runagain = runagain + 1
                    Loop Until boolWasRead = True

                End If
            Else
                'dictation or some other grammar other than "spell"
                For Each w As RecognizedWordUnit In RecEventArgsCopy.Result.Words
                    ' Word texts are joined with no separating spaces.
                    text = text & w.Text.ToString
                Next

                ' Each literal run of two backslashes followed by "spell" is reduced to a single
                ' backslash.
                text = Replace(text, "\\spell", "\")
            End If

            If text <> "" Then
                ' With no selection, the text goes in at the caret inside BeginUpdate/EndUpdate,
                ' and the caret is then moved to the end of the current selection.
                If Me.richEditControl.Document.Selection.length = 0 Then
                    richEditControl.Document.BeginUpdate()

                    Dim ins As DocumentPosition
                    Dim insStartPoint As Integer
                    Dim insEndPoint As Integer

                    ins = richEditControl.Document.CaretPosition
                    insStartPoint = ins.ToInt()

                    richEditControl.Document.InsertText(ins, text)

                    richEditControl.Document.EndUpdate()

                    ins = richEditControl.Document.Selection.End
                    richEditControl.Document.CaretPosition = ins

                    ' An undo point is set only on this insert path, not after a replace.
                    SetUndoPoint()

                Else
                    Dim range As DocumentRange
                    Dim newPosition As DocumentPosition
                    Dim newReplace As SubDocument

                    range = richEditControl.Document.Selection

                    ' BeginUpdateDocument and EndUpdateDocument must stay paired around the
                    ' Replace call on the same range.
                    newReplace = range.BeginUpdateDocument()
                    richEditControl.Document.Replace(range, text)
                    range.EndUpdateDocument(newReplace)

                    ' Moves the caret to the end of the selection after the replace.
                    richEditControl.Document.CaretPosition = richEditControl.Document.Selection.End

                End If

                ' CurlyQuotesForDic runs only when the text contains a double quote or an
                ' apostrophe.
                If text.Contains(Chr(34)) = True Or text.Contains("'") = True Then
                    CurlyQuotesForDic(text)
                End If

                ' On success the remembered phrase is cleared, so a following "that" command acts
                ' on the current word, and a click sound is played.
                boolResult = True
                LastSpoken = ""
                PlayClick()
            End If

        End If
        Return boolResult

    End Function

End Class
