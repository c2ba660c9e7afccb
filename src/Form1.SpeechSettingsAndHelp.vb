' Handles editing actions on the rich-edit selection, ribbon buttons that open Windows speech
' tools, help and videos, file drops onto the editor, and a word-list import built from the
' document's lines. Deleting the selection relies on PreDeleteCheck running first to widen the
' selection so that stray spaces do not remain. The three drag handlers share the editor's Drop
' behavior option as their state. DragEnter disables it for recognized document files, DragDrop
' loads a file only while it is disabled, and DragLeave and DragDrop set it back to Enabled.
Option Strict Off

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Does nothing when the selection is empty. "nocaps" and "allcaps" change the case of the
    ''' whole selection and leave the caret at its end. "cap" uppercases only the first character,
    ''' and any other name lowercases only that character.
    ''' </summary>
    Private Sub CapSelection(ByVal CommandName As String)
        If richEditControl.Document.Selection.Length > 0 Then
            If CommandName = "nocaps" Then
                Dim No_Caps As New DevExpress.XtraRichEdit.Commands.MakeTextLowerCaseCommand(richEditControl)
                No_Caps.Execute()
                richEditControl.Document.CaretPosition = richEditControl.Document.Selection.End
            ElseIf CommandName = "allcaps" Then
                Dim All_Caps As New DevExpress.XtraRichEdit.Commands.MakeTextUpperCaseCommand(richEditControl)
                All_Caps.Execute()
                richEditControl.Document.CaretPosition = richEditControl.Document.Selection.End
            Else
                ' The end offset is saved before Selection is replaced by a one-character range so
                ' the caret can go back there; e.g. selection 10..15 changes the character at 10
                ' only, and the caret ends at 15.
                Dim selstart As Integer = richEditControl.Document.Selection.End.ToInt
                Dim FirstChar = richEditControl.Document.CreatePosition(richEditControl.Document.Selection.Start.ToInt)
                Dim FirstCharRange = richEditControl.Document.CreateRange(FirstChar, 1)
                richEditControl.Document.Selection = FirstCharRange
                If CommandName = "cap" Then
                    Dim All_Caps As New DevExpress.XtraRichEdit.Commands.MakeTextUpperCaseCommand(richEditControl)
                    All_Caps.Execute()
                Else
                    Dim No_Caps As New DevExpress.XtraRichEdit.Commands.MakeTextLowerCaseCommand(richEditControl)
                    No_Caps.Execute()
                End If
                Dim pos = richEditControl.Document.CreatePosition(selstart)
                richEditControl.Document.CaretPosition = pos
            End If
            ' Plays only when a non-empty selection was processed.
            PlayClick()
        End If
    End Sub

    ''' <summary>
    ''' PreDeleteCheck may first grow the selection by one character on either side, so the deleted
    ''' range can be longer than what the user selected. Afterwards the caret goes to the collapsed
    ''' selection and an undo point is recorded.
    ''' </summary>
    Private Sub DeleteSelection()
        PreDeleteCheck()
        richEditControl.Document.Delete(richEditControl.Document.Selection)
        richEditControl.Document.CaretPosition = richEditControl.Document.Selection.End
        SetUndoPoint()
        PlayClick()
    End Sub

    'to figure out what should be left after selection is deleted
    Private Sub PreDeleteCheck()
        ' chart classifies the character just before the selection. Document start, empty text or
        ' a control character below code 32, such as a paragraph mark, count as "return", a space
        ' as "space", and anything else as "char". charb is reused below for the character after
        ' the selection.
        Dim chart As String
        Dim charb As String
        Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = richEditControl.Document.Selection.Start
        If pos.ToInt = 0 Then
            chart = "return"
        Else
            Dim doc As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.CreateRange(pos.ToInt - 1, 1)
            charb = richEditControl.Document.GetText(doc)
            If charb = "" Then
                chart = "return"
            ElseIf Asc(charb) < 32 Then
                chart = "return"
            ElseIf charb = " " Then
                chart = "space"
            Else
                chart = "char"
            End If
        End If
        ' The character after the selection uses the same classes. Reaching the document length
        ' counts as "return", and the characters ! . ? , ; : ) add a "punc" class.
        pos = richEditControl.Document.Selection.End
        If pos.ToInt = richEditControl.Document.Length Then
            charb = "return"
        Else
            Dim doc As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.CreateRange(pos.ToInt, 1)
            charb = richEditControl.Document.GetText(doc)
            If charb = "" Then
                charb = "return"
            ElseIf Asc(charb) < 32 Then
                charb = "return"
            ElseIf charb = " " Then
                charb = "space"
            ElseIf charb = "!" Or charb = "." Or charb = "?" Or charb = "," Or charb = ";" Or charb = ":" Or charb = ")" Then
                charb = "punc"
            Else
                charb = "char"
            End If
        End If
        ' A return before and a space after, or spaces on both sides, extend the selection forward
        ' by one character to take the following space. For example, in "a big dog" with "big"
        ' selected, both neighbours are spaces, so deletion leaves "a dog". Any combination not
        ' listed leaves the selection unchanged.
        If chart = "return" And charb = "space" Then
            Dim expand As New DevExpress.XtraRichEdit.Commands.ExtendNextCharacterCommand(richEditControl)
            expand.Execute()
        ElseIf chart = "space" And charb = "space" Then
            Dim expand As New DevExpress.XtraRichEdit.Commands.ExtendNextCharacterCommand(richEditControl)
            expand.Execute()
        ElseIf chart = "space" And charb = "punc" Then
            ' A space before punctuation or a line end is taken instead. The range starts one
            ' character earlier and is one longer, so its end stays put; e.g. "word big." minus
            ' "big" gives "word.".
            Dim doc As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.CreateRange(richEditControl.Document.Selection.Start.ToInt - 1, richEditControl.Document.Selection.Length + 1)
            richEditControl.Document.Selection = doc
        ElseIf chart = "space" And charb = "return" Then
            Dim doc As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.CreateRange(richEditControl.Document.Selection.Start.ToInt - 1, richEditControl.Document.Selection.Length + 1)
            richEditControl.Document.Selection = doc
        End If
    End Sub

    Private Sub recognizer_Completed(ByVal sender As Object, ByVal e As System.Speech.Recognition.RecognizeCompletedEventArgs)

    End Sub

    ''' <summary>
    ''' Only calls SaveStylesToFile.
    ''' </summary>
    Private Sub BarButtonItemSpeechTest_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSpeechTest.ItemClick
        SaveStylesToFile()
    End Sub

    Private Sub recognizer_SpeechHypothesized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechHypothesizedEventArgs)
    End Sub

    Private Sub BarButtonItemSpeechOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSpeechOptions.ItemClick
    End Sub

    Private Sub BarButtonItemSystemSettings_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSystemSettings.ItemClick
        ' Opens the Control Panel speech recognition page by its canonical name. Any failure is
        ' ignored, so a missing page does not stop the program.
        Try
            Shell("control /name Microsoft.SpeechRecognitionOptions", vbMinimizedFocus)
        Catch
        End Try
    End Sub

    Private Sub BarButtonMicrophone_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonMicrophone.ItemClick
        Try
            ' rundll32 starts the microphone wizard in the system speech UI library. The tutorial
            ' and training buttons below use the same call with other wizard names, and errors are
            ' ignored.
            Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard MicTraining", vbMinimizedFocus)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BarButtonTutorial_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonTutorial.ItemClick
        Try
            Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard Tutorial", vbMinimizedFocus)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BarButtonTraining_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonTraining.ItemClick
        Try
            Shell("rundll32.exe c:\windows\system32\speech\speechux\SpeechUX.dll,RunWizard UserTraining", vbMinimizedFocus)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub BarButtonSpeechTest_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonSpeechTest.ItemClick
        ' Shown modally with this form as owner.
        FormSpeechCheck.ShowDialog(Me)
    End Sub

    Private Sub richEditControl_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles richEditControl.DragEnter
        ' Only the first dropped path is checked, lowercased, against the list of loadable
        ' extensions. For a match, the editor's own drop handling is turned off so DragDrop loads
        ' the file instead of the editor inserting it, and a copy cursor is shown. Otherwise the
        ' built-in drop is re-enabled.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim paths() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim path As String = LCase(paths(0))
            If Strings.Right(path, 4) = ".rtf" Or Strings.Right(path, 4) = ".txt" Or Strings.Right(path, 4) = ".htm" Or Strings.Right(path, 5) = ".html" Or Strings.Right(path, 4) = ".mht" Or Strings.Right(path, 5) = ".docx" Or Strings.Right(path, 4) = ".odt" Or Strings.Right(path, 4) = ".xml" Or Strings.Right(path, 5) = ".epub" Or Strings.Right(path, 4) = ".doc" Then
                richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Disabled
                e.Effect = DragDropEffects.Copy
            Else
                richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Enabled
            End If
        Else
            richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Enabled
        End If
    End Sub

    Private Sub richEditControl_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles richEditControl.DragLeave
        ' Restores the built-in drop when a drag leaves without dropping, so later ordinary drops
        ' still work.
        richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Enabled
    End Sub

    Private Sub richEditControl_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles richEditControl.DragDrop
        ' Enabled means DragEnter did not accept the data, so the editor's default drop stands.
        If richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Enabled Then Exit Sub
        Dim paths() As String = e.Data.GetData(DataFormats.FileDrop)
        ' Forward slashes are normalized and the last path segment is removed to get the folder.
        ' For example, "C:\Docs\a.rtf" ends with "a.rtf" (5 characters), which gives "C:\Docs\".
        ' That folder is stored as the default load path before the file is loaded.
        Dim path = Replace(paths(0), "/", "\")
        Dim bits() As String = Split(path, "\")
        Dim root As String = path.Substring(0, path.Length - bits(UBound(bits)).Length)
        FormLaunch.DefaultLoadPath = root
        DoLoadCommand(path, False)
        ' Back to the default so ordinary drops work again.
        richEditControl.Options.Behavior.Drop = DevExpress.XtraRichEdit.DocumentCapability.Enabled
    End Sub

    Private Sub bvButtonHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonHelp.ItemClick
        OpenHelp()
    End Sub

    Private Sub iAbout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles iAbout.ItemClick
        OpenHelp()
    End Sub

    Private Sub BarButtonItemSpeechHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSpeechHelp.ItemClick
        OpenHelp()
    End Sub

    ''' <summary>
    ''' Shared by the backstage help item and the about and speech-help buttons. The help file in
    ''' the application folder is opened with its associated viewer. Any exception, such as a
    ''' missing file, shows an information message instead.
    ''' </summary>
    Private Sub OpenHelp()
        Dim strTitle = "JalleTix"
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\" & "JalleTix Help.chm")
        Catch ex As Exception
            Dim msg1 As String = "Sorry, the JalleTix Help file could not be found."
            Dim bMsg1 As MessageBoxButtons = MessageBoxButtons.OK
            Dim Response = MessageBox.Show(msg1, strTitle, bMsg1, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub BarButtonItemSmallVideos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSmallVideos.ItemClick
        OpenVideos()
    End Sub

    Private Sub BarButtonItemVideos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemVideos.ItemClick
        OpenVideos()
    End Sub

    ''' <summary>
    ''' Opens the video channel address in the default browser. Any exception is reported as no
    ''' internet access.
    ''' </summary>
    Private Sub OpenVideos()
        Dim strTitle = "JalleTix"
        Try
            Dim path As String = "http://www.youtube.com/user/examplechannel/videos"
            System.Diagnostics.Process.Start(path)
        Catch ex As Exception
            Dim msg1 As String = "Sorry, could not access the internet."
            Dim bMsg1 As MessageBoxButtons = MessageBoxButtons.OK
            Dim Response = MessageBox.Show(msg1, strTitle, bMsg1, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ribbonControl_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ribbonControl.SelectedPageChanged

    End Sub

    Private Sub BarButtonItemWordList_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemWordList.ItemClick
        ' Shows the word-list dialog modally. The import runs only if its DoImport flag is True
        ' after the dialog closes.
        FormList1.ShowDialog()
        If FormList1.DoImport = True Then
            PopulateImportList()
        End If
    End Sub

    ''' <summary>
    ''' The list is cleared first, and an empty document leaves it empty without showing the second
    ''' dialog. The editor's whole selection is replaced by SelectAll.
    ''' </summary>
    Private Sub PopulateImportList()
        FormList2.ListBoxControl1.Items.Clear()
        If richEditControl.Document.Length > 0 Then
            richEditControl.Document.SelectAll()
            ' After SelectAll the start is 0, so the end offset passed here also equals the full
            ' length.
            Dim doc As DevExpress.XtraRichEdit.API.Native.DocumentRange = richEditControl.Document.CreateRange(richEditControl.Document.Selection.Start.ToInt, richEditControl.Document.Selection.End.ToInt)
            Dim a As String = richEditControl.Document.GetText(doc)
            ' Splitting on CR, then removing LF and trimming, turns "cat\r\n dog \r\n\r" into
            ' "cat" and "dog"; blank lines are dropped.
            Dim b() As String = Split(a, vbCr)
            For Each c As String In b
                c = Replace(c, vbLf, "")
                c = Trim(c)
                If Len(c) > 0 Then
                    FormList2.ListBoxControl1.Items.Add(c)
                End If
            Next
            FormList2.ShowDialog()
        End If
    End Sub
End Class
