' Lets the user spell a word by voice, letter by letter, in a strip of numbered letter boxes that
' scrolls over long words. recspell_SpeechRecognized splits each recognized phrase from the
' "spellit" grammar into action, number, key and modifier semantics. It then moves the cursor,
' deletes, inserts, overwrites or appends letters, scrolls, undoes, or ends the session. Every
' edit saves a snapshot with SetUndoPoint and then redraws through UpdateWordDisplay, which
' adjusts the box window before UpdateBoxes and UpdateScrollBarValue paint it. Each Shown resets
' the display from TargetWord, sets up the recognizer once and starts continuous recognition. OK
' and Cancel stop recognition, record ExitStatus and hide the form, so it can be shown again.
Imports System.Speech.Recognition

Partial Public Class FormSpellIt
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl53 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl58 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl68 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl67 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl64 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl63 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl62 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl61 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl60 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl59 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelWord As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' One recognizer serves the form's whole lifetime. InitSpeech configures it once, and it is
    ''' restarted on every Shown, so its grammar and handlers are never added twice.
    ''' </summary>
    Dim recspell As New SpeechRecognitionEngine
    ''' <summary>
    ''' Word being spelled. Shown reads it to seed the display, and every edit rewrites it. As a
    ''' Friend field, other code in the assembly can set it before showing the form and read it
    ''' afterward.
    ''' </summary>
    Friend TargetWord As String
    ''' <summary>
    ''' Set to "ok" or "cancel" just before the form hides, whether the session ends by voice or by
    ''' button.
    ''' </summary>
    Friend ExitStatus As String
    ''' <summary>
    ''' Guards InitSpeech, so the grammar load and the AddHandler calls run only on the first Shown.
    ''' </summary>
    Dim RecogInitialized As Boolean
    Dim CanUndo As Boolean
    Dim LastActionUndo As Boolean
    ''' <summary>
    ''' Letter count plus one. The extra position is an empty slot after the last letter where new
    ''' letters are appended, so "cat" gives 4 and a blank word gives 1.
    ''' </summary>
    Dim WordLength As Integer
    ''' <summary>
    ''' One-based word position of the cursor, from 1 up to WordLength (the append slot).
    ''' </summary>
    Dim CursorWordPos As Integer
    ''' <summary>
    ''' Box (1 to 11) that carries the cursor marker. The layout code keeps it equal to
    ''' CursorWordPos - LeftMostDisplayNo + 1.
    ''' </summary>
    Dim CursorBoxNo As Integer
    Dim CursorDisplayNo As Integer
    ''' <summary>
    ''' Word position shown in box 1. It stays 1 while the word has fewer than 12 positions.
    ''' </summary>
    Dim LeftMostDisplayNo As Integer
    Dim HighestDisplayNo As Integer
    ' Undo history: one entry per undo point, newest last.
    Dim LastTargetWord As New ArrayList
    ''' <summary>
    ''' These lists run parallel to LastTargetWord, so the same index in each belongs to one
    ''' snapshot. Every Add, RemoveAt and Clear must touch all seven lists to keep them in step.
    ''' </summary>
    Dim LastCursorWordPos As New ArrayList
    Dim LastCursorBoxNo As New ArrayList
    Dim LastCursorDisplayNo As New ArrayList
    Dim LastLeftMostDisplayNo As New ArrayList
    Dim LastHighestDisplayNo As New ArrayList
    Dim LastWordLength As New ArrayList

    Private Sub FormSpellIt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FormSpellIt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.CenterToParent()


        ' InitSpelling runs on every show, so the current TargetWord and an empty undo history
        ' take effect. Speech is initialized only the first time but restarted each time, because
        ' OK and Cancel stop it.
        InitSpelling()
        If Not RecogInitialized Then InitSpeech()
        StartSpeech()

    End Sub

    Private Sub FormSpellIt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Ends the continuous recognition started by StartSpeech.
        recspell.RecognizeAsyncStop()

    End Sub

    Friend Sub ParseCommand(ByVal [Command] As String, ByVal Target As String)

    End Sub

    ''' <summary>
    ''' Loads the grammar from XMLGrammarSpellIt.xml in the application folder, binds the default
    ''' microphone and attaches the recognized and rejected handlers. It requires Owner to be a
    ''' Form1: CType fails for any other owner, and a missing owner fails on the status-item access.
    ''' </summary>
    Private Sub InitSpeech()

        'INITIALIZES SPEECH RECOGNITION

        recspell.RequestRecognizerUpdate()

        'SETUP GRAMMAR
        recspell.LoadGrammar(New Grammar(New System.Speech.Recognition.SrgsGrammar.SrgsDocument(My.Application.Info.DirectoryPath & "/XMLGrammarSpellIt.xml")) With {.Name = "spellit"})

        recspell.RequestRecognizerUpdate()

        recspell.SetInputToDefaultAudioDevice()
        ' Up to ten alternates are kept per result. The voice "cancel" command acts only when
        ' exactly one alternate comes back.
        recspell.MaxAlternates = 10

        CType(Owner, Form1).BarEditItemSpeechInfo.EditValue = "Spell your word..."

        'ADD MY OWN PARSING FUNCTION
        AddHandler recspell.SpeechRecognized, AddressOf recspell_SpeechRecognized

        'ADD MY OWN SPEECH REJECTED FUNCTION JUST TO ECHO A "?" ON THE SCREEN
        AddHandler recspell.SpeechRecognitionRejected, AddressOf recspell_SpeechRejected

        'SET FLAG
        RecogInitialized = True

    End Sub

    Private Sub StartSpeech()

        'STARTS SPEECH RECOGNITION
        Try
            recspell.RequestRecognizerUpdate()
            recspell.RecognizeAsync(mode:=RecognizeMode.Multiple)    ' "Multiple" keeps on going, "Single" recognizes and stops

        Catch ex As Exception
            ' If recognition cannot start, the message is shown and the form stays usable through
            ' its buttons.
            Dim Result As DialogResult
            Result = MessageBox.Show("Speech recognition is not available." & " Restarting the program may correct the problem.", "Speech Recognition Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub recspell_SpeechRejected(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognitionRejectedEventArgs)

        ' A rejected utterance only changes the echo line; the word and the cursor stay as they
        ' were.
        TextEdit1.Text = "What did you say?"

    End Sub

    ''' <summary>
    ''' Applies one recognized phrase. It drops low-confidence results, collects the semantics,
    ''' handles terminate commands first, then goto, delete, insert, scroll, a bare "ok" key, and
    ''' finally letters. Every path ends at ShowText, which echoes what was heard.
    ''' </summary>
    Private Sub recspell_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)

        'DO THIS ASAP.. REJECT LOW CONFIDENCE
        If CInt(100 * (e.Result.Confidence.ToString)) < CInt(50) Then
            ' Confidence is scaled to a percentage, so a result at 0.43 becomes 43, falls below 50
            ' and is only echoed back as a question.
            TextEdit1.Text = "Did you say " & Chr(34) & e.Result.Text.ToString & "?" & Chr(34)
            Exit Sub
        End If

        'BREAKDOWN EACH OF THE SEMANTICS OF THE PHRASE - ASSIGN TO EACH VARIABLE
        Dim kvPair As KeyValuePair(Of String, SemanticValue)
        Dim theResult As String = ""

        ' Command holds a semantic's confidence as text, not a command name. For the "action" key
        ' that confidence ends up in SubAction.
        Dim Command As String = ""
        Dim CommandWord As String = ""
        Dim Modifier As String = ""
        Dim Action As String = ""
        Dim SubAction As String = ""
        Dim Number As String = ""
        Dim Key As String = ""

        CommandWord = ""
        Command = ""
        Modifier = ""
        Action = ""
        SubAction = ""
        Number = ""
        Key = ""

        If e.Result.Semantics.Count > 0 Then

            For Each kvPair In e.Result.Semantics

                ' For each semantic key, the value goes to CommandWord and its confidence to
                ' Command. Keys other than the four handled ones are ignored, and absent keys
                ' leave their variable as "".
                theResult = kvPair.Key.ToString
                CommandWord = e.Result.Semantics(theResult).Value.ToString
                Command = e.Result.Semantics(theResult).Confidence.ToString

                Select Case theResult
                    Case Is = "action" : Action = CommandWord : SubAction = Command
                    Case Is = "number" : Number = CommandWord
                    Case Is = "key" : Key = CommandWord
                    Case Is = "modifier" : Modifier = CommandWord
                End Select

            Next

        End If

        'QUICK EXIT PROCESSING SPECIALS

        'TERMINATE SPECIALS

        If Action = "terminate" AndAlso SubAction <> "" AndAlso SubAction > 0.2 Then
            ' Terminate commands act only when the action's confidence text, compared numerically,
            ' exceeds 0.2. At 0.15 the phrase skips this block and goes on to the later checks.
            If Modifier = "ok" Then
                recspell.RecognizeAsyncStop()
                ExitStatus = "ok"
                Me.Hide()
                ' Each handled terminate command jumps to ShowText, which skips the remaining
                ' action checks but still echoes the heard text.
                GoTo ShowText
            ElseIf Modifier = "cancel" Then
                ' With more than one alternate, cancel does nothing except the echo.
                If e.Result.Alternates.Count <> 1 Then GoTo ShowText
                recspell.RecognizeAsyncStop()
                ExitStatus = "cancel"
                Me.Hide()
                GoTo ShowText
            ElseIf Modifier = "spellit" Then        '"spell and it"
                DeleteAll()
                GoTo ShowText
            ElseIf Modifier = "undo" Then           '"last letter"
                UndoLastLetter()
                GoTo ShowText
            ElseIf Modifier = "backup" Then
                Backup()
                GoTo ShowText
            ElseIf Modifier = "goforward" Then
                MoveForward()
                GoTo ShowText
            End If
        End If

        If Action = "goto" Then

            ' Number is passed as text and compared numerically in ParseGoTo, where a position
            ' past the end is clamped to WordLength.
            ParseGoTo(Number)

        ElseIf Action = "delete" Then

            ' Delete and insert first move the cursor to the spoken position and then act at the
            ' cursor.
            ParseGoTo(Number)
            ParseDelete(Number)

        ElseIf Action = "insert" Then

            ParseGoTo(Number)
            ParseInsert(Number)

        ElseIf Action = "scroll" Then

            ParseScrolling(Modifier)

        ElseIf Key = "ok" Then 'PARSE THE SHORT FORM 'OK' FIRST "OK"   

            ' A bare "ok" key ends the session like the terminate form. It is tested before key
            ' presses, so it is never spelled out as letters.
            recspell.RecognizeAsyncStop()
            ExitStatus = "ok"
            Me.Hide()

        ElseIf WordLength < 99 AndAlso Key <> "" Then

            ' New key input is refused once WordLength reaches 99.
            ParseKeyPresses(Key)

        End If

