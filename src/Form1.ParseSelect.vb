Imports System.Speech.Recognition

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Speech Globals and Methods"


    ''' <summary>
    ''' Returns False only when the opening word or words are not one of the range commands. Once a
    ''' command is recognised it returns True, even if nothing was done, so the caller treats the
    ''' phrase as handled.
    ''' </summary>
    Private Function ParseSelect()
        '// ****For these commands to work, there must already be a selection in DocumentControl.****' 
        'Ex 2: "Delete" - Deletes selection.
        'Ex 3: "Select" - Just extends the size of the selection. Probably not used.
        'Ex 4: "Correct" - Opens the spell checker for the selection.
        'Ex 5: "Cap, Caps, Capitalize" - Capitalizes first letter of each word in selection.
        'Ex 6: "Uncap, Uncaps, Uncapitalize" - Makes first letter of each word NOT a capital.
        'Ex 7: "Uppercase" - Makes all letters of selection a capital ("this text" becomes "THIS TEXT")
        'Ex 8: "Lowercase" - Makes all letters of selection lowercase ("This text" becomes "this text")'
        'Ex 9: "All Caps, No Caps, All Uppercase, All Lowercase... " etc - Makes all letters of selection a capital ("this text" becomes "THIS TEXT")
        'Ex 10: "Cap The String, Caps That, All Caps The Whole, Caps The Entire, All Caps The String" - Capitalizes the first letter of specified or all words in string if multiple words are recognized in results.
        'Ex 13: "Lowercase The String" - Makes all letters (except the first) into lower case.

        'EX 1: "Delete that", "Select all", "Correct that sentence" - Language generally used IN the specified range.
        Dim strText As String
        ' Set when the first word or words form a range command. All range parsing depends on it.
        Dim booRange As Boolean
        ' The range description with the command and the first "the" removed. For example,
        ' "correct the entire sentence" gives "entire sentence".
        Dim strSelTypeEntered As String

        Dim strFirstCommand As String
        ' The empty string marks that no numeric replacement unit was found, which triggers the
        ' fallback to a spoken word.
        Dim strNumber As String = ""
        Dim intNumber As Integer
        intNumber = 0
        ' Stays False unless a handler reports success. Branches that jump straight to the end
        ' therefore produce the repeat prompt.
        Dim booProcessed As Boolean = False
        Dim strTempText As String

        Dim strCommand As String

        'For ExampleSelect 1: In EventArgs, strCommand should contain "Delete", "Select", "Correct", "Cap", "Caps", "Capitalize"
        strCommand = ""
        strFirstCommand = ""
        booRange = False

        Dim intCommandNumTypes As Integer
        ' Number of words the command itself used: 1 by default, 2 for the "all caps" style
        ' commands.
        intCommandNumTypes = 1
        ' Assumes the recognition result holds at least one word. Comparisons are lower-case and
        ' trimmed, so spoken capitalisation does not matter.
        strFirstCommand = Trim(LCase(RecEventArgsCopy.Result.Words(0).Text.ToString))
        If strFirstCommand = "delete" Or strFirstCommand = "select" Or
            strFirstCommand = "correct" Then
            strCommand = strFirstCommand
            ' booRange marks that a range command was recognised. Without it the function returns
            ' False and does nothing.
            booRange = True

        ElseIf strFirstCommand = "cap" Or strFirstCommand = "caps" Or
           strFirstCommand = "capitalize" Then
            ' The three spellings collapse to one command name so later checks need only "cap".
            strCommand = "cap"
            booRange = True

        ElseIf strFirstCommand = "uncap" Or strFirstCommand = "uncaps" Or
           strFirstCommand = "uncapitalize" Then
            strCommand = "uncap"
            booRange = True

        ElseIf strFirstCommand = "uppercase" Then
            strCommand = "allcaps"
            booRange = True

        ElseIf strFirstCommand = "lowercase" Then
            strCommand = "nocaps"
            booRange = True
        End If

        ' Two-word commands are tried only if no single-word command matched. Otherwise "all" or
        ' "no" would never be recognised as a command start.
        If booRange = False And RecEventArgsCopy.Result.Words.Count > 1 Then
            'looking for commands such as "all cap", "all caps", "all uppercase":

            strFirstCommand = Trim(LCase(RecEventArgsCopy.Result.Words(0).Text.ToString)) & " " & Trim(LCase(RecEventArgsCopy.Result.Words(1).Text.ToString))
            ' "upper case" and "lower case" are matched here because the first word alone fails
            ' the single-word check.
            If strFirstCommand = "all cap" Or strFirstCommand = "all caps" Or
            strFirstCommand = "all uppercase" Or strFirstCommand = "upper case" Then
                strCommand = "allcaps"
                booRange = True
                ' Records that the command used two words. Later word-count tests use this to tell
                ' a bare command from one followed by a range.
                intCommandNumTypes = 2

            ElseIf strFirstCommand = "no cap" Or strFirstCommand = "no caps" Or
                  strFirstCommand = "all lowercase" Or strFirstCommand = "lower case" Then
                strCommand = "nocaps"
                booRange = True
                intCommandNumTypes = 2

            End If

        End If

        '//Parsing Language mode.
        'In Case we need simple language:
        '>>EventArgs must contain "That", "The entire text", "The whole text", "The Document", "The Entire Document", "The Whole Document".
        '>>EventArgs addintonal allowed tokens: "The sentence/the entire sentence/this sentence/that sentence/the whole sentence", "The paragraph/the entire paragraph/ the whole paragraph".
        'In Case we need more (and more technical) language - eg "Correct the next two words" or "Caps, Cap, Capitalize (the) last (three) words":
        '>>EventArgs for Ex 10 and Ex 11 Start with a language to include "last" or "next" plus a word count (1 to 10 only) and plus "letters", "characters", "words", "sentences", "paragraphs"]

        If booRange Then

            '''First look for commands like "correct that" in which no range is specified
            'We're gonna substitute the System.Speech.Recognition.RecognitionResult.Text (entire string) for 
            'the System.Speech.Recognition.RecognitionResult.Words.Text.ToString (The recognized Text of the first Word in RecognitionResult.Words)
            'Here we replace "correct that sentence" with "sentence"
            'into strText.
            strText = Trim(LCase(Replace(LCase(RecEventArgsCopy.Result.Text.ToString), strFirstCommand, "", 1, 1)))

            'then we assume that the last item in RecognitionResult is the range we want to Delete, Correct, or Select.
            ' Here "sentence"
            'Examples:
            '   "Delete that" (Where that refers to last spoken string)
            'Capitalize The entire sentence (Sentence and The entire sentence both refer to the current Sentence).
            'Correct this paragraph
            'Delete the last sentence

            strSelTypeEntered = Trim(LCase(Replace(strText, "the", "", 1, 1)))

            ' A bare "delete" is passed to DeleteText whatever the selection length. "Delete that"
            ' is taken here only when a selection exists. Otherwise it falls through to the
            ' LastSpoken handling below.
            If (strCommand = "delete" And RecEventArgsCopy.Result.Words.Count = 1) Or (strCommand = "delete" And strSelTypeEntered = "that" And richEditControl.Document.Selection.Length > 0) Then
                'Ex 1a: "Delete that"... deletes the last Selection
                booProcessed = DeleteText(strCommand)

            ElseIf (strCommand = "correct" And RecEventArgsCopy.Result.Words.Count = 1 And richEditControl.Document.Selection.Length > 0) Or (strCommand = "correct" And strSelTypeEntered = "that" And richEditControl.Document.Selection.Length > 0) Then
                'Ex 1b: "Correct" - Opens the spell checker for the selection.
                CorrectSelection()
                booProcessed = True

            ElseIf (InStr(strCommand, "cap") And intCommandNumTypes = 1 And RecEventArgsCopy.Result.Words.Count = 1 And richEditControl.Document.Selection.Length > 0) Or (InStr(strCommand, "cap") And intCommandNumTypes = 2 And RecEventArgsCopy.Result.Words.Count = 2 And richEditControl.Document.Selection.Length > 0) Then
                'Ex 1c: "Cap, Caps, Capitalize" - Capitalizes first letter of each word in selection.
                'Capitalize, Uncap, Uncaps, Uncapitalize
                'All caps, No caps,
                'Eg "Uncapitalize THIS text"
                CapSelection(strCommand)
                booProcessed = True

            Else
                'Those latest examples regarded a prior selection. Some examples below regard a verbal description of a range - not necessarily the previously Selected text.

                If (strSelTypeEntered = "that" And LastSpoken = "") Or (RecEventArgsCopy.Result.Words.Count = intCommandNumTypes) Then
                    ' A bare command with no usable selection, or "that" with nothing spoken yet,
                    ' acts on the word at the caret.
                    booProcessed = SelectThisWord(strCommand, True)


                ElseIf strSelTypeEntered = "all" Or strSelTypeEntered = "text" Or
                          strSelTypeEntered = "entire text" Or strSelTypeEntered = "whole text" Or
                          strSelTypeEntered = "document" Or
                          strSelTypeEntered = "entire document" Or strSelTypeEntered = "whole document" Then
                    'Ex 2a:"Select All", "Correct the Entire Text", "Caps the whole text", "Delete the entire document"' 
                    booProcessed = SelectAllText(strCommand, True)

                    ' This status is set whether or not SelectAllText succeeded. A False result is
                    ' replaced by the "Did you say" prompt at the end.
                    BarEditItemSpeechInfo.EditValue = "Entire document selected."

                ElseIf strSelTypeEntered = "sentence" Or strSelTypeEntered = "entire sentence" Or strSelTypeEntered = "this sentence" Or strSelTypeEntered = "that sentence" Or strSelTypeEntered = "whole sentence" Then
                    'Ex 2c:"Select the Sentence", "Correct the Entire Sentence", "Caps The sentence", "Delete the entire sentence"' 
                    booProcessed = SelectThisSentence(strCommand, True)


                ElseIf strSelTypeEntered = "paragraph" Or strSelTypeEntered = "entire paragraph" Or strSelTypeEntered = "whole paragraph" Or
                       strSelTypeEntered = "this paragraph" Or strSelTypeEntered = "that paragraph" Then
                    'Ex 2d:"Select the Paragraph", "Correct the Entire Paragraph", "Caps The paragraph", "Delete the whole paragraph"' 
                    booProcessed = SelectThisParagraph(strCommand, True)


                ElseIf strSelTypeEntered = "word" Or strSelTypeEntered = "entire word" Or strSelTypeEntered = "whole word" Or
                       strSelTypeEntered = "this word" Or strSelTypeEntered = "that word" Then
                    'Ex 2e:"Select the word", "Correct the Entire word", "Caps The word", "Delete the whole word"' 
                    booProcessed = SelectThisWord(strCommand, True)

                ElseIf strSelTypeEntered = "last letter" Or strSelTypeEntered = "previous letter" Or strSelTypeEntered = "last character" Or strSelTypeEntered = "previous character" Then
                    'Ex 3: "Delete the last character" Or "Select the last letter" também "Select the previous character" Or "Select the previous letter"..."

                    booProcessed = SelectLastCharacter(strCommand, 1)

                ElseIf strSelTypeEntered = "last word" Or strSelTypeEntered = "previous word" Then
                    'Ex 4: "Delete that Last Word"
                    booProcessed = SelectLastWord(strCommand, 1, True)


                ElseIf strSelTypeEntered = "last sentence" Or strSelTypeEntered = "previous sentence" Then
                    'Ex 5: "Correct that last sentence", "Capitize the entire previous sentence".

                    booProcessed = SelectLastSentence(strCommand, 1, True)


                ElseIf strSelTypeEntered = "last paragraph" Or strSelTypeEntered = "previous paragraph" Then
                    'Ex 6: "Delete that Last Paragraph".

                    booProcessed = SelectLastParagraph(strCommand, 1, True)


                ElseIf strSelTypeEntered = "next letter" Or strSelTypeEntered = "next character" Then
                    'Ex 7: "Select the next letter" "Select the next character".
                    booProcessed = SelectNextCharacter(strCommand, 1)


                ElseIf strSelTypeEntered = "next word" Then
                    'Ex 8: "Select all of the next word".
                    booProcessed = SelectNextWord(strCommand, 1, True)


                ElseIf strSelTypeEntered = "next sentence" Then
                    'Ex 9: "Select the next sentence"

                    booProcessed = SelectNextSentence(strCommand, 1, True)


                ElseIf strSelTypeEntered = "next paragraph" Then
                    'Ex 10: "Select the next paragraph"

                    booProcessed = SelectNextParagraph(strCommand, 1, True)

                Else

                    ' There must be room for the command word or words, a number and a unit. For
                    ' example, "delete two words" has 3 words with intCommandNumTypes = 1.
                    If RecEventArgsCopy.Result.Words.Count >= 2 + intCommandNumTypes Then

                        'Ex 11: "Delete last two words", "Capitalize next 4 words", 'Cap the last three letters'

                        intNumber = 0

                        ' Recognition may render a spoken number as digits in the replacement
                        ' units. The last numeric unit wins. Without one, the next-to-last word is
                        ' taken as the number, as in "delete last two words" giving "two".
                        If RecEventArgsCopy.Result.ReplacementWordUnits.Count > 0 Then

                            For Each myRecObject As ReplacementText In RecEventArgsCopy.Result.ReplacementWordUnits

                                If IsNumeric(myRecObject.Text.ToString) Then
                                    'Ex 11: "Delete last two words", "Capitalize next 4 words", 'Cap the last three letters'
                                    strNumber = myRecObject.Text.ToString
                                End If
                            Next
                            If strNumber = "" Then
                                strNumber = LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString)
                            End If
                        Else
                            strNumber = LCase(RecEventArgsCopy.Result.Words(RecEventArgsCopy.Result.Words.Count - 2).Text.ToString)
                        End If
                        If IsNumeric(strNumber) Then
                            'Ex 11: "Delete last two words", "Capitalize next 4 words", 'Cap the last three letters'
                            intNumber = CInt(strNumber)

                        Else
                            'Tests for numbers written in words
                            Select Case strNumber
                                ' Spelled-out numbers are accepted only from one to ten. Digits go
                                ' through CInt with no range check. Anything else leaves intNumber
                                ' at 0 and skips the counted forms.
                                Case "one"
                                    intNumber = 1
                                Case "two"
                                    intNumber = 2
                                Case "three"
                                    intNumber = 3
                                Case "four"
                                    intNumber = 4
                                Case "five"
                                    intNumber = 5
                                Case "six"
                                    intNumber = 6
                                Case "seven"
                                    intNumber = 7
                                Case "eight"
                                    intNumber = 8
                                Case "nine"
                                    intNumber = 9
                                Case "ten"
                                    intNumber = 10
                            End Select

                        End If
                        If intNumber > 0 Then
                            ' "next" is tested before "last" and "previous", so a phrase
                            ' containing both works forward. An unknown unit word jumps nowhere
                            ' and falls through to the string matching below.
                            If InStr(LCase(RecEventArgsCopy.Result.Text.ToString), "next") > 0 Then
                                'Ex 12: "Delete the next five letters", "Delete Next Character"

                                If (LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "letters") Or (LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "characters") Then
                                    booProcessed = SelectNextCharacters(strCommand, intNumber)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "words" Then

                                    'Ex 13: "Select the next three words"

                                    booProcessed = SelectNextWords(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "sentences" Then

                                    booProcessed = SelectNextSentences(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "paragraphs" Then

                                    booProcessed = SelectNextParagraphs(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth
                                End If

                            ElseIf InStr(LCase(RecEventArgsCopy.Result.Text.ToString), "last") > 0 Or InStr(LCase(RecEventArgsCopy.Result.Text.ToString), "previous") > 0 Then
                                'Ex 13: "Delete the last five letters", " Correct last 8 Characters"

                                If (LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "letters") Or (LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "characters") Then
                                    'Ex 14: "Correct that last 3 letters", "Underline previous 5 characters", "delete last seven characters"

                                    booProcessed = SelectLastCharacters(strCommand, intNumber)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "words" Then

                                    'Ex 15: "Delete the last three words", "Make the last two words a list"

                                    booProcessed = SelectLastWords(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "sentences" Then

                                    'Ex 16: "Delete the last three sentences", "Correct the last two sentences"

                                    booProcessed = SelectLastSentences(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth

                                ElseIf LCase(RecEventArgsCopy.Result.Words.Item(RecEventArgsCopy.Result.Words.Count - 1).Text.ToString) = "paragraphs" Then

                                    'Ex 17: "Select the last three paragraphs"

                                    booProcessed = SelectLastParagraphs(strCommand, intNumber, True)
                                    GoTo End_of_GetCapsBoth
                                End If
                            End If
                        End If
                    End If

                    ' "That" with earlier dictation refers to the last spoken string, not to the
                    ' selection.
                    If strSelTypeEntered = "that" And LastSpoken <> "" Then
                        'Ex 18a: "Correct that", "Capitalize that", "Cap that",

                        booProcessed = SelectTheString(strCommand, LastSpoken)
                        GoTo End_of_GetCapsBoth

                    ElseIf strSelTypeEntered = "selection" Then    'We've already Checked LastSpoken
                        ' Jumping here leaves booProcessed False, so "selection" always ends with
                        ' the user being asked to repeat.
                        GoTo End_of_GetCapsBoth
                    End If
                    If RecEventArgsCopy.Result.Words.Count > 2 + intCommandNumTypes Then
                        ' For example, "delete the word strings" leaves strText as "the word
                        ' strings", and the target becomes "strings". More than two words after
                        ' the command guarantees something follows "word".
                        If LCase(RecEventArgsCopy.Result.Words(intCommandNumTypes).Text.ToString) = "the" And LCase(RecEventArgsCopy.Result.Words(intCommandNumTypes + 1).Text.ToString) = "word" Then
                            '*** Ex 20: "Delete The word Strings", "Select the word strings".
                            '*** Ex 21: "Make word strings into word results"

                            strTempText = Replace(LCase(strText), "the word ", "", 1, 1)
                            booProcessed = SelectTheString(strCommand, strTempText)

                            GoTo End_of_GetCapsBoth
                        ElseIf LCase(RecEventArgsCopy.Result.Words(intCommandNumTypes).Text.ToString) = "the" And LCase(RecEventArgsCopy.Result.Words(intCommandNumTypes + 1).Text.ToString) = "words" Then
                            strTempText = Replace(LCase(strText), "the words ", "", 1, 1)

                            booProcessed = SelectTheString(strCommand, strTempText)
                            GoTo End_of_GetCapsBoth
                        End If

                    End If
                    ' Last resort: whatever followed the command is searched for as literal text.
                    ' For example, "select hello world" looks for "hello world".
                    If RecEventArgsCopy.Result.Words.Count > 1 Then
                        strTempText = strText
                        booProcessed = SelectTheString(strCommand, strTempText)
                    End If
                End If

            End If
        Else
            ' Not a range command, so no status message is shown.
            Return False

        End If
' Every handler that consumes the phrase jumps here, so only one branch runs per phrase.
End_of_GetCapsBoth:

        ' An unhandled command puts the phrase back to the user in the status bar. It still
        ' returns True because the phrase was a range command.
        If booProcessed = False Then
            BarEditItemSpeechInfo.EditValue = "Did you say """ & RecEventArgsCopy.Result.Text.ToString & "?"""
            Return True
        Else
            Return booProcessed
        End If

    End Function

#End Region


End Class
