Imports DevExpress.XtraBars.Ribbon
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Imports System.Collections.Generic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpellChecker




Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "SpeechRecognition"

    ''' <summary>
    '''    Parse the Go To commands according to where the type of text entry control.
    ''' </summary>
    Private Function ParseGoToCommands()

        Debug.Print("ParseGoToCommands")

        Dim semantic As SemanticValue
        ' Reads the result stored in RecEventArgsCopy, so that field must already hold the
        ' arguments of the recognition being handled.
        semantic = RecEventArgsCopy.Result.Semantics

        Dim speechCommand As String = ""
        Dim speechCommandValue As String = ""

        Dim strCharacterAction As String = ""
        Dim strTargetText As String = ""
        Dim strWhich As String = ""
        Dim strLocation As String = ""


        Dim blnContinue As Boolean = True
        Dim blnDo As Boolean = False

        If semantic.Count > 0 Then
            For Each item In semantic
                speechCommand = item.Key.ToString
                speechCommandValue = semantic(speechCommand).Value.ToString
                Select Case speechCommand
                    Case "Action"
                        strCharacterAction = speechCommandValue
                    Case "Location"
                        strLocation = speechCommandValue
                    Case "Target"
                        strTargetText = speechCommandValue
                    Case "Which"
                        strWhich = speechCommandValue
                        ' An empty Which is read as "this". If the Which key is absent, strWhich
                        ' stays empty, and the word, sentence and paragraph branches also treat
                        ' that as "this".
                        If strWhich = "" Then
                            strWhich = "this"
                        End If
                End Select
            Next
        End If

        ' Line and page targets are passed on with Which used as the direction. Everything after
        ' this applies only to other targets.
        If (strTargetText = "line" Or strTargetText = "page") Then
            blnDo = ParseCaretToLinePage(strTargetText, strWhich, strLocation)

            Return blnDo

        End If
        If strTargetText = "that" Then
            ' In Visual Basic, a LastSpoken that was never set compares equal to "", so this
            ' branch also covers the case where nothing has been dictated yet.
            If LastSpoken = "" Then
                'nothing to move to
                Debug.Print("Never heard anything so cannot set caret to previous spoken")
                blnDo = SelectThisWord(strCharacterAction, True)
                Return blnDo

            ElseIf LastSpoken <> "" Then

                ' "that" refers to the text most recently dictated, kept in LastSpoken.
                blnDo = SelectTheString(strCharacterAction, LastSpoken)
                Return blnDo

            End If
        End If
        If strTargetText = "selection" Then

            ' Only "end" selects the end of the selection. Any other location, including none,
            ' selects its start.
            If strLocation = "end" Then
                blnDo = GoToSelection(strCharacterAction, False)
            Else
                blnDo = GoToSelection(strCharacterAction, True)
            End If

            Return blnDo

        End If

        If strTargetText = "document" Then
            If strLocation = "end" Then
                blnDo = SelectAllText(strCharacterAction, False)
            Else
                blnDo = SelectAllText(strCharacterAction, True)
            End If

            Return blnDo
        End If

        ' Character targets ignore Location and always move by one character.
        If strTargetText = "character" Then
            If strWhich = "last" Then
                blnDo = SelectLastCharacter(strCharacterAction, 1)
            Else
                blnDo = SelectNextCharacter(strCharacterAction, 1)
            End If

            Return blnDo
        End If

        If strTargetText = "word" Then
            If strWhich = "last" Then
                If strLocation = "end" Then
                    blnDo = SelectLastWord(strCharacterAction, 1, False)
                Else
                    blnDo = SelectLastWord(strCharacterAction, 1, True)
                End If
            ElseIf strWhich = "next" Then
                If strLocation = "end" Then
                    blnDo = SelectNextWord(strCharacterAction, 1, False)
                Else
                    blnDo = SelectNextWord(strCharacterAction, 1, True)
                End If
            Else
                If strLocation = "end" Then
                    blnDo = SelectThisWord(strCharacterAction, False)
                Else
                    blnDo = SelectThisWord(strCharacterAction, True)
                End If
            End If
            Return blnDo
        End If

        If strTargetText = "sentence" Then
            If strWhich = "last" Then
                If strLocation = "end" Then
                    blnDo = SelectLastSentence(strCharacterAction, 1, False)
                Else
                    blnDo = SelectLastSentence(strCharacterAction, 1, True)
                End If
            ElseIf strWhich = "next" Then
                If strLocation = "end" Then
                    blnDo = SelectNextSentence(strCharacterAction, 1, False)
                Else
                    blnDo = SelectNextSentence(strCharacterAction, 1, True)
                End If
            Else
                If strLocation = "end" Then
                    blnDo = SelectThisSentence(strCharacterAction, False)
                Else
                    blnDo = SelectThisSentence(strCharacterAction, True)
                End If
            End If
            Return blnDo
        End If

        If strTargetText = "paragraph" Then
            If strWhich = "last" Then
                If strLocation = "end" Then
                    blnDo = SelectLastParagraph(strCharacterAction, 1, False)
                Else
                    blnDo = SelectLastParagraph(strCharacterAction, 1, True)
                End If
            ElseIf strWhich = "next" Then
                If strLocation = "end" Then
                    blnDo = SelectNextParagraph(strCharacterAction, 1, False)
                Else
                    blnDo = SelectNextParagraph(strCharacterAction, 1, True)
                End If
            Else
                If strLocation = "end" Then
                    blnDo = SelectThisParagraph(strCharacterAction, False)
                Else
                    blnDo = SelectThisParagraph(strCharacterAction, True)
                End If
            End If
            Return blnDo
        End If

        If strTargetText = "string" Then

        End If


        ' Targets not matched above return False.
        Return blnDo

    End Function


    ''' <summary>
    '''     Parse the move the caret commands according to where the type of text entry control.
    '''     Added functionality to allow specified count, currently set to 1.
    ''' </summary>
    Private Function ParseGoToNumberCommands()

        Debug.Print("ParseGoToNumberCommands")

        'http://msdn.microsoft.com/en-us/library/system.collections.generic.list(v=VS.100).aspx

        'cycles through collection of matched expression key/values and gets the commands
        Dim semantic As SemanticValue
        semantic = RecEventArgsCopy.Result.Semantics

        Dim speechCommand As String = ""
        Dim speechCommandValue As String = ""

        Dim strCharacterAction As String = ""
        Dim strTargetText As String = ""
        Dim intCount As Integer = 0


        Dim blnContinue As Boolean = True
        Dim blnDo As Boolean = False

        If semantic.Count > 0 Then
            For Each item In semantic
                speechCommand = item.Key.ToString
                speechCommandValue = semantic(speechCommand).Value.ToString
                Select Case speechCommand
                    Case "Action"
                        strCharacterAction = speechCommandValue
                    Case "Target"
                        strTargetText = speechCommandValue
                    Case "Count"
                        ' CInt needs numeric text. Count stays 0 when the result has no Count key,
                        ' and the scroll and caret handlers treat 0 as a single move.
                        intCount = CInt(speechCommandValue)
                End Select
            Next
        End If

        ' InStr matches a substring and any non-zero position counts as True. So every action
        ' containing "scroll" goes to ParseScroll before the caret test, and the other actions
        ' below are only reached when neither word appears.
        If InStr(strCharacterAction, "scroll") Then
            blnDo = ParseScroll(strCharacterAction, strTargetText, intCount)
            Return blnDo
        End If

        If InStr(strCharacterAction, "caret") Then

            blnDo = ParseCaret(strCharacterAction, strTargetText, intCount)
            Return blnDo

        End If

        If strTargetText = "characters" Then
            ' A count of exactly 1 uses the single-unit handlers, and any other count uses the
            ' plural ones.
            If intCount = 1 Then
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastCharacter("goto", intCount)
                Else

                    blnDo = SelectNextCharacter("goto", intCount)
                End If
            Else
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastCharacters("goto", intCount)
                Else

                    blnDo = SelectNextCharacters("goto", intCount)
                End If
            End If

            Return blnDo
        End If

        ' Moving back passes True to land at the start of the word, and moving forward passes
        ' False to land at its end. The sentence and paragraph branches below follow the same
        ' rule.
        If strTargetText = "words" Then
            If intCount = 1 Then
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastWord("goto", intCount, True)
                Else

                    blnDo = SelectNextWord("goto", intCount, False)
                End If
            Else
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastWords("goto", intCount, True)
                Else

                    blnDo = SelectNextWords("goto", intCount, False)
                End If
            End If

            Return blnDo
        End If

        If strTargetText = "sentences" Then
            If intCount = 1 Then
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastSentence("goto", intCount, True)
                Else

                    blnDo = SelectNextSentence("goto", intCount, False)
                End If
            Else
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastSentences("goto", intCount, True)
                Else

                    blnDo = SelectNextSentences("goto", intCount, False)
                End If
            End If

            Return blnDo
        End If

        If strTargetText = "paragraphs" Then
            If intCount = 1 Then
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastParagraph("goto", intCount, True)
                Else

                    blnDo = SelectNextParagraph("goto", intCount, False)
                End If
            Else
                If strCharacterAction = "goback" Then

                    blnDo = SelectLastParagraphs("goto", intCount, True)
                Else

                    blnDo = SelectNextParagraphs("goto", intCount, False)
                End If
            End If

            Return blnDo
        End If

        Return blnDo

    End Function


    ''' <summary>
    '''     Work through the paging and cursor location for line and page navigation by voice
    '''     for both text rich and rich edit controls.
    ''' </summary>
    Private Function ParseCaretToLinePage(ByVal Target As String, ByVal Direction As String, ByVal Location As String)

        'only handle the rich text line and page requests
        'assume that the setcaretposition line call has verified that the command is allowed for this type of control (based on which was active)

        'so for the richedit control
        'move the caret start or end of line 
        'move forward and backward one page moving to start or end of page

        Debug.Print("ParseCaretToLinePage")

        Dim strTarget As String = Target
        Dim strDirection As String = Direction
        Dim strLocation As String = Location
        Dim intTempPageNum As Integer

        If strTarget = "line" Then

            ' After the line move, a location other than start or end leaves the caret where
            ' PreviousLineCommand put it.
            If strDirection = "last" Then

                Dim cmdPreviousLine As New DevExpress.XtraRichEdit.Commands.PreviousLineCommand(Me.richEditControl)
                cmdPreviousLine.Execute()
                Me.richEditControl.ScrollToCaret()

                Debug.Print("char index " & CStr(richEditControl.Document.CaretPosition.ToInt))
                If strLocation = "start" Then

                    Dim cmdStartOfLine As New DevExpress.XtraRichEdit.Commands.StartOfLineCommand(Me.richEditControl)
                    cmdStartOfLine.Execute()

                ElseIf strLocation = "end" Then

                    Dim cmdEndOfLine As New DevExpress.XtraRichEdit.Commands.EndOfLineCommand(Me.richEditControl)
                    cmdEndOfLine.Execute()
                End If

            ElseIf strDirection = "next" Then
                Debug.Print("next line")
                Dim cmdNextLine As New DevExpress.XtraRichEdit.Commands.NextLineCommand(Me.richEditControl)
                cmdNextLine.Execute()
                Me.richEditControl.ScrollToCaret()

                Debug.Print("char index " & CStr(richEditControl.Document.CaretPosition.ToInt))
                If strLocation = "start" Then

                    Debug.Print("start of this line")
                    Dim cmdStartOfLine As New DevExpress.XtraRichEdit.Commands.StartOfLineCommand(Me.richEditControl)
                    cmdStartOfLine.Execute()

                ElseIf strLocation = "end" Then
                    Debug.Print("end of this line")
                    Dim cmdEndOfLine As New DevExpress.XtraRichEdit.Commands.EndOfLineCommand(Me.richEditControl)
                    cmdEndOfLine.Execute()
                End If

            Else
                Debug.Print("this line")
                If strLocation = "start" Then
                    Debug.Print("start of this line")
                    Dim cmdStartOfLine As New DevExpress.XtraRichEdit.Commands.StartOfLineCommand(Me.richEditControl)
                    cmdStartOfLine.Execute()

                ElseIf strLocation = "end" Then
                    Debug.Print("end of this line")
                    Dim cmdEndOfLine As New DevExpress.XtraRichEdit.Commands.EndOfLineCommand(Me.richEditControl)
                    cmdEndOfLine.Execute()

                End If

            End If
            'direction
        Else


            ' The page branch assumes the target is "page", because ParseCaretToLinePage is only
            ' reached for line or page targets.
            If strDirection = "next" Then

                Me.richEditControl.BeginUpdate()
                Dim cmdNextPage As New DevExpress.XtraRichEdit.Commands.NextPageCommand(Me.richEditControl)
                cmdNextPage.Execute()
                If strLocation = "end" Then

                    'if begin update turned on then the end of the page isn't recognized so click once to select the page then again to select the end of the page 
                    cmdNextPage.Execute()
                    'and then back up one character so that is actually the last displayed character on the current page
                    Dim cmdPrevChar As New DevExpress.XtraRichEdit.Commands.PreviousCharacterCommand(Me.richEditControl)
                    cmdPrevChar.Execute()

                End If
                Me.richEditControl.EndUpdate()
                Me.richEditControl.ScrollToCaret()

            ElseIf strDirection = "last" And strLocation = "end" Then

                ' Read before PreviousPage runs, because that command changes the current page.
                ' Index 0 means the caret is already on page one and cannot reach the end of an
                ' earlier page.
                intTempPageNum = Me.richEditControl.Views.PrintLayoutView.CurrentPageIndex
                Me.richEditControl.BeginUpdate()
                Dim cmdPrevPage As New DevExpress.XtraRichEdit.Commands.PreviousPageCommand(Me.richEditControl)
                cmdPrevPage.Execute()

                'when on the first page soting on, it puts you back on page one rather than end of page one 
                If intTempPageNum <> 0 Then
                    'if you aren't on the first page then you are back at the start of the previous one and need to go back to the end
                    Dim cmdNextPage As New DevExpress.XtraRichEdit.Commands.NextPageCommand(Me.richEditControl)
                    cmdNextPage.Execute()
                    Dim cmdPrevChar As New DevExpress.XtraRichEdit.Commands.PreviousCharacterCommand(Me.richEditControl)
                    cmdPrevChar.Execute()

                End If
                Me.richEditControl.EndUpdate()
                Me.richEditControl.ScrollToCaret()

            ElseIf strDirection = "last" Then
                Dim cmdPrevPage As New DevExpress.XtraRichEdit.Commands.PreviousPageCommand(Me.richEditControl)
                cmdPrevPage.Execute()
                Me.richEditControl.ScrollToCaret()
            Else
                If strLocation = "end" Then

                    ' BeginUpdate holds the redraw until both moves are done, so the caret is not
                    ' shown on the next page in between.
                    Me.richEditControl.BeginUpdate()
                    Debug.Print("end of this page")
                    ' Going to the start of the next page and stepping back one character leaves
                    ' the caret on the last character of the current page. On the last page there
                    ' is no next page to jump to.
                    Dim cmdNextPage As New DevExpress.XtraRichEdit.Commands.NextPageCommand(Me.richEditControl)
                    cmdNextPage.Execute()
                    Dim cmdPrevChar As New DevExpress.XtraRichEdit.Commands.PreviousCharacterCommand(Me.richEditControl)
                    cmdPrevChar.Execute()
                    Me.richEditControl.ScrollToCaret()
                    Me.richEditControl.EndUpdate()

                Else
                    ' The page index is read before moving. The previous-page then next-page pair
                    ' brings the caret back to the start of the current page. On the first page
                    ' (index 0), PreviousPage alone already lands at the start of page one, so the
                    ' return step is skipped.
                    intTempPageNum = Me.richEditControl.Views.PrintLayoutView.CurrentPageIndex
                    Me.richEditControl.BeginUpdate()
                    Debug.Print("start of this page")
                    Dim cmdPrevPage As New DevExpress.XtraRichEdit.Commands.PreviousPageCommand(Me.richEditControl)
                    cmdPrevPage.Execute()

                    'when on the first page soting on, it puts you back on page one rather than end of page one 
                    If intTempPageNum <> 0 Then
                        Dim cmdNextPage As New DevExpress.XtraRichEdit.Commands.NextPageCommand(Me.richEditControl)
                        cmdNextPage.Execute()
                    End If

                    Me.richEditControl.EndUpdate()
                    Me.richEditControl.ScrollToCaret()
                End If
            End If
            'direction
        End If
        'line or page

        Debug.Print("char index " & CStr(richEditControl.Document.CaretPosition.ToInt))
        ' Always returns True, whatever the target or direction.
        Return True

    End Function


    ''' <summary>
    '''     Work through the processing of the cursor movement commands.
    '''     Added processing to allow specified count, currently set to 1.
    ''' </summary>
    Private Function ParseCaret(ByVal CommandName As String, ByVal Target As String, ByVal Count As Integer)
        'caret moves are generally by character, word, or line for moving up and down
        '"caret left|right|down|up"
        'but the optional "by" keyword is used to cover larger moves such as paragraphs or pages
        'for the rich text control this is the same as the caret commands without the Line Page 
        'except that for line and text those say go to the next line or page, the page moves say move by one page by line
        'in the case of pages it doesn't move to the start or end of page 

        'so Cool Edit calls it line but rich text and rich edit call it page.

        'for the rich edit control

        'up caret page uses pages for movement - cool edit uses lines - so direction seems to be different movement commands

        Debug.Print("ParseCaret for " & CommandName & " " & Target & " " & CStr(Count))

        'only handle the pages requests and the other navigation commands
        If (Target = "pages") And (CommandName = "caretup" Or CommandName = "caretleft") Then
            'page up
            Dim cmdPrevScreen As New DevExpress.XtraRichEdit.Commands.PreviousScreenCommand(Me.richEditControl)
            ' Here "pages" means screens. The command moves by one visible screen per execution,
            ' and a zero or negative count still makes one move.
            If Count < 1 Then
                Count = 1
            End If
            ' Counts down from Count to 1, so the same command object runs exactly Count times.
            For intCount As Integer = Count To 1 Step -1
                cmdPrevScreen.Execute()
            Next

        ElseIf (Target = "pages") And (CommandName = "caretdown" Or CommandName = "caretright") Then
            'page down
            Dim cmdNextScreen As New DevExpress.XtraRichEdit.Commands.NextScreenCommand(Me.richEditControl)
            If Count < 1 Then
                Count = 1
            End If
            For intCount As Integer = Count To 1 Step -1
                cmdNextScreen.Execute()
            Next


        ElseIf (Target = "lines") And CommandName = "caretleft" Or CommandName = "caretup" Then
            If Count < 1 Then
                Count = 1
            End If
            ' Line moves are batched inside BeginUpdate so the control redraws once. ScrollToCaret
            ' runs before EndUpdate so the final caret position is brought into view.
            Me.richEditControl.BeginUpdate()
            Dim cmdPrevLine As New DevExpress.XtraRichEdit.Commands.PreviousLineCommand(Me.richEditControl)
            For intCount As Integer = Count To 1 Step -1

                cmdPrevLine.Execute()

            Next
            Me.richEditControl.ScrollToCaret()
            Me.richEditControl.EndUpdate()
        ElseIf (Target = "lines") And CommandName = "caretright" Or CommandName = "caretdown" Then

            If Count < 1 Then
                Count = 1
            End If
            Me.richEditControl.BeginUpdate()
            Dim cmdNextLine As New DevExpress.XtraRichEdit.Commands.NextLineCommand(Me.richEditControl)
            For intCount As Integer = Count To 1 Step -1

                cmdNextLine.Execute()
            Next
            Me.richEditControl.ScrollToCaret()
            Me.richEditControl.EndUpdate()
        ElseIf CommandName = "caretleft" Then
            Dim cmdPrevChar As New DevExpress.XtraRichEdit.Commands.PreviousCharacterCommand(Me.richEditControl)
            If Count < 1 Then
                Count = 1
            End If
            For intCount As Integer = Count To 1 Step -1

                cmdPrevChar.Execute()

            Next
            Me.richEditControl.ScrollToCaret()
        ElseIf CommandName = "caretright" Then

            Dim cmdNextChar As New DevExpress.XtraRichEdit.Commands.NextCharacterCommand(Me.richEditControl)
            If Count < 1 Then
                Count = 1
            End If
            For intCount As Integer = Count To 1 Step -1

                cmdNextChar.Execute()

            Next
            Me.richEditControl.ScrollToCaret()
        End If

        Return True

    End Function


    ''' <summary>
    '''     Work through the processing of the scroll commands.
    '''     Added processing to allow specified count, currently set to 1.
    ''' </summary>
    Private Function ParseScroll(ByVal CommandName As String, ByVal Target As String, ByVal Count As Integer)

        Debug.Print("ParseScroll for " & CommandName & " " & Target & " " & CStr(Count))

        If CommandName = "scrollup" Then

            Dim cmdPrevScreen As New DevExpress.XtraRichEdit.Commands.PreviousScreenCommand(Me.richEditControl)
            ' A zero or negative count still scrolls one screen.
            If Count < 1 Then
                Count = 1
            End If
            For intCount As Integer = Count To 1 Step -1

                cmdPrevScreen.Execute()

            Next


        ElseIf CommandName = "scrolldown" Then
            Dim cmdNextScreen As New DevExpress.XtraRichEdit.Commands.NextScreenCommand(Me.richEditControl)
            If Count < 1 Then
                Count = 1
            End If
            For intCount As Integer = Count To 1 Step -1

                cmdNextScreen.Execute()

            Next


        ElseIf CommandName = "scrollleft" Then
        ElseIf CommandName = "scrollright" Then
        ElseIf CommandName = "scrollto" Then

            ' The spoken number is a 1-based page number and becomes a 0-based count of page
            ' moves, kept within 0 to PageCount - 1. Asking for page 3 of a 5-page document gives
            ' 2 moves, landing at the start of page 3. Asking for page 9 gives 8, which is cut to
            ' 4, the last page.
            Count = Count - 1

            If Count < 0 Then
                Count = 0
            ElseIf Count > (Me.richEditControl.Views.PrintLayoutView.PageCount - 1) Then
                Count = Me.richEditControl.Views.PrintLayoutView.PageCount - 1
            End If

            'Get the page number to scroll to
            Me.richEditControl.BeginUpdate()
            ' Set the carent position to the first document position.
            Me.richEditControl.Document.CaretPosition = Me.richEditControl.Document.Range.Start

            ' The caret was reset to the document start just above, so the number of page moves is
            ' counted from page one and the target is absolute, not relative to where the caret
            ' was.
            Dim cmdNextPage As New DevExpress.XtraRichEdit.Commands.NextPageCommand(Me.richEditControl)
            For intCount As Integer = Count To 1 Step -1
                cmdNextPage.Execute()
            Next
            Me.richEditControl.ScrollToCaret()
            Me.richEditControl.EndUpdate()


        End If

        ' Always returns True, including for scroll commands that take no action.
        Return True
    End Function

#End Region


End Class
