' Turns one recognized spoken command into an action on the rich-text editor. The action can be
' clipboard work, undo and redo, inserting breaks or characters, wrapping the selection in
' brackets or quotes, toggling formatting, document commands, or adding a phrase to the speech
' lexicon. ParseMiscCommands reads the semantic values of the recognition result held in
' RecEventArgsCopy, keeps the value of the last key, and matches it against a chain of fixed
' command strings. Most branches then clear LastSpoken, write feedback to the
' BarEditItemSpeechInfo status item and call PlayClick. The branches that change text by paste,
' wrapping, backspace or enter also call SetUndoPoint. RecEventArgsCopy must hold a result before
' the call, and False comes back only when the command is not handled here.
Imports DevExpress.XtraBars
Imports DevExpress.XtraSpellChecker
Imports System.Drawing
Imports DevExpress.XtraSpellChecker.Parser
Imports NHunspell
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Office
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraLayout
Imports System.Speech
Imports System.Speech.Recognition

Partial Public Class Form1
    Inherits RibbonForm

#Region "Command Parser"
    ''' <summary>
    ''' Returns False when the spoken value matches no command, or when "deselect" runs with nothing
    ''' selected. Every other path returns True, including a result that carries no semantic values
    ''' at all, so the caller cannot tell an empty result from a handled one.
    ''' </summary>
    Private Function ParseMiscCommands()

        ' Reading the semantics assumes RecEventArgsCopy and its Result were set by the
        ' recognition handler before this function runs.
        Dim semantics As System.Speech.Recognition.SemanticValue = RecEventArgsCopy.Result.Semantics
        Dim semkey As String = ""
        Dim semval As String = ""
        Dim selvalue As String

        selvalue = ""
        Dim GetOut As Boolean = False

        If semantics.Count > 0 Then

            ' Every key/value pair is visited, but selvalue is overwritten on each pass, so only
            ' the value of the last pair enumerated decides the command. For a result whose pairs
            ' come in the order a then b, b's value is the one matched below.
            For Each kvp As KeyValuePair(Of String, SemanticValue) In semantics
                semkey = kvp.Key.ToString

                selvalue = semantics(semkey).Value.ToString

            Next

            ' Cut and copy act only on a non-empty selection. With nothing selected, the status
            ' line tells the user to select first and the clipboard is left untouched.
            If selvalue = "cut" Then
                If richEditControl.Document.Selection.Length > 0 Then
                    richEditControl.Cut()
                    Me.BarEditItemSpeechInfo.EditValue = "Selection cut to clipboard."
                    PlayClick()
                Else
                    Me.BarEditItemSpeechInfo.EditValue = "First select the text to cut."
                End If
                LastSpoken = ""
            ElseIf selvalue = "copy" Then
                If richEditControl.Document.Selection.Length > 0 Then
                    richEditControl.Copy()
                    Me.BarEditItemSpeechInfo.EditValue = "Selection copied to clipboard."
                    PlayClick()
                Else
                    Me.BarEditItemSpeechInfo.EditValue = "First select the text to copy."
                End If
                LastSpoken = ""
            ElseIf selvalue = "paste" Then
                ' With a selection, the paste command pastes over the selected text; without one,
                ' Paste inserts at the caret. Either way, the view then follows the caret and an
                ' undo point is recorded after the change.
                If richEditControl.Document.Selection.Length > 0 Then
                    Dim _paste As New DevExpress.XtraRichEdit.Commands.PasteSelectionCommand(Me.richEditControl)
                    _paste.Execute()
                Else
                    richEditControl.Paste()
                End If
                richEditControl.ScrollToCaret()
                Me.BarEditItemSpeechInfo.EditValue = "Clipboard pasted into document."
                SetUndoPoint()
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "undo" Then
                ' CanUndo guards the call, so an empty history gives a message instead of a silent
                ' no-op. BeginUpdate and EndUpdate bracket the undo so the document is refreshed
                ' once, and the caret is scrolled into view because the restored text may be off
                ' screen.
                If richEditControl.CanUndo = True Then
                    richEditControl.Document.BeginUpdate()
                    richEditControl.Undo()
                    richEditControl.Document.EndUpdate()
                    richEditControl.ScrollToCaret()
                    Me.BarEditItemSpeechInfo.EditValue = "Undo complete."
                    PlayClick()
                Else
                    Me.BarEditItemSpeechInfo.EditValue = "There is nothing to undo."
                End If
                LastSpoken = ""
            ElseIf selvalue = "redo" Then
                ' Same pattern as undo, guarded by CanRedo instead.
                If richEditControl.CanRedo = True Then
                    richEditControl.Document.BeginUpdate()
                    richEditControl.Redo()
                    richEditControl.Document.EndUpdate()
                    richEditControl.ScrollToCaret()
                    Me.BarEditItemSpeechInfo.EditValue = "Redo complete."
                    PlayClick()
                Else
                    Me.BarEditItemSpeechInfo.EditValue = "There is nothing to redo."
                End If
                LastSpoken = ""
            ElseIf selvalue = "deselect" Then
                ' Moving the caret to the selection's end collapses the selection at that point,
                ' leaving the caret where the selected text ended. With nothing selected, the
                ' branch jumps to escape, so the function returns False just as it does for an
                ' unknown command.
                If richEditControl.Document.Selection.Length > 0 Then
                    Dim caret As DocumentPosition = richEditControl.Document.CaretPosition
                    caret = richEditControl.Document.Selection.End
                    richEditControl.Document.CaretPosition = caret
                    richEditControl.ScrollToCaret()
                    Me.BarEditItemSpeechInfo.EditValue = "Selection cleared."
                    LastSpoken = ""
                Else : GoTo escape
                End If

            ElseIf selvalue = "newpar" Then
                ' With nothing selected, the paragraph command runs at the caret inside one
                ' BeginUpdate/EndUpdate pair on the document.
                If richEditControl.Document.Selection.Length = 0 Then
                    richEditControl.Document.BeginUpdate()
                    Dim pos As DocumentPosition = Me.richEditControl.Document.CaretPosition
                    Dim m_insertPos As Integer = pos.ToInt()
                    Dim _newpar As New DevExpress.XtraRichEdit.Commands.InsertParagraphCommand(Me.richEditControl)
                    _newpar.Execute()
                    richEditControl.Document.EndUpdate()
                Else
                    ' With a selection, the command runs between BeginUpdateDocument and
                    ' EndUpdateDocument on the selected range. The caret is then set to the
                    ' selection's end, so no text is left highlighted afterwards.
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
                    Dim docstart As SubDocument = selrange.BeginUpdateDocument()
                    Dim _newpar As New DevExpress.XtraRichEdit.Commands.InsertParagraphCommand(Me.richEditControl)
                    _newpar.Execute()
                    selrange.EndUpdateDocument(docstart)
                    Dim dp As DocumentPosition = richEditControl.Document.CaretPosition
                    dp = Me.richEditControl.Document.Selection.End
                    Me.richEditControl.Document.CaretPosition = dp
                End If
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "newline" Then
                ' Mirrors the newpar branch step for step, but runs the line-break command, so the
                ' text continues in the same paragraph.
                If richEditControl.Document.Selection.Length = 0 Then
                    richEditControl.Document.BeginUpdate()
                    Dim pos As DocumentPosition = Me.richEditControl.Document.CaretPosition
                    Dim m_insertPos As Integer = pos.ToInt()
                    Dim _newline As New DevExpress.XtraRichEdit.Commands.InsertLineBreakCommand(Me.richEditControl)
                    _newline.Execute()
                    richEditControl.Document.EndUpdate()
                Else
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
                    Dim docstart As SubDocument = selrange.BeginUpdateDocument()
                    Dim _newline As New DevExpress.XtraRichEdit.Commands.InsertLineBreakCommand(Me.richEditControl)
                    _newline.Execute()
                    selrange.EndUpdateDocument(docstart)
                    Dim dp As DocumentPosition = richEditControl.Document.CaretPosition
                    dp = Me.richEditControl.Document.Selection.End
                    Me.richEditControl.Document.CaretPosition = dp
                End If
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "space" Or selvalue = "tab" Then
                ' With nothing selected, "space" is inserted as literal text at the caret, while
                ' "tab" depends on whether the caret is in a table.
                If richEditControl.Document.Selection.Length = 0 Then
                    richEditControl.Document.BeginUpdate()
                    Dim pos As DocumentPosition = Me.richEditControl.Document.CaretPosition
                    Dim m_insertPos As Integer = pos.ToInt()

                    If selvalue = "space" Then
                        richEditControl.Document.InsertText(pos, " ")
                    ElseIf richEditControl.IsSelectionInTable Then
                        Dim _tab As New DevExpress.XtraRichEdit.Commands.TabKeyCommand(Me.richEditControl)
                        _tab.Execute()
                    Else
                        Dim _tab As New DevExpress.XtraRichEdit.Commands.InsertTabCommand(Me.richEditControl)
                        _tab.Execute()
                    End If
                    richEditControl.Document.EndUpdate()
                Else
                    ' With a selection, the selected text is replaced by a single space or tab
                    ' character. Saying "space" over a selected word therefore removes the word
                    ' and leaves one space, and the caret is then moved to the selection end.
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
                    Dim docstart As SubDocument = selrange.BeginUpdateDocument()
                    If selvalue = "space" Then
                        richEditControl.Document.Replace(selrange, " ")
                    Else
                        richEditControl.Document.Replace(selrange, ControlChars.Tab)
                    End If
                    selrange.EndUpdateDocument(docstart)
                    Dim dp As DocumentPosition = richEditControl.Document.CaretPosition
                    dp = Me.richEditControl.Document.Selection.End
                    Me.richEditControl.Document.CaretPosition = dp
                End If
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "doublequote" Or selvalue = "singlequote" Then
                If richEditControl.Document.Selection.Length = 0 Then
                    richEditControl.Document.BeginUpdate()
                    Dim pos As DocumentPosition = Me.richEditControl.Document.CaretPosition
                    Dim m_insertPos As Integer = pos.ToInt()

                    If selvalue = "doublequote" Then
                        richEditControl.Document.InsertText(pos, """")
                    Else
                        richEditControl.Document.InsertText(pos, "'")
                    End If

                    richEditControl.Document.EndUpdate()
                Else
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
                    Dim docstart As SubDocument = selrange.BeginUpdateDocument()
                    If selvalue = "doublequote" Then
                        richEditControl.Document.Replace(selrange, """")
                    Else
                        richEditControl.Document.Replace(selrange, "'")
                    End If
                    selrange.EndUpdateDocument(docstart)
                    Dim dp As DocumentPosition = richEditControl.Document.CaretPosition
                    dp = Me.richEditControl.Document.Selection.End
                    Me.richEditControl.Document.CaretPosition = dp
                End If
                ' CurlyQuotesForDic receives the apostrophe argument for both the double and the
                ' single quote command, and only after the character is already in the document.
                CurlyQuotesForDic("'")
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "quotethat" Or selvalue = "singlequotethat" Or selvalue = "parenthat" Or selvalue = "bracketthat" Or selvalue = "curlybracketthat" Or selvalue = "anglebracketthat" Then
                Dim selectedstext As String = ""
                Dim quotedtext As String = ""
                ' Straight double quotes are the default pair. "quotethat" keeps them when
                ' OptionCurlyQuotes is off, because no later branch matches it.
                Dim quotechar As String = """"
                Dim endquotechar As String = """"
                ' Only the two quote commands consult OptionCurlyQuotes, and in the curly case the
                ' opening and closing characters differ. The bracket pairs are the same under
                ' either setting.
                If selvalue = "quotethat" And My.Settings.OptionCurlyQuotes = True Then
                    quotechar = ChrW(8220)
                    endquotechar = ChrW(8221)
                ElseIf selvalue = "singlequotethat" And My.Settings.OptionCurlyQuotes = True Then
                    quotechar = "‘"
                    endquotechar = "’"
                ElseIf selvalue = "singlequotethat" Then
                    quotechar = "'"
                    endquotechar = "'"
                ElseIf selvalue = "parenthat" Then
                    quotechar = "("
                    endquotechar = ")"
                ElseIf selvalue = "bracketthat" Then
                    quotechar = "["
                    endquotechar = "]"
                ElseIf selvalue = "curlybracketthat" Then
                    quotechar = "{"
                    endquotechar = "}"
                ElseIf selvalue = "anglebracketthat" Then
                    quotechar = "<"
                    endquotechar = ">"
                End If

                ' With no selection, the pair goes in empty, so "parenthat" puts "()" at the
                ' caret.
                If richEditControl.Document.Selection.Length = 0 Then
                    quotedtext = quotechar & endquotechar
                    richEditControl.Document.BeginUpdate()
                    Dim pos As DocumentPosition = Me.richEditControl.Document.CaretPosition
                    Dim m_insertPos As Integer = pos.ToInt()
                    richEditControl.Document.InsertText(pos, quotedtext)
                    richEditControl.Document.EndUpdate()
                Else
                    ' With a selection, the text is read, wrapped and written back over the same
                    ' range. Selecting word and saying "bracketthat" yields [word]. The caret is
                    ' then set to the selection end inside the control's own update bracket.
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.Selection
                    selectedstext = richEditControl.Document.GetText(selrange)
                    quotedtext = quotechar & selectedstext & endquotechar
                    richEditControl.BeginUpdate()
                    richEditControl.Document.Replace(selrange, quotedtext)
                    Dim dp As DocumentPosition
                    dp = Me.richEditControl.Document.Selection.End
                    Me.richEditControl.Document.CaretPosition = dp
                    richEditControl.EndUpdate()
                End If
                ' An undo point is recorded for both the empty-pair and the wrapped-selection
                ' cases.
                SetUndoPoint()
                LastSpoken = ""
                ' The status line shows the inserted text itself, such as [word] or (), rather
                ' than a confirmation sentence.
                Me.BarEditItemSpeechInfo.EditValue = quotedtext
                PlayClick()
            ElseIf selvalue = "backspace" Then
                ' Runs the same command the Backspace key would. Afterwards, the caret is set to
                ' the selection end, an undo point is recorded and the click is played.
                Dim _backspace As New DevExpress.XtraRichEdit.Commands.BackSpaceKeyCommand(Me.richEditControl)
                _backspace.Execute()
                Dim caret As DocumentPosition = richEditControl.Document.CaretPosition
                caret = richEditControl.Document.Selection.End
                richEditControl.Document.CaretPosition = caret
                SetUndoPoint()
                LastSpoken = ""
                PlayClick()
            ElseIf selvalue = "enter" Then
                ' Unlike "newpar", enter has no separate path for a selection: it runs the
                ' paragraph command directly, then records an undo point and scrolls the caret
                ' into view.
                Dim _newpar As New DevExpress.XtraRichEdit.Commands.InsertParagraphCommand(Me.richEditControl)
                _newpar.Execute()
                Dim caret As DocumentPosition = richEditControl.Document.CaretPosition
                caret = richEditControl.Document.Selection.End
                richEditControl.Document.CaretPosition = caret
                SetUndoPoint()
                richEditControl.ScrollToCaret()
                LastSpoken = ""
                PlayClick()

            ElseIf selvalue = "home" Then
                ' Home and end only move the caret to the start or end of the current line,
                ' without changing text, writing status or playing the click.
                Dim _home As New DevExpress.XtraRichEdit.Commands.StartOfLineCommand(Me.richEditControl)
                _home.Execute()
                LastSpoken = ""
            ElseIf selvalue = "end" Then
                Dim _end As New DevExpress.XtraRichEdit.Commands.EndOfLineCommand(Me.richEditControl)
                _end.Execute()
                LastSpoken = ""

            ElseIf selvalue = "bold" Then
                ' Each formatting branch from here on creates a fresh library command bound to
                ' richEditControl and executes it once, leaving it to act on the current selection
                ' or caret. None of these branches writes a status message or calls PlayClick;
                ' they only clear LastSpoken.
                Dim _Bold As New DevExpress.XtraRichEdit.Commands.ToggleFontBoldCommand(Me.richEditControl)
                _Bold.Execute()
                LastSpoken = ""

            ElseIf selvalue = "italic" Then
                Dim _Italic As New DevExpress.XtraRichEdit.Commands.ToggleFontItalicCommand(Me.richEditControl)
                _Italic.Execute()
                LastSpoken = ""

            ElseIf selvalue = "underline" Then
                Dim _Underline As New DevExpress.XtraRichEdit.Commands.ToggleFontUnderlineCommand(Me.richEditControl)
                _Underline.Execute()
                LastSpoken = ""

            ElseIf selvalue = "doubleunderline" Then
                Dim _DoubleUnderline As New DevExpress.XtraRichEdit.Commands.ToggleFontDoubleUnderlineCommand(Me.richEditControl)
                _DoubleUnderline.Execute()
                LastSpoken = ""

            ElseIf selvalue = "strikethrough" Then
                Dim _StrikeThrough As New DevExpress.XtraRichEdit.Commands.ToggleFontStrikeoutCommand(Me.richEditControl)
                _StrikeThrough.Execute()
                LastSpoken = ""

            ElseIf selvalue = "doublestrikethrough" Then
                Dim _DoubleStrikeThrough As New DevExpress.XtraRichEdit.Commands.ToggleFontDoubleStrikeoutCommand(Me.richEditControl)
                _DoubleStrikeThrough.Execute()
                LastSpoken = ""

            ElseIf selvalue = "clearformatting" Then
                ' Clear formatting removes character formatting through the library command,
                ' undoing any of the toggles above in one step.
                Dim _ClearFormatting As New DevExpress.XtraRichEdit.Commands.ClearFormattingCommand(Me.richEditControl)
                _ClearFormatting.Execute()
                LastSpoken = ""

            ElseIf selvalue = "uppercase" Then
                ' The three case commands map to the library's upper-case, lower-case and
                ' toggle-case text commands.
                Dim _UpperCase As New DevExpress.XtraRichEdit.Commands.MakeTextUpperCaseCommand(Me.richEditControl)
                _UpperCase.Execute()
                LastSpoken = ""

            ElseIf selvalue = "lowercase" Then
                Dim _LowerCase As New DevExpress.XtraRichEdit.Commands.MakeTextLowerCaseCommand(Me.richEditControl)
                _LowerCase.Execute()
                LastSpoken = ""

            ElseIf selvalue = "togglecase" Then
                Dim _ToggleCase As New DevExpress.XtraRichEdit.Commands.ToggleTextCaseCommand(Me.richEditControl)
                _ToggleCase.Execute()
                LastSpoken = ""

            ElseIf selvalue = "superscript" Then
                Dim _SuperScript As New DevExpress.XtraRichEdit.Commands.ToggleFontSuperscriptCommand(Me.richEditControl)
                _SuperScript.Execute()
                LastSpoken = ""

            ElseIf selvalue = "subscript" Then
                Dim _SubScript As New DevExpress.XtraRichEdit.Commands.ToggleFontSubscriptCommand(Me.richEditControl)
                _SubScript.Execute()
                LastSpoken = ""

            ElseIf selvalue = "shrinkfont" Then
                ' Shrink and grow step the font size down or up by the library's own size steps,
                ' not by a fixed amount chosen here.
                Dim _ShrinkFont As New DevExpress.XtraRichEdit.Commands.DecreaseFontSizeCommand(Me.richEditControl)
                _ShrinkFont.Execute()
                LastSpoken = ""

            ElseIf selvalue = "growfont" Then
                Dim _GrowFont As New DevExpress.XtraRichEdit.Commands.IncreaseFontSizeCommand(Me.richEditControl)
                _GrowFont.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignleft" Then
                ' The four alignment commands are the toggle variants of the library's paragraph
                ' alignment commands, each applied to the paragraphs at the selection.
                Dim _AlignLeft As New DevExpress.XtraRichEdit.Commands.ToggleParagraphAlignmentLeftCommand(Me.richEditControl)
                _AlignLeft.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignright" Then
                Dim _AlignRight As New DevExpress.XtraRichEdit.Commands.ToggleParagraphAlignmentRightCommand(Me.richEditControl)
                _AlignRight.Execute()
                LastSpoken = ""

            ElseIf selvalue = "aligncenter" Then
                Dim _AlignCenter As New DevExpress.XtraRichEdit.Commands.ToggleParagraphAlignmentCenterCommand(Me.richEditControl)
                _AlignCenter.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignjustify" Then
                Dim _AlignJustify As New DevExpress.XtraRichEdit.Commands.ToggleParagraphAlignmentJustifyCommand(Me.richEditControl)
                _AlignJustify.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignbullet" Then
                ' The bullet, simple numbering and multilevel list commands each toggle list
                ' formatting on the paragraphs at the selection.
                Dim _Bullets As New DevExpress.XtraRichEdit.Commands.ToggleBulletedListCommand(Me.richEditControl)
                _Bullets.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignnumber" Then
                Dim _Numbering As New DevExpress.XtraRichEdit.Commands.ToggleSimpleNumberingListCommand(Me.richEditControl)
                _Numbering.Execute()
                LastSpoken = ""

            ElseIf selvalue = "alignlist" Then
                Dim _MultiList As New DevExpress.XtraRichEdit.Commands.ToggleMultiLevelListCommand(Me.richEditControl)
                _MultiList.Execute()
                LastSpoken = ""

            ElseIf selvalue = "increaseindent" Then
                ' The indent commands raise or lower the paragraph indent one step through the
                ' library's increment and decrement commands.
                Dim _IncreaseIndent As New DevExpress.XtraRichEdit.Commands.IncrementIndentCommand(Me.richEditControl)
                _IncreaseIndent.Execute()
                LastSpoken = ""

            ElseIf selvalue = "decreaseindent" Then
                Dim _DecreaseIndent As New DevExpress.XtraRichEdit.Commands.DecrementIndentCommand(Me.richEditControl)
                _DecreaseIndent.Execute()
                LastSpoken = ""

            ElseIf selvalue = "savedoc" Then
                ' Save only starts the save timer through SetSaveTimer. It is the one handled
                ' command that leaves LastSpoken unchanged.
                SetSaveTimer()

            ElseIf selvalue = "opendoc" Then
                ' LastSpoken is cleared before the open, close and new commands run, so it is
                ' already empty while they execute.
                LastSpoken = ""
                MyLoadCommand()

            ElseIf selvalue = "closedoc" Then
                LastSpoken = ""
                MyCloseDocument()

            ElseIf selvalue = "newdoc" Then
                LastSpoken = ""
                MyNewCommand()

            ElseIf selvalue = "addtodic" Then
                ' Adding to the speech lexicon needs a selection; without one, the status line
                ' asks for it and nothing else happens.
                If richEditControl.Document.Selection.Length > 0 Then
                    Dim selrange As DevExpress.XtraRichEdit.API.Native.DocumentRange = Me.richEditControl.Document.Selection
                    Dim selectedstext As String = ""
                    ' Trim removes surrounding spaces, and the two Replace calls strip CR and LF
                    ' anywhere in the text. A selection spanning "New" and "York" on two lines
                    ' therefore becomes "NewYork", 7 characters.
                    selectedstext = Trim(richEditControl.Document.GetText(selrange))
                    selectedstext = Replace(selectedstext, Chr(10), "")
                    selectedstext = Replace(selectedstext, Chr(13), "")

                    ' The length is checked after cleanup; 49 characters is the longest phrase
                    ' accepted, and anything longer is refused with a message.
                    If selectedstext.Length < 50 Then
                        Try
                            Dim ot, cot
                            ' The speech lexicon is reached by late binding. A COM object token is
                            ' pointed at the current user's lexicon key in the registry, and
                            ' CreateInstance yields the lexicon object whose methods are called
                            ' below.
                            cot = CreateObject("SAPI.SpObjectToken")
                            cot.SetId("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Speech\CurrentUserLexicon")
                            ot = cot.CreateInstance
                            ' act is set to "add" here, so the add case runs and AddPronunciation
                            ' receives the cleaned phrase.
                            Dim act As String = "add"

                            Select Case act
                                Case "add"
                                    ot.AddPronunciation(selectedstext, &H409, 0)
                                Case "remove"
                                    ot.RemovePronunciation(selectedstext, &H409, 0)
                                Case "block"
                                    ot.AddPronunciation(selectedstext, &H409, &HF000)
                            End Select
                            Me.BarEditItemSpeechInfo.EditValue = "'" & selectedstext & "' was added to the Speech Dictionary."
                            PlayClick()
                        Catch ex As Exception
                            Me.BarEditItemSpeechInfo.EditValue = "Sorry, there was an error adding the phrase to the Speech Dictionary."
                        End Try
                        LastSpoken = ""
                    Else
                        Me.BarEditItemSpeechInfo.EditValue = "This phrase is too long. Try adding directly to the Speech Dictionary."
                        LastSpoken = ""
                    End If
                Else
                    Me.BarEditItemSpeechInfo.EditValue = "First, select a word or phrase to add to the Dictionary."
                    LastSpoken = ""
                End If
            Else
' Reached when the value matches none of the commands above, or by the GoTo from deselect when
' nothing is selected.
escape:
                Return False

            End If

        Else
            ' A result with no semantic values returns True without touching the document.
            Return True

        End If
        ' Every handled branch ends here and reports True.
        Return True
    End Function
#End Region
End Class
