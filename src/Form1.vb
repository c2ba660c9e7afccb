' Hosts the main rich-text editor window, a DevExpress ribbon form whose handlers keep the ribbon
' in step with the RichEditControl and apply typing aids to the text. Selection, view and zoom
' events toggle the contextual tabs, the view buttons, the zoom combo and the status caption, with
' UpdateStatusInfo as the shared refresher. Each content change enables the save and close buttons
' and starts the save and backup timers. When enabled in settings, it also capitalizes the first
' letter of a sentence by stepping backward from the caret one character at a time.
' CurlyQuotesForDic uses the same one-character backward search to turn straight quotes into curly
' ones, and the InitializingStyles and AutoCapPerformed flags let OnContentChanged skip changes
' that should not count as user edits.
Imports System.Security.AccessControl
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
Imports System.Xml.Xsl
Imports System.Xml.Schema
Imports DevExpress.Images
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Tutorials
Imports DevExpress.UserSkins
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports DevExpress.XtraRichEdit.Export
Imports DevExpress.XtraRichEdit.Export.Html
Imports DevExpress.XtraRichEdit.Forms
Imports DevExpress.XtraRichEdit.Import.Word
Imports DevExpress.XtraRichEdit.Internal
Imports DevExpress.XtraRichEdit.Layout
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraRichEdit.Tabs
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.XtraSpellChecker
Imports NHunspell
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.Recognition
Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButtonItemSystemSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonMicrophone As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonTutorial As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonTraining As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonSpeechTest As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Runs the startup sequence once the form is visible. UpdateStatusInfo follows the two
    ''' initializers so the status caption and word-count buttons reflect whatever view they leave
    ''' active, and CrackCheck runs last.
    ''' </summary>
    Private Sub Form1_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        InitOnLoad()
        InitOnShow()
        UpdateStatusInfo()
        InitSpeechEngine()
        InitSpeechSynthesis()
        CrackCheck()

    End Sub

    ''' <summary>
    ''' Ends the whole application with End when FormLaunch.UserNameCheck differs from what
    ''' decryptor.FileDecrypt returns for FormLaunch.MachineNameCheck. The attribute keeps the JIT
    ''' from inlining or optimizing this method.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)> _
    Private Sub CrackCheck()
        Dim decryptor As New School
        If FormLaunch.UserNameCheck <> decryptor.FileDecrypt(FormLaunch.MachineNameCheck) Then
            End
        End If
    End Sub
    ''' <summary>
    ''' Resets the document flags, then registers skins before InitializeComponent creates the
    ''' controls and fills the skin gallery after it, because rgbiSkins only exists once the
    ''' designer code has run. The Table and Floating Picture tabs are set from the initial
    ''' selection, since SelectionChanged has not fired yet.
    ''' </summary>
    Public Sub New()
        DocumentLoaded = False
        SavedBefore = False
        SpellCheckerOptionsShown = False

        InitSkins()
        InitializeComponent()
        InitSkinGallery()
        InitializeRichEditControl()
        ribbonControl.SelectedPage = HomeRibbonPage1
        TableToolsRibbonPageCategory1.Visible = richEditControl.IsSelectionInTable()
        FloatingPictureToolsRibbonPageCategory1.Visible = richEditControl.IsFloatingObjectSelected

    End Sub
    ''' <summary>
    ''' Two independent recognition engines, created with the form before the constructor body runs.
    ''' </summary>
    Public recognizer As New SpeechRecognitionEngine()
    Public recognizetext As New SpeechRecognitionEngine()
    ''' <summary>
    ''' While True, OnContentChanged ignores changes, so style setup neither marks the document as
    ''' edited nor starts the timers.
    ''' </summary>
    Private InitializingStyles As Boolean
    ''' <summary>
    ''' Set just before the auto-capitalization replacement, so the ContentChanged that replacement
    ''' raises is skipped once and the flag is cleared again.
    ''' </summary>
    Private AutoCapPerformed As Boolean

    Public Sub InitSkins()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.UserSkins.BonusSkins.Register()
    End Sub
    Private Sub InitSkinGallery()
        DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(rgbiSkins, True)
    End Sub
    ''' <summary>
    ''' These handlers are attached in code rather than with Handles, and each must stay attached
    ''' for the contextual tabs and the status caption to follow the editor.
    ''' </summary>
    Public Sub InitializeRichEditControl()

        AddHandler richEditControl.StartHeaderFooterEditing, AddressOf richEditControl_StartHeaderFooterEditing
        AddHandler richEditControl.SelectionChanged, AddressOf richEditControl_SelectionChanged
        AddHandler richEditControl.FinishHeaderFooterEditing, AddressOf richEditControl_FinishHeaderFooterEditing
    End Sub

    ''' <summary>
    ''' Shows the header/footer tab group and switches to its design page while a header or footer
    ''' is being edited.
    ''' </summary>
    Public Sub richEditControl_StartHeaderFooterEditing(ByVal sender As Object, ByVal e As HeaderFooterEditingEventArgs)
        HeaderFooterToolsRibbonPageCategory1.Visible = True
        ribbonControl.SelectedPage = HeaderFooterToolsDesignRibbonPage1
    End Sub

    ''' <summary>
    ''' Hides the group again without changing the selected page back.
    ''' </summary>
    Public Sub richEditControl_FinishHeaderFooterEditing(ByVal sender As Object, ByVal e As HeaderFooterEditingEventArgs)
        HeaderFooterToolsRibbonPageCategory1.Visible = False
    End Sub

    ''' <summary>
    ''' Runs on every caret or selection move, so the Table and Floating Picture tabs appear only
    ''' while the selection qualifies and the page number in the status caption stays current.
    ''' </summary>
    Public Sub richEditControl_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        TableToolsRibbonPageCategory1.Visible = richEditControl.IsSelectionInTable()
        FloatingPictureToolsRibbonPageCategory1.Visible = richEditControl.IsFloatingObjectSelected()
        UpdateStatusInfo()
    End Sub

    Private Sub BarEditComboZoom_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles BarEditComboZoom.EditValueChanged
        ' EditValue is an integer with an optional trailing percent sign, e.g. "150%" gives 150
        ' and a zoom factor of 1.5. An empty or non-numeric value is ignored here.
        Dim zoomValue As Integer
        If Integer.TryParse(Convert.ToString(BarEditComboZoom.EditValue).Trim().TrimEnd("%"c).Trim(), zoomValue) Then
            ' The VB / operator gives a Double, so 150 / 100 yields 1.5 rather than being
            ' truncated to an integer.
            richEditControl.ActiveView.ZoomFactor = zoomValue / 100
        End If
    End Sub
    Private Sub richEditControl_ZoomChanged(ByVal sender As Object, ByVal e As EventArgs) Handles richEditControl.ZoomChanged
        ' Rounds the factor to a whole percent, so 1.234 gives 123. Only the displayed text is
        ' clamped to 10%–500%: a factor of 0.05 shows "10%" and 6.0 shows "500%".
        Dim zoomtext As Double = Int(Math.Round(richEditControl.ActiveView.ZoomFactor * 100))
        If zoomtext < 10 Then
            BarEditComboZoom.EditValue = "10%"
        ElseIf zoomtext > 500 Then
            BarEditComboZoom.EditValue = "500%"
        Else : BarEditComboZoom.EditValue = Int(Math.Round(richEditControl.ActiveView.ZoomFactor * 100)) & "%"
        End If

    End Sub
    ''' <summary>
    ''' The three view buttons act as one exclusive group. Each click sets its own Down state,
    ''' clears the other two and switches the view.
    ''' </summary>
    Private Sub richEditControl_SimpleView(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemSimpleView.ItemClick
        BarButtonItemSimpleView.Down = True
        BarButtonItemDraftView.Down = False
        BarButtonItemPrintView.Down = False
        richEditControl.ActiveViewType = RichEditViewType.Simple
    End Sub
    Private Sub richEditControl_DraftView(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemDraftView.ItemClick
        BarButtonItemSimpleView.Down = False
        BarButtonItemDraftView.Down = True
        BarButtonItemPrintView.Down = False
        richEditControl.ActiveViewType = RichEditViewType.Draft
    End Sub
    Private Sub richEditControl_PrintView(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemPrintView.ItemClick

        BarButtonItemSimpleView.Down = False
        BarButtonItemDraftView.Down = False
        BarButtonItemPrintView.Down = True
        richEditControl.ActiveViewType = RichEditViewType.PrintLayout
    End Sub
    ''' <summary>
    ''' Mirrors the view back onto the buttons whichever way it changed, treating every view other
    ''' than Draft and Simple as Print Layout. It then resets the zoom combo text to 100% and
    ''' refreshes the status caption.
    ''' </summary>
    Private Sub richEditControl_ViewChanged(ByVal sender As Object, ByVal e As EventArgs) Handles richEditControl.ActiveViewChanged
        If richEditControl.ActiveViewType = RichEditViewType.Draft Then
            BarButtonItemSimpleView.Down = False
            BarButtonItemDraftView.Down = True
            BarButtonItemPrintView.Down = False
        ElseIf richEditControl.ActiveViewType = RichEditViewType.Simple Then
            BarButtonItemSimpleView.Down = True
            BarButtonItemDraftView.Down = False
            BarButtonItemPrintView.Down = False
        Else
            BarButtonItemSimpleView.Down = False
            BarButtonItemDraftView.Down = False
            BarButtonItemPrintView.Down = True
        End If
        BarEditComboZoom.EditValue = "100%"

        UpdateStatusInfo()
    End Sub
    ''' <summary>
    ''' Page numbers exist only in Print Layout. CurrentPageIndex is zero-based, so index 0 of 3
    ''' pages shows "Page 1 of 3". Other views show the enum name, such as "Draft View", and disable
    ''' both word-count buttons, since ShowStatistics reads the Print Layout page count.
    ''' </summary>
    Private Sub UpdateStatusInfo()
        If richEditControl.ActiveViewType = RichEditViewType.PrintLayout Then
            siStatus.Caption = String.Format("Page {0} of {1}", CType(richEditControl.Views.PrintLayoutView, PageBasedRichEditView).CurrentPageIndex + 1, CType(richEditControl.Views.PrintLayoutView, PageBasedRichEditView).PageCount)

            BarButtonItemWordCount.Enabled = True
            BarButtonWordCount.Enabled = True
        Else
            siStatus.Caption = richEditControl.ActiveViewType.ToString() & " View"
            BarButtonItemWordCount.Enabled = False
            BarButtonWordCount.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Collects document statistics into FormLaunch's shared fields, which FormStats then displays
    ''' as a modal dialog.
    ''' </summary>
    Private Sub ShowStatistics(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles siInfo.ItemClick, BarButtonItemWordCount.ItemClick, BarButtonWordCount.ItemClick
        FormLaunch.StatsPagecount = CType(richEditControl.Views.PrintLayoutView, PageBasedRichEditView).PageCount
        FormLaunch.StatsCharactersAll = CType(richEditControl.Document, SubDocument).Length
        FormLaunch.StatsParagraphs = CType(richEditControl.Document, SubDocument).Paragraphs.Count
        Dim docText As String = richEditControl.Text
        ' Removes only ordinary spaces, so tabs and line breaks still count as characters.
        FormLaunch.StatsCharacters = Len(Replace(docText, " ", ""))
        ' Words are runs of non-whitespace, so "Hello,  world!" counts 2, and punctuation is
        ' counted as part of the word it touches.
        Dim r As New Regex("\S+")
        Dim m As MatchCollection = r.Matches(docText)
        FormLaunch.StatsWordCount = m.Count
        FormStats.ShowDialog()
    End Sub

    Private Sub UpdateTitleBar()
        Text = ThisInstanceFileName & " - JalleTix"
    End Sub
    ''' <summary>
    ''' Prompts only when the editor is modified. Cancel keeps the document open, and Yes saves but
    ''' still keeps it open if SaveDocument reports failure. No lets the close go ahead without
    ''' saving.
    ''' </summary>
    Private Sub OnDocumentClosing(ByVal sender As Object, ByVal e As CancelEventArgs)
        If richEditControl.Modified Then
            Dim result As DialogResult = MessageBox.Show("Do you want to save the changes you made to """ & ThisInstanceFileName & """?", "Save Document", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If result = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            ElseIf result = System.Windows.Forms.DialogResult.Yes Then
                Dim saveResult As Boolean = richEditControl.SaveDocument()
                If saveResult = False Then
                    e.Cancel = True
                End If

            End If
        End If
    End Sub
    Private Sub OnContentChanged(sender As Object, e As EventArgs) Handles richEditControl.ContentChanged
        ' Style setup must not count as an edit. A leftover auto-cap flag is cleared here as well.
        If InitializingStyles = True Then
            AutoCapPerformed = False
            Exit Sub
        End If
        ' This change came from the capitalization replacement below, so it is consumed without
        ' re-running the check or restarting the timers.
        If AutoCapPerformed = True Then
            AutoCapPerformed = False
            Exit Sub
        End If
        BarButtonItemSave.Enabled = True
        BarButtonItemStatusBarSave.Enabled = True
        bvButtonSave.Enabled = True
        BarButtonItemClose.Enabled = True
        bvButtonClose.Enabled = True
        StartSaveTimer()
        StartBackupTimer()

        ' Each search uses a right-to-left pattern that matches any single character. Every
        ' FindNext over a range ending at a position therefore returns the one character just
        ' before it, and the scan moves back one character per step.
        If My.Settings.OptionCap = True Then
            Dim matchText As String
            Dim newcap As Integer = 0
            Dim doc As Document = Me.richEditControl.Document
            Dim direction As DevExpress.XtraRichEdit.API.Native.SearchDirection
            Dim firstletter As Boolean
            direction = DevExpress.XtraRichEdit.API.Native.SearchDirection.Backward
            Dim pattern As String = "\s"
            Dim options As DevExpress.XtraRichEdit.API.Native.SearchOptions
            options = DevExpress.XtraRichEdit.API.Native.SearchOptions.None
            ' Search for end of previous sentence (whitespace followed by punctuation)
            pattern = "\s|\w|\W|\r\n|\v|\r|\n"
            Dim newPattern As New Regex(pattern, RegexOptions.RightToLeft)
            Dim testmatch As String = ""
            Dim testpos As Integer = 0
            firstletter = False
            Try

                ' At position 0 there is nothing before the caret to inspect.
                If doc.CaretPosition.ToInt > 0 Then
                    Dim result As IRegexSearchResult
                    Dim endpos As Integer
                    Dim startpos As Integer = doc.CaretPosition.ToInt
                    endpos = doc.CaretPosition.ToInt
                    Dim searchRange As DocumentRange = CType(doc, SubDocument).CreateRange(0, endpos)
                    result = richEditControl.Document.StartSearch(newPattern, searchRange)
                    If result.FindNext Then
                        newcap = result.Match.Position.ToInt
                        matchText = result.Match.Value.ToString

                        Dim isWhitespace As Boolean = False

                        ' The check only starts when the character just typed ends a word, that
                        ' is, a space, a control character such as a paragraph mark, or
                        ' punctuation.
                        isWhitespace = (Char.IsSeparator(matchText) Or Char.IsControl(matchText) Or Char.IsPunctuation(matchText))
                        If isWhitespace Then
                            Dim isText As Boolean = False
                            ' Each pass records the current character and position, then steps one
                            ' further back; letters keep the loop going, so testmatch ends as the
                            ' first character of the finished word. A control character before the
                            ' word marks a paragraph start. A space only counts if the character
                            ' before it is . ! ? or a straight or closing curly double quote, and
                            ' reaching the document start also counts.
                            Do
                                testmatch = matchText
                                testpos = newcap
                                searchRange = CType(doc, SubDocument).CreateRange(0, newcap)
                                Dim newResult As IRegexSearchResult
                                newResult = richEditControl.Document.StartSearch(newPattern, searchRange)
                                If newResult.FindNext Then
                                    newcap = newResult.Match.Position.ToInt

                                    matchText = newResult.Match.Value.ToString
                                    isText = (Char.IsSeparator(newResult.Match.Value.ToString) Or Char.IsControl(newResult.Match.Value.ToString))
                                    If isText = True Then
                                        If Char.IsControl(newResult.Match.Value.ToString) Then
                                            firstletter = True
                                        Else : searchRange = CType(doc, SubDocument).CreateRange(0, newcap)
                                            Dim newResult4 As IRegexSearchResult
                                            newResult4 = richEditControl.Document.StartSearch(newPattern, searchRange)
                                            If newResult4.FindNext = True Then
                                                If newResult4.Match.Value.ToString = "." Or _
                                               newResult4.Match.Value.ToString = "!" Or _
                                               newResult4.Match.Value.ToString = "?" Or _
                                               newResult4.Match.Value.ToString = """" Or _
                                                newResult4.Match.Value.ToString = ChrW(8221) Then
                                                    firstletter = True
                                                End If
                                            End If

                                        End If
                                    End If
                                Else
                                    firstletter = True
                                    isText = True
                                End If
                            Loop Until isText = True
                            ' For 'Hi. you ' with the caret after the final space, the walk goes
                            ' back from the space at 7 through u, o and y to the space at 3, finds
                            ' '.' at 2, and replaces the 'y' at 4 with 'Y'.
                            If firstletter = True Then
                                ' Covers the case where the loop stopped at its first step. There
                                ' testmatch is still the space or mark that ended the word, for
                                ' example after a second consecutive space, and nothing is
                                ' changed.
                                If Char.IsSeparator(testmatch) = False And Char.IsControl(testmatch) = False And Char.IsSymbol(testmatch) = False Then
                                    ' Set before Replace so that the content change it raises is
                                    ' skipped.
                                    AutoCapPerformed = True
                                    richEditControl.Document.Replace(CType(doc, SubDocument).CreateRange(testpos, 1), testmatch.ToUpper)
                                End If
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' For each straight double or single quote in inputstring, walks back from the caret to the
    ''' nearest straight quote in the document. It replaces that one character with a curly form
    ''' chosen from what lies before it. Other characters of inputstring only advance the loop, and
    ''' which kind of quote appears in inputstring does not decide which quote gets converted.
    ''' </summary>
    Private Sub CurlyQuotesForDic(ByVal inputstring As String)
        If My.Settings.OptionCurlyQuotes = True Then
            Dim matchText As String
            Dim newcap As Integer = 0
            Dim doc As Document = Me.richEditControl.Document
            Dim direction As DevExpress.XtraRichEdit.API.Native.SearchDirection
            Dim firstletter As Boolean
            direction = DevExpress.XtraRichEdit.API.Native.SearchDirection.Backward
            Dim pattern As String = "\s"
            Dim options As DevExpress.XtraRichEdit.API.Native.SearchOptions
            options = DevExpress.XtraRichEdit.API.Native.SearchOptions.None
            ' This is the same single-character right-to-left pattern as in OnContentChanged, so
            ' each search yields the character just before the given position.
            pattern = "\s|\w|\W|\r\n|\v|\r|\n"
            Dim newPattern As New Regex(pattern, RegexOptions.RightToLeft)
            Dim testpos As Integer = 0
            firstletter = False
            Dim newquote As String = ""
            Dim newstring As String = ""
            Dim l As Integer = Len(inputstring)
            Dim startpos As Integer = 1
            Do While startpos <= l
                If Mid(inputstring, startpos, 1) = """" Or Mid(inputstring, startpos, 1) = "'" Then
                    firstletter = False
                    Try
                        If doc.CaretPosition.ToInt > 0 Then
                            newcap = doc.CaretPosition.ToInt
                            Dim newresult1 As Boolean = True
                            ' The outer walk steps back from the caret past every character that
                            ' is not a straight quote. Curly quotes placed earlier are stepped
                            ' over too, so later passes reach older straight quotes.
                            Do
                                Dim searchRange As DocumentRange = CType(doc, SubDocument).CreateRange(0, newcap)
                                Dim result As IRegexSearchResult
                                result = richEditControl.Document.StartSearch(newPattern, searchRange)
                                If result.FindNext Then
                                    newcap = result.Match.Position.ToInt
                                    matchText = result.Match.Value.ToString
                                    Dim isquote As Boolean = False
                                    If matchText = """" Then
                                        ' Default used when nothing earlier decides the form: an
                                        ' opening double quote, or a closing single quote.
                                        newquote = ChrW(8220)
                                        isquote = True
                                    ElseIf matchText = "'" Then
                                        newquote = ChrW(8217)
                                        isquote = True
                                    End If
                                    If isquote = True Then
                                        newresult1 = False
                                        Dim searchRange1 As DocumentRange
                                        newstring = matchText
                                        testpos = newcap
                                        Dim isQuoteDone As Boolean = False
                                        Dim testapostrophe As Boolean = True
                                        ' The inner walk keeps stepping back until an earlier
                                        ' character settles the form. For a double quote, an
                                        ' earlier straight or opening curly quote makes this one
                                        ' closing, and an earlier closing one makes it opening.
                                        ' For a single quote, a letter or digit directly before it
                                        ' makes it an apostrophe; this is checked only on the
                                        ' first step, through testapostrophe.
                                        Do
                                            searchRange1 = CType(doc, SubDocument).CreateRange(0, newcap)
                                            Dim newResult As IRegexSearchResult
                                            newResult = richEditControl.Document.StartSearch(newPattern, searchRange1)

                                            If newResult.FindNext Then
                                                newcap = newResult.Match.Position.ToInt
                                                matchText = newResult.Match.Value.ToString
                                                If newstring = """" Then
                                                    If matchText = """" Then
                                                        newquote = ChrW(8221)
                                                        isQuoteDone = True
                                                    ElseIf matchText = ChrW(8220) Then
                                                        newquote = ChrW(8221)
                                                        isQuoteDone = True
                                                    ElseIf matchText = ChrW(8221) Then
                                                        newquote = ChrW(8220)
                                                        isQuoteDone = True
                                                    End If
                                                ElseIf newstring = "'" Then
                                                    If matchText = "'" Then
                                                        newquote = ChrW(8217)
                                                        isQuoteDone = True
                                                    ElseIf Char.IsLetterOrDigit(matchText) And testapostrophe = True Then
                                                        newquote = ChrW(8217)
                                                        isQuoteDone = True
                                                    ElseIf matchText = ChrW(8217) Then
                                                        newquote = ChrW(8216)
                                                        isQuoteDone = True
                                                    ElseIf matchText = ChrW(8216) Then
                                                        newquote = ChrW(8217)
                                                        isQuoteDone = True
                                                    End If
                                                End If
                                                If isQuoteDone = True Then
                                                    firstletter = True
                                                End If

                                            Else
                                                ' Reaching the document start keeps the default
                                                ' chosen above.
                                                firstletter = True
                                                isQuoteDone = True
                                            End If
                                            testapostrophe = False
                                        Loop Until isQuoteDone = True
                                        ' With 'x "a"' before the caret and two quotes in
                                        ' inputstring, the first pass makes the quote at 4 closing
                                        ' because of the straight quote at 2. The second pass
                                        ' steps over that quote, finds the one at 2, meets only
                                        ' the document start behind it and makes it opening.
                                        If firstletter = True Then
                                            If newstring = """" Or newstring = "'" Then
                                                richEditControl.Document.Replace( _
                                                    CType(doc, SubDocument).CreateRange(testpos, 1), _
                                                    newquote)
                                            End If
                                        End If
                                    End If
                                Else
                                    newresult1 = False
                                End If
                            Loop Until newresult1 = False
                        End If
                    Catch ex As Exception

                    End Try
                End If
                startpos = startpos + 1
            Loop
        End If
    End Sub

End Class