ShowText:
        ' Reached both by falling through and by the GoTo jumps above.
        TextEdit1.Text = e.Result.Text.ToString

    End Sub

    ''' <summary>
    ''' Removes the letter under the cursor. On the append slot (CursorWordPos = WordLength) nothing
    ''' is removed, but an undo point is still saved.
    ''' </summary>
    Private Sub ParseDelete(ByVal PosNumber As String)

        '"DELETE/INSERT AT POSITION 3"

        SetUndoPoint()

        If CursorWordPos < WordLength Then

            ' Left keeps the letters before the cursor and Right keeps those after it. "cat" at
            ' position 2 gives "c" & "t" = "ct", and WordLength drops from 4 to 3.
            TargetWord = Strings.Left(TargetWord, CursorWordPos - 1) & Strings.Right(TargetWord, Len(TargetWord) - CursorWordPos)
            WordLength = CInt(WordLength - 1)
            HighestDisplayNo = CInt(Len(TargetWord) + 1)

        End If

        UpdateWordDisplay()

        Exit Sub

    End Sub
    Private Sub ParseInsert(ByVal PosNumber As String)

        '"DELETE/INSERT AT POSITION 3"

        SetUndoPoint()

        ' Inserts a space before the cursor's letter: "cat" at 2 gives "c" & " " & "at" = "c at".
        ' The cursor stays on the space, so the next spoken letter overwrites it.
        TargetWord = Strings.Left(TargetWord, CursorWordPos - 1) & " " & Strings.Right(TargetWord, Len(TargetWord) - CursorWordPos + 1)
        WordLength = CInt(WordLength + 1)
        HighestDisplayNo = CInt(Len(TargetWord) + 1)

        UpdateWordDisplay()

    End Sub

    Private Sub Backup()

        'MOVE BACK ONE 

        Dim Move As Integer = 0

        ' Stops at position 1. The Integer is converted to the String parameter of ParseGoTo.
        If CursorWordPos > 1 Then
            Move = CInt(CursorWordPos - 1)
            ParseGoTo(Move)
        End If

    End Sub

    Private Sub MoveForward()

        'MOVE FORWARD ONE 

        Dim Move As Integer = 0

        ' The cursor can advance as far as WordLength, onto the append slot after the last letter.
        If CursorWordPos < WordLength Then
            Move = CInt(CursorWordPos + 1)
            ParseGoTo(Move)
        End If

    End Sub

    ''' <summary>
    ''' Places the cursor at a position and picks the visible window. The window is fixed at 1 for
    ''' short words or early positions and kept unchanged when the target is already well inside it.
    ''' Otherwise the window is recentred so the cursor sits in box 6.
    ''' </summary>
    Private Sub ParseGoTo(ByVal PosNumber As String)

        '"GO TO POSITION XXX" (positional numeral)

        If PosNumber > WordLength Then PosNumber = WordLength

        If WordLength < 12 Then
            LeftMostDisplayNo = 1
            ' Under 12 positions the whole word fits, so the box number equals the position.
            CursorBoxNo = PosNumber
            CursorDisplayNo = PosNumber
            CursorWordPos = PosNumber
        ElseIf PosNumber < 7 Then
            CursorBoxNo = PosNumber
            CursorDisplayNo = PosNumber
            CursorWordPos = PosNumber
            LeftMostDisplayNo = 1
        ElseIf (PosNumber > LeftMostDisplayNo + 1) And (PosNumber < LeftMostDisplayNo + 9) Then
            ' Target lies strictly between LeftMost+1 and LeftMost+9, so the window stays put.
            ' With LeftMost 10, going to 12 gives box 12 - 10 + 1 = 3.
            CursorBoxNo = CInt(PosNumber - LeftMostDisplayNo + 1)
            CursorDisplayNo = PosNumber
            CursorWordPos = PosNumber
        Else
            ' Recentre on box 6. On a 20-position word with LeftMost 1, going to 15 fails 15 < 10,
            ' so the box becomes 6 and LeftMost becomes 15 - 5 = 10.
            CursorBoxNo = 6
            CursorDisplayNo = PosNumber
            CursorWordPos = PosNumber
            LeftMostDisplayNo = CursorDisplayNo - (CursorBoxNo - 1)
        End If

        'LOGIC CONTROL CURSOR (BLACK DOT PCURSOR -- FRAME BOXES TO MIDDLE)

        UpdateBoxes()

        'UPDATE THE SCROLL BAR ("SCROLLVALUE")

        UpdateScrollBarValue()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes each character of KeyString in order at the cursor, advancing after each one. A "C"
    ''' character is not written; it capitalizes the character after it.
    ''' </summary>
    Private Sub ParseKeyPresses(ByVal KeyString As String)

        'PARSE KEYSTRING FOR LETTERS, DIGITS, PUNCTUATION, ETC

        Dim ii As Integer = 1
        Dim Finished As Boolean = False
        Dim Key As String = ""
        Dim GoToUpperCase As Boolean = False

        SetUndoPoint()      'SAVE PRIOR WORD STATE OF AFFAIRS FOR AN 'UNDO'

        'PROCESS KEYES
    
        ii = 1
        Do

            If ii <= Len(KeyString) Then
                Key = Mid(KeyString, ii, 1)

                ' "Cb" yields "B". A trailing "C" writes nothing, and its flag is lost when the
                ' method returns.
                If Key = "C" Then      'MAKE LETTER CAPITAL ("CAPITAL")
                    GoToUpperCase = True
                ElseIf GoToUpperCase = True Then
                    Key = UCase(Key)
                    GoToUpperCase = False
                End If

                'ENTER REGULAR SPEECH STUFF 

                If GoToUpperCase = False Then

                    ' Append case: "cat" with WordLength 4, cursor 4 and key "s" gives "cats",
                    ' WordLength 5 and cursor 5 on the new empty slot.
                    If CursorWordPos = WordLength Then      'ADD END LETTER USING IF ONLY PROCESSING ONE LETTER AND THE CURSOR SITS ON THE LAST LETTER
                        TargetWord = TargetWord & Key
                        WordLength = CInt(WordLength + 1)
                        CursorWordPos = CInt(CursorWordPos + 1)
                        CursorBoxNo = CInt(CursorBoxNo + 1)
                        CursorDisplayNo = CInt(CursorDisplayNo + 1)
                        HighestDisplayNo = CInt(Len(TargetWord) + 1)
                    Else                                    'ADD (OR INSERT) LETTER USING IF ONLY PROCESSING ONE LETTER AND THE CURSOR SITS SOMEWHERE BEFORE THE LAST LETTER
                        ' Before the end, the letter overwrites the one under the cursor rather
                        ' than inserting. "cat" with cursor 2 and key "o" gives "cot"; the length
                        ' is unchanged and the cursor moves to 3.
                        TargetWord = Strings.Left(TargetWord, CursorWordPos - 1) & Key & Strings.Right(TargetWord, Len(TargetWord) - CursorWordPos)
                        CursorWordPos = CInt(CursorWordPos + 1)
                        CursorBoxNo = CInt(CursorBoxNo + 1)
                        CursorDisplayNo = CInt(CursorDisplayNo + 1)
                    End If

                End If
            Else
                Finished = True
            End If

            ii = CInt(ii + 1)

        Loop Until Finished = True

        ' Redraws once after all keys; the window scrolls if the cursor box has run past 9.
        UpdateWordDisplay()

    End Sub


    ''' <summary>
    ''' Tries to keep the cursor box between 3 and 9. Past 9 it calls ScrollRight and below 3 it
    ''' calls ScrollLeft; either only moves the window on words of 12 or more positions. It then
    ''' repaints the boxes and the scroll bar.
    ''' </summary>
    Private Sub UpdateWordDisplay()

        'LOGIC CONTROL CURSOR (BLACK DOT PCURSOR -- FRAME BOXES TO MIDDLE)
        If CursorBoxNo > 9 Then
            ScrollRight()
        ElseIf CursorBoxNo < 3 Then
            ScrollLeft()
        End If


        'UPDATE THE SCREEN DISPLAY
        UpdateBoxes()

        'UPDATE THE SCROLL BAR
        UpdateScrollBarValue()

    End Sub
    Private Sub ParseScrolling(ByVal Direction As String)

        'PARSE SCROLLING INFO

        Dim Start As Integer = CursorWordPos
        If Direction = "left" Then
            ' Left scrolling moves the cursor back six positions, but never below position 1.
            Start = CInt(Start - 6)

            'RESET UNDERLYING VARIABLES
            If Start < 1 Then Start = 1     'RANGE CHECK!

        Else

            ' Right scrolling goes to at least 12 and at most WordLength. From cursor 3 on a
            ' 20-position word, 9 is raised to 12; on an 8-position word, 12 is cut back to 8.
            Start = CInt(Start + 6)

            'RESET UNDERLYING VARIABLES
            If Start < 12 Then Start = 12
            If Start > WordLength Then Start = WordLength

        End If

        ' Uses the same layout rules as ParseGoTo, minus its keep-the-window case, so from
        ' position 7 on the cursor always lands in box 6.
        If WordLength < 12 Then
            LeftMostDisplayNo = 1
            CursorBoxNo = Start
            CursorDisplayNo = Start
            CursorWordPos = Start
        ElseIf Start < 7 Then
            CursorBoxNo = Start
            CursorDisplayNo = Start
            CursorWordPos = Start
            LeftMostDisplayNo = 1
        Else
            CursorBoxNo = 6
            CursorDisplayNo = Start
            CursorWordPos = Start
            LeftMostDisplayNo = CursorDisplayNo - (CursorBoxNo - 1)
        End If

        'LOGIC CONTROL CURSOR (BLACK DOT PCURSOR -- FRAME BOXES TO MIDDLE)

        'UPDATE THE BOXES AND SCROLL VALUES
        UpdateBoxes()

        'UPDATE THE SCROLL BAR
        UpdateScrollBarValue()

    End Sub


    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The bar's new value becomes the cursor position. Only the boxes are repainted;
        ' UpdateScrollBarValue is not called from here.
        Dim Start As Integer = e.NewValue

        If WordLength < 12 Then
            LeftMostDisplayNo = 1
            CursorBoxNo = Start
            CursorDisplayNo = Start
            CursorWordPos = Start
        ElseIf Start < 7 Then
            CursorBoxNo = Start
            CursorDisplayNo = Start
            CursorWordPos = Start
            LeftMostDisplayNo = 1
        Else
            CursorBoxNo = 6
            CursorDisplayNo = Start
            CursorWordPos = Start
            LeftMostDisplayNo = CursorDisplayNo - (CursorBoxNo - 1)
        End If

        'LOGIC CONTROL CURSOR (BLACK DOT PCURSOR -- FRAME BOXES TO MIDDLE)

        'UPDATE THE BOXES AND SCROLL VALUES
        UpdateBoxes()

    End Sub


    Private Sub UpdateScrollBarValue()

        ' The bar is active only from 12 positions. Its range is 1 to WordLength, and both step
        ' sizes are 6, the same step as voice scrolling. Its value tracks the cursor.
        If WordLength < 12 Then
            HScrollBar1.Enabled = False
        Else
            HScrollBar1.Enabled = True
            HScrollBar1.Minimum = 1
            HScrollBar1.Maximum = WordLength
            HScrollBar1.SmallChange = 6
            HScrollBar1.LargeChange = 6
            HScrollBar1.Value = CursorWordPos
        End If

    End Sub

    ' SCROLL LEFT SUBS----------------------------------------------------------

    Private Sub ScrollLeft()

        'SCROLL LEFT

        If WordLength > 11 Then

            ' From position 6 on, the cursor goes to box 6 with LeftMost = position - 5. Nearer
            ' the start, the window returns to 1 and the box equals the position.
            If CursorWordPos > 5 Then
                CursorBoxNo = 6
                CursorDisplayNo = CursorWordPos
                LeftMostDisplayNo = CursorDisplayNo - (CursorBoxNo - 1)
            Else 'CAN READJUST ("COLLAPSE") THE CURSOR BOX
                CursorBoxNo = CursorWordPos
                CursorDisplayNo = CursorWordPos
                LeftMostDisplayNo = 1
            End If

        End If

    End Sub

    ' SCROLL RIGHT SUBS ---------------------------------------------------------

    Private Sub ScrollRight()

        'SCROLL RIGHT

        If WordLength > 11 Then
            ' Recentres only past position 11: cursor 14 gives box 6 and LeftMost 9.
            If CursorWordPos > 11 Then
                CursorBoxNo = 6
                CursorDisplayNo = CursorWordPos
                LeftMostDisplayNo = CursorDisplayNo - (CursorBoxNo - 1)
            End If
        End If

    End Sub
    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
    End Sub


    ''' <summary>
    ''' Paints the strip starting at LeftMostDisplayNo. Letters are blank past the word's end, and
    ''' numbers are shown up to WordLength, so the append slot is numbered. The "q" marker goes in
    ''' box CursorBoxNo.
    ''' </summary>
    Private Sub UpdateBoxes()

        'MODIFIES THE DISPLAY AS REQUESTED

        Dim CurrentChar As String = ""
        Dim Arrow As String = ""
        Dim DisplayNumber As String = ""
        Dim Z As Integer = 1
        Dim i As Integer = 1

        LabelWord.Text = TargetWord

        'POPULATE BOXES

        Z = 1
        ' The loop covers 12 positions, but only Z values 1 to 11 match a case below, so eleven
        ' boxes are written.
        For i = LeftMostDisplayNo To LeftMostDisplayNo + 11

            If Len(TargetWord) >= i Then CurrentChar = Mid(TargetWord, i, 1) Else CurrentChar = ""
            ' For "cat" (WordLength 4, LeftMost 1), boxes 1-3 show c, a, t numbered 1-3, box 4 is
            ' an empty slot numbered 4, and later boxes are blank.
            If i <= WordLength Then DisplayNumber = CInt(i).ToString Else DisplayNumber = ""

            If Z = CursorBoxNo Then Arrow = "q" Else Arrow = ""

            Select Case Z

                Case Is = 1 : LabelLetter1.Text = CurrentChar : LabelNumber1.Text = DisplayNumber : LabelArrow1.Text = Arrow
                Case Is = 2 : LabelLetter2.Text = CurrentChar : LabelNumber2.Text = DisplayNumber : LabelArrow2.Text = Arrow
                Case Is = 3 : LabelLetter3.Text = CurrentChar : LabelNumber3.Text = DisplayNumber : LabelArrow3.Text = Arrow
                Case Is = 4 : LabelLetter4.Text = CurrentChar : LabelNumber4.Text = DisplayNumber : LabelArrow4.Text = Arrow
                Case Is = 5 : LabelLetter5.Text = CurrentChar : LabelNumber5.Text = DisplayNumber : LabelArrow5.Text = Arrow
                Case Is = 6 : LabelLetter6.Text = CurrentChar : LabelNumber6.Text = DisplayNumber : LabelArrow6.Text = Arrow
                Case Is = 7 : LabelLetter7.Text = CurrentChar : LabelNumber7.Text = DisplayNumber : LabelArrow7.Text = Arrow
                Case Is = 8 : LabelLetter8.Text = CurrentChar : LabelNumber8.Text = DisplayNumber : LabelArrow8.Text = Arrow
                Case Is = 9 : LabelLetter9.Text = CurrentChar : LabelNumber9.Text = DisplayNumber : LabelArrow9.Text = Arrow
                Case Is = 10 : LabelLetter10.Text = CurrentChar : LabelNumber10.Text = DisplayNumber : LabelArrow10.Text = Arrow
                Case Is = 11 : LabelLetter11.Text = CurrentChar : LabelNumber11.Text = DisplayNumber : LabelArrow11.Text = Arrow

            End Select

            Z = CInt(Z + 1)

        Next

    End Sub
    ''' <summary>
    ''' Pushes one snapshot of all seven state fields onto the parallel history lists. Every edit
    ''' calls it before changing anything.
    ''' </summary>
    Private Sub SetUndoPoint()

        'SAVES THE CURRENT SPELLING WORD STATE IN CASE A USER DECIDES TO 'UNDO' THEIR TYPING

        'CAN BE DONE MULTIPLE TIMES

        'RESET LIST IF MULTIPLE UNDO'S ARE ASKED FOR (TO TRUNCATE THE POSSIBLE UNDO'S TO 'ONE')
        If LastActionUndo = True Then
            ' After an undo, the next edit wipes the history first. Three edits push three
            ' snapshots, one undo leaves two, and the next edit clears them and pushes one, so
            ' only that edit remains undoable.
            LastTargetWord.Clear()
            LastCursorWordPos.Clear()
            LastCursorBoxNo.Clear()
            LastCursorDisplayNo.Clear()
            LastLeftMostDisplayNo.Clear()
            LastHighestDisplayNo.Clear()
            LastWordLength.Clear()
        End If

        LastTargetWord.Add(TargetWord)
        LastCursorWordPos.Add(CursorWordPos)
        LastCursorBoxNo.Add(CursorBoxNo)
        LastCursorDisplayNo.Add(CursorDisplayNo)
        LastLeftMostDisplayNo.Add(LeftMostDisplayNo)
        LastHighestDisplayNo.Add(HighestDisplayNo)
        LastWordLength.Add(WordLength)

        LastActionUndo = False
        CanUndo = True

    End Sub
    ''' <summary>
    ''' Restores the newest snapshot and removes it, then sets LastActionUndo so the next
    ''' SetUndoPoint starts a fresh history.
    ''' </summary>
    Private Sub UndoLastLetter()

        'BACKS UP THE SPELLING STATE ONE STEP AT A TIME

        If CanUndo = False Then Exit Sub

        If LastTargetWord.Count > 0 Then

            TargetWord = CStr(LastTargetWord(LastTargetWord.Count - 1))
            CursorWordPos = CInt(LastCursorWordPos(LastCursorWordPos.Count - 1))
            CursorBoxNo = CInt(LastCursorBoxNo(LastCursorBoxNo.Count - 1))
            CursorDisplayNo = CInt(LastCursorDisplayNo(LastCursorDisplayNo.Count - 1))
            LeftMostDisplayNo = CInt(LastLeftMostDisplayNo(LastLeftMostDisplayNo.Count - 1))
            HighestDisplayNo = CInt(LastHighestDisplayNo(LastHighestDisplayNo.Count - 1))
            WordLength = CInt(LastWordLength(LastWordLength.Count - 1))

            LastTargetWord.RemoveAt(LastTargetWord.Count - 1)
            LastCursorWordPos.RemoveAt(LastCursorWordPos.Count - 1)
            LastCursorBoxNo.RemoveAt(LastCursorBoxNo.Count - 1)
            LastCursorDisplayNo.RemoveAt(LastCursorDisplayNo.Count - 1)
            LastLeftMostDisplayNo.RemoveAt(LastLeftMostDisplayNo.Count - 1)
            LastHighestDisplayNo.RemoveAt(LastHighestDisplayNo.Count - 1)
            LastWordLength.RemoveAt(LastWordLength.Count - 1)


            LastActionUndo = True

            ' Once the history is empty, further undo commands are ignored by the CanUndo check.
            If LastTargetWord.Count = 0 Then CanUndo = False

            UpdateWordDisplay()

        End If

    End Sub
    ''' <summary>
    ''' Undoable reset to the blank one-slot state: an empty word with the cursor on slot 1.
    ''' </summary>
    Private Sub DeleteAll()

        'ERASES ALL DATA FROM FORM

        SetUndoPoint()      'SAVE PRIOR WORD STATE OF AFFAIRS FOR AN 'UNDO'

        'RESET UP FORM'S INFO

        TargetWord = ""
        LabelWord.Text = ""
        WordLength = 1
        CursorWordPos = 1
        CursorBoxNo = 1
        CursorDisplayNo = 1
        LeftMostDisplayNo = 1
        HighestDisplayNo = 1

        'UPDATE THE SCREEN
        UpdateWordDisplay()

        'UPDATE THE SCROLL BAR ("SCROLLVALUE")
        UpdateScrollBarValue()

    End Sub
    ''' <summary>
    ''' Clears the undo history and lays out TargetWord with the cursor at position 1. A blank word
    ''' is painted directly; otherwise the layout goes through UpdateWordDisplay.
    ''' </summary>
    Private Sub InitSpelling()

        'INITIALIZES SCREEN DISPLAY FOR WHATEVER WORD IS IN THE TARGETWORD VARIABLE

        'KILL ANY POSSIBLE UNDO CHECK VARIABLES

        LastTargetWord.Clear()
        LastCursorWordPos.Clear()
        LastCursorBoxNo.Clear()
        LastCursorDisplayNo.Clear()
        LastLeftMostDisplayNo.Clear()
        LastHighestDisplayNo.Clear()
        LastWordLength.Clear()

        CanUndo = False

        'SET FORM UP FOR A NEW WORD
        If TargetWord = "" Then

            'SET UP DEFAULTS FOR A BLANK STARTING DISPLAY

            LabelLetter1.Text = "" : LabelLetter2.Text = "" : LabelLetter3.Text = "" : LabelLetter4.Text = "" : LabelLetter5.Text = ""
            LabelLetter6.Text = "" : LabelLetter7.Text = "" : LabelLetter8.Text = "" : LabelLetter9.Text = "" : LabelLetter10.Text = "" : LabelLetter11.Text = ""

            ' A blank display still numbers box 1 and puts the marker there, because slot 1 is
            ' where the first letter will be appended.
            LabelNumber1.Text = "1" : LabelNumber2.Text = "" : LabelNumber3.Text = "" : LabelNumber4.Text = "" : LabelNumber5.Text = ""
            LabelNumber6.Text = "" : LabelNumber7.Text = "" : LabelNumber8.Text = "" : LabelNumber9.Text = "" : LabelNumber10.Text = "" : LabelNumber11.Text = ""

            LabelArrow1.Text = "q" : LabelArrow2.Text = "" : LabelArrow3.Text = "" : LabelArrow4.Text = "" : LabelArrow5.Text = ""
            LabelArrow6.Text = "" : LabelArrow7.Text = "" : LabelArrow8.Text = "" : LabelArrow9.Text = "" : LabelArrow10.Text = "" : LabelArrow11.Text = ""

            LabelWord.Text = ""

            WordLength = 1
            CursorWordPos = 1
            CursorBoxNo = 1
            CursorDisplayNo = 1
            LeftMostDisplayNo = 1
            HighestDisplayNo = 1

        Else

            'SET UP DEFAULTS FOR A STARTING WORD DISPLAY (LIST COMES IN)

            LabelWord.Text = TargetWord
            ' "dog" gives WordLength 4 and puts the cursor on "d".
            WordLength = CInt(Len(TargetWord) + 1)
            CursorWordPos = 1
            CursorBoxNo = 1
            CursorDisplayNo = 1
            LeftMostDisplayNo = 1
            HighestDisplayNo = CInt(Len(TargetWord) + 1)

            'UPDATE THE SCREEN DISPLAY
            UpdateWordDisplay()

        End If

        'UPDATE THE SCROLL BAR ("SCROLLVALUE")
        UpdateScrollBarValue()

        'OVERRIDE THE 'WAIT' DIALOG IF A LETTER ARRIVES PRIOR TO THE SCREEN DISPLAYING WAIT FOR GOOD
        TextEdit1.Text = "Start spelling..."

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' Ends the session the same way as the voice "ok". Hiding keeps the form and recognizer
        ' for the next Shown.
        recspell.RecognizeAsyncStop()
        ExitStatus = "ok"
        Me.Hide()
        Exit Sub

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        ' Same as the voice "cancel", but without the single-alternate condition.
        recspell.RecognizeAsyncStop()
        ExitStatus = "cancel"
        Me.Hide()
        Exit Sub

    End Sub
    Private Sub ButtonSpellit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSpellit.Click
        ' Re-lays out the word as it now stands, with the cursor back at 1 and the undo history
        ' cleared; recognition keeps running.
        InitSpelling()
    End Sub

End Class
