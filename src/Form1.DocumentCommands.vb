' Runs the document commands of one editor window: new, open, save and save-as, plus curly-quote
' autocorrection, a save-reminder progress bar and a backup timer. Ribbon and backstage buttons
' all lead into shared routines: MyNewCommand, MyLoadCommand or FolderLoadCommand into
' DoLoadCommand, DoSaveCommand and DoSaveAsCommand. A window that already holds a loaded or edited
' document never loads a second file itself; it puts the request in FormLaunch's shared fields and
' opens a new Form1 instead. After the content changes, MyCreateNewDocument, MyInitLoadedFile or
' MyInitOpenCopy sets the DocumentLoaded, SavedBefore and Modified flags and the Save/Close
' buttons. DoLoadCommand later reads DocumentLoaded to choose its path.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit
Imports DevExpress.Utils
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Threading
Imports System.Speech
Imports System.Speech.Synthesis
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpellChecker.Native

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' True once this window holds an opened file or an opened copy. DoLoadCommand then sends any
    ''' further file to a new window.
    ''' </summary>
    Private DocumentLoaded As Boolean
    ''' <summary>
    ''' File name with its extension and no folder, for example "a.docx", or a generated
    ''' "DocumentN.ext" for an untitled document. SetDefaultName treats empty as untitled.
    ''' </summary>
    Private ThisInstanceFileName As String
    ''' <summary>
    ''' Folder of the open file, kept with its trailing backslash (for example "C:\Docs\"). It is
    ''' empty for new documents and for opened copies.
    ''' </summary>
    Private ThisInstanceFilePath As String
    ''' <summary>
    ''' True only after a real file has been opened into this window. New documents and opened
    ''' copies start False.
    ''' </summary>
    Private SavedBefore As Boolean
    ''' <summary>
    ''' Seconds counted by the save reminder. It rises in steps of 10 and is capped at the setting
    ''' in minutes times 60.
    ''' </summary>
    Private SaveReminderTime As Integer

    Private WithEvents ribbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents HomeRibbonPage1 As DevExpress.XtraRichEdit.UI.HomeRibbonPage

#Region "#AutoCorrect"

    ''' <summary>
    ''' Turns typed straight quotes into curly ones by scanning backwards for the nearest curly
    ''' quote of the same kind. Every other character leaves with no autocorrection from this
    ''' handler.
    ''' </summary>
    Private Sub richEditControl_AutoCorrect(ByVal sender As Object, ByVal e As DevExpress.XtraRichEdit.AutoCorrectEventArgs) Handles richEditControl.AutoCorrect
        Dim info As AutoCorrectInfo = e.AutoCorrectInfo
        ' Avoid recursion as Settings.ReplaceText triggers the AutoCorrect event.
        e.AutoCorrectInfo = Nothing
        ' Counts how far the start of the range was moved back, so the loop at the end can move it
        ' forward again by the same amount.
        Dim numberOfIncrements As Integer = 0
        ' Autocorrection of quotation marks
        If My.Settings.OptionCurlyQuotes Then
            ' An empty text would make Text(0) throw, so nothing is corrected then.
            If info.Text.Length > 0 Then
                ' If a double quote has been typed
                If info.Text(0) = """"c Then
                    ' The default is an opening quote. It stays opening at the start of the
                    ' document, where DecrementStartPosition fails.
                    Dim replaceQuoteWith As String = ChrW(&H201C)
                    Do
                        ' Each successful decrement moves the start back one character, so Text(0)
                        ' becomes that earlier character.
                        If Not (info.DecrementStartPosition()) Then
                            Exit Do
                        End If
                        numberOfIncrements += 1
                        ' A closing quote found first means the last pair was closed, so the new
                        ' quote opens a pair. Example: «“a” b"» gives “.
                        If info.Text(0) = ChrW(&H201D) Then
                            Exit Do
                        End If
                        ' An opening quote found first means a pair is still open, so the new
                        ' quote closes it. Example: «“hi"» gives ”.
                        If info.Text(0) = ChrW(&H201C) Then
                            replaceQuoteWith = ChrW(&H201D)
                            Exit Do
                        End If
                    Loop
                    ' The info is given back only in the quote branches, so a quote replacement is
                    ' the only autocorrection this handler makes.
                    info.ReplaceWith = replaceQuoteWith
                    e.AutoCorrectInfo = info
                ElseIf info.Text(0) = "'"c Then
                    ' The single-quote branch works like the double-quote one, but also checks the
                    ' one character right before the quote.
                    Dim replaceQuoteWith As String = "‘"
                    Do
                        If Not (info.DecrementStartPosition()) Then
                            Exit Do
                        End If
                        numberOfIncrements += 1
                        ' Block automatic direction (by apostrophe) for years number '98
                        If numberOfIncrements = 1 And Char.IsLetterOrDigit(info.Text(0)) Then
                            replaceQuoteWith = "’"
                            Exit Do
                        End If
                        If info.Text(0) = "’"c Then
                            Exit Do
                        End If
                        If info.Text(0) = "‘"c Then
                            replaceQuoteWith = "’"
                            Exit Do
                        End If
                    Loop
                    info.ReplaceWith = replaceQuoteWith
                    e.AutoCorrectInfo = info
                End If
                ' Moves the start forward again by every step taken, so the replacement covers
                ' only the typed quote and not the characters scanned.
                For i As Integer = 0 To numberOfIncrements - 1
                    info.IncrementStartPosition()
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the user settings into the editor's autocorrect options. BeginUpdate/EndUpdate apply
    ''' the three changes as one batch.
    ''' </summary>
    Private Sub SetAutoCorrectOptions()
        With richEditControl.Options.AutoCorrect
            .BeginUpdate()
            .CorrectTwoInitialCapitals = My.Settings.OptionTwoCaps
            .UseSpellCheckerSuggestions = My.Settings.OptionAutoReplace
            .DetectUrls = My.Settings.OptionLinks
            .EndUpdate()
        End With
    End Sub

#End Region

#Region "#TimerSaveReminder"
    ''' <summary>
    ''' Starts the reminder only when it is on in the settings, the timer is idle and there are
    ''' unsaved changes. A running count is never reset here.
    ''' </summary>
    Private Sub StartSaveTimer()
        If My.Settings.SaveReminderOn = True Then
            If TimerSaveReminder.Enabled = False And richEditControl.Modified Then
                SaveReminderTime = 0
                RepositoryItemProgressBar1.Minimum = 0
                ' The bar's range is in seconds. Example: a setting of 5 minutes gives Maximum
                ' 300, reached after 30 ten-second ticks.
                RepositoryItemProgressBar1.Maximum = My.Settings.SaveReminderTime * 60
                TimerSaveReminder.Interval = 10000  'ten seconds, non designer changes are not saved to source!
                TimerSaveReminder.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stops counting and shows an empty bar. Maximum is re-read so a changed setting takes effect.
    ''' </summary>
    Private Sub StopSaveTimer()
        TimerSaveReminder.Enabled = False
        SaveReminderTime = 0
        RepositoryItemProgressBar1.Minimum = 0
        RepositoryItemProgressBar1.Maximum = My.Settings.SaveReminderTime * 60
        BarEditItemProgressSave.EditValue = SaveReminderTime
    End Sub
    ''' <summary>
    ''' Each tick adds the 10 seconds of the timer interval. Example: with 5 minutes, the tick that
    ''' would reach 310 is clamped to 300 and the bar turns solid.
    ''' </summary>
    Private Sub TimerSaveReminder_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerSaveReminder.Tick
        SaveReminderTime = SaveReminderTime + 10
        If SaveReminderTime > (My.Settings.SaveReminderTime * 60) Then
            SaveReminderTime = My.Settings.SaveReminderTime * 60
            RepositoryItemProgressBar1.ProgressViewStyle = ProgressViewStyle.Solid
            RepositoryItemProgressBar1.EndColor = Color.Red
        Else
            RepositoryItemProgressBar1.ProgressViewStyle = ProgressViewStyle.Broken
            RepositoryItemProgressBar1.EndColor = Color.Red
        End If
        RepositoryItemProgressBar1.LookAndFeel.SetFlatStyle()
        BarEditItemProgressSave.EditValue = SaveReminderTime
    End Sub
#End Region

#Region "#NewCommand"

    ''' <summary>
    ''' Generates a name only for an untitled window. It bumps the shared FormLaunch.DocNumber so
    ''' each untitled document across windows gets its own number, as in "Document3.docx".
    ''' </summary>
    Private Sub SetDefaultName()
        If ThisInstanceFileName = "" Then
            FormLaunch.DocNumber += 1
            ThisInstanceFilePath = ""
            ' The order of these tests matters because InStr matches substrings: ".html" is tested
            ' before ".htm", and ".docx" before ".doc". Any other default format falls back to
            ' ".docx".
            If InStr(My.Settings.DefaultDocFormat, ".rtf") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".rtf"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".html") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".html"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".htm") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".htm"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".mht") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".mht"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".docx") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".docx"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".odt") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".odt"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".xml") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".xml"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".epub") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".epub"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".doc") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".doc"
            ElseIf InStr(My.Settings.DefaultDocFormat, ".txt") > 0 Then
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".txt"
            Else
                ThisInstanceFileName = "Document" & FormLaunch.DocNumber.ToString & ".docx"
            End If
        End If

        ' The title is refreshed on every call, also when the window already has a file name and
        ' nothing is generated.
        UpdateTitleBar()
    End Sub

    Private Sub bvNewCommand(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonNew.ItemClick
        ' The backstage menu is closed first, so it is not left open over the new window.
        ribbonControl.HideApplicationButtonContentControl()
        MyNewCommand()
    End Sub
    Private Sub ribbonNewCommand(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemNew.ItemClick
        MyNewCommand()
    End Sub

    ''' <summary>
    ''' Opens an empty document in a new Form1 and leaves this window as it is. FormLaunch.fname set
    ''' to "New" marks the request.
    ''' </summary>
    Private Sub MyNewCommand()
        FormLaunch.fname = "New"
        ' The new window sits 20 pixels down and to the right of a Normal window at the same size.
        ' From a maximized or minimized window it is set to Maximized.
        If Me.WindowState = FormWindowState.Normal Then
            FormLaunch.fstate = FormWindowState.Normal
            FormLaunch.ftop = Me.Top + 20
            FormLaunch.fleft = Me.Left + 20
            FormLaunch.fwidth = Me.Width
            FormLaunch.fheight = Me.Height
        Else
            FormLaunch.fstate = FormWindowState.Maximized
        End If

        ' The changed quick-access toolbar layout is saved before another window appears. If
        ' saving fails, the flag stays set, so the next attempt tries again.
        If FormLaunch.QuickAccessTBChanged = True Then
            Try
                ribbonControl.Toolbar.SaveLayoutToXml(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\QAToolBar.xml")
                FormLaunch.QuickAccessTBChanged = False
            Catch ex As Exception
            End Try
        End If

        ' Each new window is tagged with the next InstanceCount and kept in
        ' FormLaunch.Form1Instances.
        FormLaunch.InstanceCount += 1
        FormLaunch.Form1Instances.Add(New Form1)
        FormLaunch.Form1Instances(FormLaunch.Form1Instances.Count - 1).Tag = FormLaunch.InstanceCount
        FormLaunch.Form1Instances(FormLaunch.Form1Instances.Count - 1).Show()

    End Sub

#End Region

#Region "LoadCommand"

    Private Sub bvLoadCommand(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonOpen.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        MyLoadCommand()
    End Sub
    Private Sub ribbonLoadCommand(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemOpen.ItemClick
        MyLoadCommand()
    End Sub

    ''' <summary>
    ''' Shows the open dialog starting in the last used folder. It stores the chosen file's folder,
    ''' with its trailing backslash, as the new default, then hands the file to DoLoadCommand as a
    ''' normal open (not a copy).
    ''' </summary>
    Private Sub MyLoadCommand()
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Title = "Open"
        fileDialog.FileName = ""
        fileDialog.InitialDirectory = FormLaunch.DefaultLoadPath
        fileDialog.Filter = "Word 2007 Document|*.docx|Rich Text Format|*.rtf|Text Files|*.txt|HyperText Markup Language Format|*.htm;*.html|Web Archive, single file|*.mht|OpenDocument Text Document|*.odt|Microsoft Word Document|*.doc|Word XML Document|*.xml|Electronic Publication|*.epub|All Supported Files|*.docx;*.rtf;*.txt;*.htm;*.html;*.mht;*.odt;*.doc;*.xml;*.epub|All Files|*.*"
        ' FilterIndex counts from 1, so 10 selects "All Supported Files".
        fileDialog.FilterIndex = 10
        fileDialog.Multiselect = False
        If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The code takes paths apart at "\", so a "/" path from the dialog is given in that form.
            fileDialog.FileName = Replace(fileDialog.FileName, "/", "\")
            Dim splitstring As String() = Split(fileDialog.FileName, "\")
            ' The last "\" segment is cut off. Example: "C:\Docs\a.docx" leaves "C:\Docs\".
            FormLaunch.DefaultLoadPath = fileDialog.FileName.Substring(0, fileDialog.FileName.Length - splitstring(UBound(splitstring)).Length)
            DoLoadCommand(fileDialog.FileName, False)
        End If

    End Sub

    ''' <summary>
    ''' Works the same as MyLoadCommand, except the dialog starts in the given folder.
    ''' </summary>
    Private Sub FolderLoadCommand(ByVal foldername As String, ByVal opencopy As Boolean)
        Dim fileDialog As New OpenFileDialog()
        fileDialog.Title = "Open"
        fileDialog.FileName = ""
        fileDialog.InitialDirectory = foldername
        fileDialog.Filter = "Word 2007 Document|*.docx|Rich Text Format|*.rtf|Text Files|*.txt|HyperText Markup Language Format|*.htm;*.html|Web Archive, single file|*.mht|OpenDocument Text Document|*.odt|Microsoft Word Document|*.doc|Word XML Document|*.xml|Electronic Publication|*.epub|All Supported Files|*.docx;*.rtf;*.txt;*.htm;*.html;*.mht;*.odt;*.doc;*.xml;*.epub|All Files|*.*"
        fileDialog.FilterIndex = 10
        fileDialog.Multiselect = False
        If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The code takes paths apart at "\", so a "/" path from the dialog is given in that form.
            fileDialog.FileName = Replace(fileDialog.FileName, "/", "\")
            Dim splitstring As String() = Split(fileDialog.FileName, "\")
            FormLaunch.DefaultLoadPath = fileDialog.FileName.Substring(0, fileDialog.FileName.Length - splitstring(UBound(splitstring)).Length)
            DoLoadCommand(fileDialog.FileName, False)
        End If
    End Sub

    ''' <summary>
    ''' Opens a file into this window if it is still empty and unchanged; otherwise it passes the
    ''' request to a new Form1. opencopy decides whether the result counts as the file itself or as
    ''' an untitled copy.
    ''' </summary>
    Private Sub DoLoadCommand(ByVal openfilename As String, ByVal opencopy As Boolean)
        Dim mysig As New School
        ' If FormLaunch.UserNameCheck differs from what School.FileDecrypt returns for
        ' MachineNameCheck, End stops the whole process at once, before anything is loaded.
        If FormLaunch.UserNameCheck <> mysig.FileDecrypt(FormLaunch.MachineNameCheck) Then
            End
        End If

        Dim splitstring As String() = Split(openfilename, "\")
        FormLaunch.InsertNewMRUFiles(openfilename)
        ' Unlike DefaultLoadPath, the folder added to the recent list loses its trailing backslash
        ' through the extra -1. Example: "C:\Docs\a.docx" gives "C:\Docs".
        FormLaunch.InsertNewMRUFolders(openfilename.Substring(0, openfilename.Length - splitstring(UBound(splitstring)).Length - 1))

        ' A window with a loaded file, or with edits in an untitled one, is never overwritten.
        If DocumentLoaded Or richEditControl.Modified Then
            FormLaunch.fname = openfilename
            FormLaunch.fopencopy = opencopy
            If Me.WindowState = FormWindowState.Normal Then
                FormLaunch.fstate = FormWindowState.Normal
                FormLaunch.ftop = Me.Top + 20
                FormLaunch.fleft = Me.Left + 20
                FormLaunch.fwidth = Me.Width
                FormLaunch.fheight = Me.Height
            Else
                FormLaunch.fstate = FormWindowState.Maximized
            End If

            If FormLaunch.QuickAccessTBChanged = True Then
                Try
                    ribbonControl.Toolbar.SaveLayoutToXml(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\QAToolBar.xml")
                    FormLaunch.QuickAccessTBChanged = False
                Catch ex As Exception
                End Try
            End If

            FormLaunch.InstanceCount += 1
            FormLaunch.Form1Instances.Add(New Form1)
            FormLaunch.Form1Instances(FormLaunch.Form1Instances.Count - 1).Tag = FormLaunch.InstanceCount
            FormLaunch.Form1Instances(FormLaunch.Form1Instances.Count - 1).Show()

        Else
            Try
                ' Files ending in ".xml" are loaded as OpenXml by name. Every other file is left
                ' to the editor to detect from the file.
                If Strings.Right(openfilename, 4) = ".xml" Then
                    richEditControl.Document.LoadDocument(openfilename, DevExpress.XtraRichEdit.DocumentFormat.OpenXml)
                Else
                    richEditControl.LoadDocument(openfilename)
                End If
                Dim splitstring2 As String() = Split(openfilename, "\")
                ' The folder keeps its trailing backslash, and the name keeps its extension.
                ThisInstanceFilePath = openfilename.Substring(0, openfilename.Length - splitstring2(UBound(splitstring2)).Length)
                ThisInstanceFileName = splitstring2(UBound(splitstring2))
            Catch ex As Exception
                MessageBox.Show("Error opening file. " & ex.Message, "JalleTix", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On a failed load, the window is reset to a fresh untitled document, so it is not
                ' left with partial content.
                MyCreateNewDocument()
                Exit Sub
            End Try
            ' An opened copy drops the file's name and path, so it behaves like a new document
            ' that already has content.
            If Not opencopy Then
                MyInitLoadedFile()
            Else
                MyInitOpenCopy()
            End If
        End If

    End Sub

#End Region

#Region "SaveCommand"

    ''' <summary>
    ''' The backstage Save, the ribbon Save and the status-bar Save all run the same DoSaveCommand.
    ''' </summary>
    Private Sub bvSaveCommand(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvButtonSave.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        DoSaveCommand()
    End Sub

    Private Sub MySaveCommand(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSave.ItemClick
        DoSaveCommand()
    End Sub

    Private Sub BarButtonItemStatusBarSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemStatusBarSave.ItemClick
        DoSaveCommand()
    End Sub

#End Region

#Region "SaveAsCommand"

    Private Sub bvSaveAsCommand(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles bvSaveAs.ItemClick
        ribbonControl.HideApplicationButtonContentControl()
        DoSaveAsCommand()
    End Sub
    Private Sub MySaveAsCommand(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSaveAs.ItemClick
        DoSaveAsCommand()
    End Sub

#End Region

    ''' <summary>
    ''' Resets this window to an empty untitled document. DeleteBackupFile runs before the content
    ''' is replaced.
    ''' </summary>
    Private Sub MyCreateNewDocument()
        DeleteBackupFile()
        richEditControl.CreateNewDocument()
        ' Both are cleared first so that SetDefaultName generates a fresh "DocumentN" name.
        ThisInstanceFilePath = ""
        ThisInstanceFileName = ""
        SetDefaultName()
        InitStyles(True, My.Settings.DefaultStyleSet, My.Settings.DefaultTitleFont, My.Settings.DefaultBodyFont)
        ' Undo history is cleared after the style setup, so it cannot be undone back into the old
        ' document.
        richEditControl.ClearUndo()
        StopSaveTimer()
        StopBackupTimer()

        UpdateStatusInfo()

        Application.DoEvents()

        ' Modified is cleared only after InitStyles and the pending messages have run. As a
        ' result, changes made by that setup do not count as user edits and do not start the
        ' timers.
        richEditControl.Modified = False
        DocumentLoaded = False
        SavedBefore = False
        ' Save and Close stay off until the document changes or holds a file.
        BarButtonItemSave.Enabled = False
        BarButtonItemStatusBarSave.Enabled = False
        bvButtonSave.Enabled = False
        BarButtonItemClose.Enabled = False
        bvButtonClose.Enabled = False

        ribbonControl.SelectedPage = HomeRibbonPage1
    End Sub


    ''' <summary>
    ''' Finishes a normal open. SetDefaultName keeps the name set by DoLoadCommand and only
    ''' refreshes the title.
    ''' </summary>
    Private Sub MyInitLoadedFile()
        SetDefaultName()
        InitStyles(False, My.Settings.DefaultStyleSet, My.Settings.DefaultTitleFont, My.Settings.DefaultBodyFont)
        richEditControl.ClearUndo()
        UpdateStatusInfo()

        Application.DoEvents()

        DocumentLoaded = True
        ' SavedBefore is True because the document already has a file on disk.
        SavedBefore = True
        richEditControl.Modified = False
        BarButtonItemSave.Enabled = False
        BarButtonItemStatusBarSave.Enabled = False
        bvButtonSave.Enabled = False
        BarButtonItemClose.Enabled = True
        bvButtonClose.Enabled = True

        ribbonControl.SelectedPage = HomeRibbonPage1
        richEditControl.Focus()
    End Sub
    ''' <summary>
    ''' Finishes opening a copy. The window gets a generated untitled name but keeps the loaded
    ''' content.
    ''' </summary>
    Private Sub MyInitOpenCopy()
        ThisInstanceFilePath = ""
        ThisInstanceFileName = ""
        SetDefaultName()
        InitStyles(False, My.Settings.DefaultStyleSet, My.Settings.DefaultTitleFont, My.Settings.DefaultBodyFont)
        richEditControl.ClearUndo()
        UpdateStatusInfo()

        Application.DoEvents()

        DocumentLoaded = True
        ' DocumentLoaded is True, so the next open goes to a new window, while SavedBefore stays
        ' False as for a new document.
        SavedBefore = False
        richEditControl.Modified = False
        BarButtonItemSave.Enabled = False
        BarButtonItemStatusBarSave.Enabled = False
        bvButtonSave.Enabled = False
        BarButtonItemClose.Enabled = True
        bvButtonClose.Enabled = True

        ribbonControl.SelectedPage = HomeRibbonPage1
        richEditControl.Focus()
    End Sub


#Region "TimerBackup"

    ''' <summary>
    ''' Starts backups only when the timer is idle and the document has unsaved changes. The
    ''' interval is not set here.
    ''' </summary>
    Private Sub StartBackupTimer()
        If TimerBackup.Enabled = False And richEditControl.Modified Then
            TimerBackup.Enabled = True
        End If
    End Sub
    Private Sub StopBackupTimer()
        TimerBackup.Enabled = False
    End Sub
    ''' <summary>
    ''' Every tick runs DoBackupCommand until StopBackupTimer is called, for example by
    ''' MyCreateNewDocument.
    ''' </summary>
    Private Sub TimerBackup_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerBackup.Tick
        DoBackupCommand()   'Now back up the file
    End Sub

#End Region

End Class
