' Saves the rich edit control's document to its own file, through a Save As dialog, or as a
' numbered backup copy in FormLaunch.BackupPath, and restores the window's placement on load. The
' save format is picked from the file name's extension, or from the dialog's filter index in Save
' As. DoSaveCommand falls through to DoSaveAsCommand while SavedBefore is False. Both save
' routines, on success, stop the backup timer and delete the backup through DeleteBackupFile.
' ThisInstanceFilePath, ThisInstanceFileName and ThisInstanceBackupName are shared, and Save As
' rewrites the first two from the chosen path.
Imports System.IO

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents d As DevExpress.XtraBars.Ribbon.RibbonStatusBar

    ''' <summary>
    ''' Holds only a file name, with no folder; the folder is always FormLaunch.BackupPath. An empty
    ''' string means no backup name has been built yet, so the next backup builds one.
    ''' </summary>
    Dim ThisInstanceBackupName As String 'Back file name if it exists


    ''' <summary>
    ''' Writes the current document to a backup file whose name is built once per instance and then
    ''' reused, so later backups overwrite the same file until the name is cleared by a failed
    ''' backup or a deleted backup.
    ''' </summary>
    Private Sub DoBackupCommand()
        Dim TempFileName As String = ""
        Dim TempExt As String = ""
        Dim TempReturn As Integer
        ' The extension is split off here so that the backup number can be inserted between the
        ' base name and the extension.
        If ThisInstanceBackupName = "" Then ' backup name does not exist yet
            If Strings.Right(ThisInstanceFileName, 4) = ".rtf" Then
                TempExt = ".rtf"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".txt" Then
                TempExt = ".txt"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".htm" Then
                TempExt = ".htm"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 5) = ".html" Then
                TempExt = ".html"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 5)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".mht" Then
                TempExt = ".mht"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 5) = ".docx" Then
                TempExt = ".docx"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 5)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".odt" Then
                TempExt = ".odt"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".xml" Then
                TempExt = ".xml"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            ElseIf Strings.Right(ThisInstanceFileName, 5) = ".epub" Then
                TempExt = ".epub"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 5)
            ElseIf Strings.Right(ThisInstanceFileName, 4) = ".doc" Then
                TempExt = ".doc"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 4)
            Else
                TempExt = ".docx"
                TempFileName = Strings.Left(ThisInstanceFileName, Len(ThisInstanceFileName) - 5)
            End If
            ' Example: "Report.rtf" with BackupNo 7 gives "Report_DWbackup_7.rtf", and BackupNo is
            ' stored as 8, so the next instance to build a backup name gets 8.
            TempReturn = My.Settings.BackupNo
            ThisInstanceBackupName = TempFileName & "_DWbackup_" & TempReturn.ToString & TempExt
            TempReturn = TempReturn + 1
            My.Settings.BackupNo = TempReturn
        End If
        ' do backup for known file types
        If ThisInstanceBackupName = "" Then
            Exit Sub
        End If
        Try
            ' The format is chosen from the backup name's extension, which was copied from the
            ' document's own name above; the final Else passes Undefined.
            If Strings.Right(ThisInstanceBackupName, 4) = ".rtf" Then
                ' A "\" is inserted because the backup name carries no folder part.
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".txt" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.PlainText)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".htm" Or Strings.Right(ThisInstanceBackupName, 5) = ".html" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.Html)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".mht" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.Mht)
            ElseIf Strings.Right(ThisInstanceBackupName, 5) = ".docx" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.OpenXml)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".odt" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.OpenDocument)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".xml" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.WordML)
            ElseIf Strings.Right(ThisInstanceBackupName, 5) = ".epub" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.ePub)
            ElseIf Strings.Right(ThisInstanceBackupName, 4) = ".doc" Then
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.Doc)
            Else
                richEditControl.Document.SaveDocument(FormLaunch.BackupPath & "\" & ThisInstanceBackupName, DevExpress.XtraRichEdit.DocumentFormat.Undefined)
            End If
            ' The timer is stopped after every attempt, successful or not.
            StopBackupTimer()
        Catch ex As Exception
            StopBackupTimer()
            ' Clearing the name makes the next call build a fresh name with the next BackupNo,
            ' instead of retrying the same file.
            ThisInstanceBackupName = ""
        End Try
    End Sub

    ''' <summary>
    ''' Removes the backup file once the document has been saved. If no backup name has been built,
    ''' there is nothing to do.
    ''' </summary>
    Private Sub DeleteBackupFile()
        If ThisInstanceBackupName = "" Then
            Exit Sub
        End If
        ' FileInfo.Delete raises no error when the file does not exist, so a backup that was never
        ' written still has its name cleared.
        Dim BackupFile As New FileInfo(FormLaunch.BackupPath & "\" & ThisInstanceBackupName)
        Try
            BackupFile.Delete()
            ' The name is cleared only after a successful delete; if the delete throws, the name
            ' is kept and later backups reuse it.
            ThisInstanceBackupName = ""
        Catch ex As Exception
            ' ex does not need to be dealt with
        End Try
    End Sub

    ''' <summary>
    ''' Saves to the document's known path in a format chosen by its extension, or hands off to Save
    ''' As when the document has never been saved.
    ''' </summary>
    Private Sub DoSaveCommand()
        ' Despite its name, ErrorFound stays True on success and is set to False when the save
        ' throws.
        Dim ErrorFound As Boolean = True
        Dim MyS As New School

        ' If the two values differ, End terminates the whole program at once, with no save and no
        ' further prompts.
        If FormLaunch.UserNameCheck <> MyS.FileDecrypt(FormLaunch.MachineNameCheck) Then
            End
        End If

        If SavedBefore = False Then 'File has never been saved before, never been opened
            DoSaveAsCommand()
        Else 'All set to start saving now
            Try
                ' ThisInstanceFilePath is joined without a separator, so it must end in "\"; Save
                ' As stores it with that trailing "\".
                If Strings.Right(ThisInstanceFileName, 4) = ".rtf" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".txt" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.PlainText)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".htm" Or Strings.Right(ThisInstanceFileName, 5) = ".html" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.Html)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".mht" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.Mht)
                ElseIf Strings.Right(ThisInstanceFileName, 5) = ".docx" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.OpenXml)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".odt" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.OpenDocument)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".xml" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.WordML)
                ElseIf Strings.Right(ThisInstanceFileName, 5) = ".epub" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.ePub)
                ElseIf Strings.Right(ThisInstanceFileName, 4) = ".doc" Then
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.Doc)
                Else
                    richEditControl.Document.SaveDocument(ThisInstanceFilePath & ThisInstanceFileName, DevExpress.XtraRichEdit.DocumentFormat.Undefined)
                End If
                ' Once the write succeeds, the document is marked unmodified and all three save
                ' buttons are disabled until the next change.
                richEditControl.Modified = False
                BarButtonItemSave.Enabled = False
                BarButtonItemStatusBarSave.Enabled = False
                bvButtonSave.Enabled = False
                StopSaveTimer()
            Catch ex As Exception
                MessageBox.Show("Error saving file. " & ex.Message, "JalleTix", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On a failed save, the backup is kept, because the block below runs only on
                ' success.
                ErrorFound = False
            End Try
            If ErrorFound = True Then
                StopBackupTimer()
                DeleteBackupFile()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a target path and format, warns about lossy formats, saves, and then adopts the new
    ''' path and name as this instance's file.
    ''' </summary>
    Private Sub DoSaveAsCommand()
        Dim DialogResults As System.Windows.Forms.DialogResult
        ' Create the SaveFileDialog object.
        Dim SaveDialog = New SaveFileDialog()
        Dim ErrorFound As Boolean = True
        ' With no known path, the dialog opens in the last default folder; otherwise it opens in
        ' the document's own folder.
        If ThisInstanceFilePath = "" Then
            SaveDialog.FileName = ThisInstanceFileName
            SaveDialog.InitialDirectory = FormLaunch.DefaultLoadPath
        Else
            SaveDialog.FileName = ThisInstanceFileName
            SaveDialog.InitialDirectory = ThisInstanceFilePath
        End If
        SaveDialog.Title = "Save"
        ' The order of the entries here fixes the 1-based FilterIndex values tested below, for
        ' example 1 = docx, 3 = txt, 9 = epub.
        SaveDialog.Filter = "Word 2007 Document|*.docx|Rich Text Format|*.rtf|Text Files|*.txt|HyperText Markup Language Format|*.htm;*.html|Web Archive, single file|*.mht|OpenDocument Text Document|*.odt|Microsoft Word Document|*.doc|Word XML Document|*.xml|Electronic Publication|*.epub"
        ' Preselects the filter that matches the current extension, with Word 2007 (index 1) as
        ' the default.
        If Strings.Right(ThisInstanceFileName, 5) = ".docx" Then
            SaveDialog.FilterIndex = 1
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".rtf" Then
            SaveDialog.FilterIndex = 2
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".txt" Then
            SaveDialog.FilterIndex = 3
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".htm" Or Strings.Right(ThisInstanceFileName, 5) = ".html" Then
            SaveDialog.FilterIndex = 4
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".mht" Then
            SaveDialog.FilterIndex = 5
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".odt" Then
            SaveDialog.FilterIndex = 6
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".doc" Then
            SaveDialog.FilterIndex = 7
        ElseIf Strings.Right(ThisInstanceFileName, 4) = ".xml" Then
            SaveDialog.FilterIndex = 8
        ElseIf Strings.Right(ThisInstanceFileName, 5) = ".epub" Then
            SaveDialog.FilterIndex = 9
        Else
            SaveDialog.FilterIndex = 1
        End If
        ' Show Save dialog
        If (SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' The code takes paths apart at "\", so a "/" path from the dialog is given in that form.
            SaveDialog.FileName = Replace(SaveDialog.FileName, "/", "\")
            ' Indexes 3, 4, 5 and 9 are text, HTML, MHT and ePub, the formats that trigger the
            ' possible-loss warning.
            If (SaveDialog.FilterIndex = 3 Or SaveDialog.FilterIndex = 4 Or SaveDialog.FilterIndex = 5 Or SaveDialog.FilterIndex = 9) Then
                DialogResults = MessageBox.Show("The file format you have selected may not support all of the features in the document. Some information may be lost." & vbCrLf & vbCrLf & "Do you want to continue with the save?", _
                                                "Save Document", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                ' Both No and Cancel leave the method without saving.
                If DialogResults <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            'A Save As operation will be performed and we need to name it
            Try
                ' The format follows the selected filter, not the typed extension, so "a.rtf"
                ' saved with filter 1 is written as OpenXml.
                If (SaveDialog.FilterIndex = 1) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.OpenXml)
                ElseIf (SaveDialog.FilterIndex = 2) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
                ElseIf (SaveDialog.FilterIndex = 3) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.PlainText)
                ElseIf (SaveDialog.FilterIndex = 4) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.Html)
                ElseIf (SaveDialog.FilterIndex = 5) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.Mht)
                ElseIf (SaveDialog.FilterIndex = 6) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.OpenDocument)
                ElseIf (SaveDialog.FilterIndex = 7) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.Doc)
                ElseIf (SaveDialog.FilterIndex = 8) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.WordML)
                ElseIf (SaveDialog.FilterIndex = 9) Then
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.ePub)
                Else
                    richEditControl.Document.SaveDocument(SaveDialog.FileName, DevExpress.XtraRichEdit.DocumentFormat.Undefined)
                End If
                richEditControl.Modified = False
                ' Setting SavedBefore routes later Save commands through DoSaveCommand to this
                ' path.
                SavedBefore = True
                BarButtonItemSave.Enabled = False
                BarButtonItemStatusBarSave.Enabled = False
                bvButtonSave.Enabled = False
                StopSaveTimer()
                ' Example: "C:\Docs\a.rtf" splits with last part "a.rtf" (five characters), so the
                ' folder becomes "C:\Docs\" with its trailing "\", and the name becomes "a.rtf".
                Dim MySplit() As String = Split(SaveDialog.FileName, "\")
                'get new settings
                FormLaunch.DefaultLoadPath = SaveDialog.FileName.Substring(0, SaveDialog.FileName.Length - MySplit(UBound(MySplit)).Length)
                ThisInstanceFilePath = SaveDialog.FileName.Substring(0, SaveDialog.FileName.Length - MySplit(UBound(MySplit)).Length)
                ThisInstanceFileName = MySplit(UBound(MySplit))
                FormLaunch.InsertNewMRUFiles(SaveDialog.FileName)
                ' The extra -1 drops the trailing "\", so the recent-folders list receives
                ' "C:\Docs".
                FormLaunch.InsertNewMRUFolders(SaveDialog.FileName.Substring(0, SaveDialog.FileName.Length - MySplit(UBound(MySplit)).Length - 1))
                SetDefaultName()
            Catch ex As Exception
                MessageBox.Show("Error saving file. " & ex.Message, "JalleTix", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ErrorFound = False
            End Try
            ' Success removes the old backup, which still carries the previous file's name.
            If ErrorFound = True Then
                StopBackupTimer()
                DeleteBackupFile()
            End If
        Else ' saving is cancelled and nothing happens at all
            'nothing to do here
        End If
    End Sub

    ''' <summary>
    ''' Builds a capability set by copying each flag from the document's required export
    ''' capabilities, then tests it with Contains against that same required set. The result stays
    ''' in a local variable.
    ''' </summary>
    Private Sub CheckDocCapabilities(ByVal SaveFormat As String)
        ' Obtain a set of capabilities that a particular text document supports.
        Dim capabilities As DevExpress.XtraRichEdit.DocumentExportCapabilities
        capabilities = Me.richEditControl.Document.RequiredExportCapabilities
        Dim Format As DevExpress.XtraRichEdit.DocumentFormat = DevExpress.XtraRichEdit.DocumentFormat.PlainText
        Dim HasFeatures As Boolean
        ' Create a set of capabilities that are available for plain text.
        Dim textCapabilities As New DevExpress.XtraRichEdit.DocumentExportCapabilities()
        textCapabilities.CharacterFormatting = capabilities.CharacterFormatting
        textCapabilities.ParagraphFormatting = capabilities.ParagraphFormatting
        textCapabilities.Bookmarks = capabilities.Bookmarks
        textCapabilities.Footers = capabilities.Footers
        textCapabilities.Headers = capabilities.Headers
        textCapabilities.Hyperlinks = capabilities.Hyperlinks
        textCapabilities.InlineObjects = capabilities.InlineObjects
        textCapabilities.InlinePictures = capabilities.InlinePictures
        textCapabilities.Sections = capabilities.Sections
        textCapabilities.Styles = capabilities.Styles
        If (textCapabilities.Contains(Me.richEditControl.Document.RequiredExportCapabilities)) Then
            HasFeatures = True
        Else
            HasFeatures = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the window state kept in FormLaunch. For Normal, it restores the stored bounds, or
    ''' centres the form on the primary screen when none are stored.
    ''' </summary>
    Private Sub InitOnLoad()
        If FormLaunch.fstate = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        ElseIf FormLaunch.fstate = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Minimized
        Else
            Me.WindowState = FormWindowState.Normal
            ' All four values at zero is taken to mean that no bounds are stored.
            If FormLaunch.ftop = 0 And FormLaunch.fleft = 0 And FormLaunch.fwidth = 0 And FormLaunch.fheight = 0 Then
                Me.WindowState = FormWindowState.Normal
                Dim fx As Integer = Screen.PrimaryScreen.Bounds.Width
                Dim fy As Integer = Screen.PrimaryScreen.Bounds.Height
                Dim deltax As Integer = fx - Me.Width
                Dim deltay As Integer = fy - Me.Height
                ' Example: on a 1920x1080 screen, a 1000x700 form gets deltas 920 and 380, so it
                ' is placed at (460, 190). CInt rounds halves to even, so 921 / 2 gives 460.
                Me.Location = New System.Drawing.Point(CInt(deltax / 2), CInt(deltay / 2))
            Else
                ' The stored values are applied as they are, with no check against the current
                ' screen size.
                Me.Location = New System.Drawing.Point(FormLaunch.fleft, FormLaunch.ftop)
                Me.Size = New System.Drawing.Size(FormLaunch.fwidth, FormLaunch.fheight)
            End If
        End If
    End Sub


End Class
