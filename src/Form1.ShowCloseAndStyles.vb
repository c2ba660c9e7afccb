' Sets up a rich-text editor window when it is shown and tears it down when it closes, and handles
' the ribbon's style commands. InitOnShow restores the Quick Access Toolbar and builds the spell
' checker's dictionaries and options from user settings. It then either loads the file named in
' FormLaunch.fname or starts a new untitled document. MyCloseDocument and Form1_FormClosing both
' prompt to save a modified document and treat a document that is still modified after
' DoSaveCommand as a failed or cancelled save. When the last window in FormLaunch.Form1Instances
' closes, shared state and window placement are written to My.Settings and FormLaunch is closed.
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO
Imports System.Speech
Imports System.Speech.Recognition
Imports System.Speech.Synthesis
Imports System.Globalization
Imports System.Threading.Thread
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.UI
Imports DevExpress.XtraSpellChecker
Imports System.Net.Mail
Imports DevExpress.Office.Utils

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Configured in InitOnShow: its dictionary list is cleared and rebuilt, and its ignore options
    ''' are copied from My.Settings.
    ''' </summary>
    Private WithEvents spellChecker As DevExpress.XtraSpellChecker.SpellChecker
    Friend WithEvents GalleryChangeStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem

#Region " Intialization/Termination "
    ''' <summary>
    ''' Disposed in Form1_FormClosing together with the recognizer and PopupPhrases.
    ''' </summary>
    Dim synth As New SpeechSynthesizer
    Dim ConfidenceLevel As Double
    ''' <summary>
    ''' Together with SupportedCulture, decides whether Form1_FormClosing cancels and disposes the
    ''' speech recognizer.
    ''' </summary>
    Friend SupportedOS As Boolean
    Friend SupportedCulture As Boolean
    Private Sub InitOnShow()

        'Quick Access Tool Bar Location
        Try

            ' All three steps share one Try, so if the saved layout cannot be read, the toolbar
            ' location and the changed flag are left as they are.
            ribbonControl.Toolbar.RestoreLayoutFromXml(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\QAToolBar.xml")
            ribbonControl.ToolbarLocation = FormLaunch.QuickAccessTBLocation
            ' Restoring the layout counts as no change, so Form1_FormClosing will not write the
            ' layout back unless something else sets the flag.
            FormLaunch.QuickAccessTBChanged = False
        Catch ex As Exception

        End Try

        'Initialize Dictionaries
        With spellChecker
            ' The list is cleared first so that the Hunspell dictionary and the custom dictionary
            ' are its only entries.
            .Dictionaries.Clear()
            ' With no Catch, an error while creating this dictionary propagates out of InitOnShow
            ' and skips the rest of the setup.
            Try
                Dim en_US_Hunspell As New HunspellDictionary
                en_US_Hunspell.DictionaryPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\Dictionaries\en_US.dic"
                en_US_Hunspell.GrammarPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\Dictionaries\en_US.aff"
                en_US_Hunspell.Culture = New Globalization.CultureInfo("en-US")
                .Dictionaries.Add(en_US_Hunspell)
            Finally
            End Try

            Try
                Dim MyCustomDictionary As New DevExpress.XtraSpellChecker.SpellCheckerCustomDictionary  ' Creates an instance of a custom dictionary
                MyCustomDictionary.DictionaryPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\Dictionaries\CustomEnglish.dic"    ' Specifies the path to the CustomEnglish.dic
                MyCustomDictionary.AlphabetPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\Dictionaries\EnglishAlphabet.txt"    ' Specifies the path to the EnglishAlphabet.txt
                MyCustomDictionary.Culture = New Globalization.CultureInfo("en-US")  ' Sets the culture of the dictionary to English (US)
                .Dictionaries.Add(MyCustomDictionary) ' Adds the dictionary to the dictionary collection
            Finally
            End Try
            ' Each ignore option follows its own user setting, so the spell checker behaves the
            ' same in every window.
            .OptionsSpelling.IgnoreEmails = My.Settings.SpellIgnoreEmails
            .OptionsSpelling.IgnoreMixedCaseWords = My.Settings.SpellIgnoreMixedCaseWords
            .OptionsSpelling.IgnoreRepeatedWords = My.Settings.SpellIgnoreRepeatedWords
            .OptionsSpelling.IgnoreUpperCaseWords = My.Settings.SpellIgnoreUpperCaseWords
            .OptionsSpelling.IgnoreUrls = My.Settings.SpellIgnoreURLs
            .OptionsSpelling.IgnoreWordsWithNumbers = My.Settings.SpellIgnoreWordsWithNumbers
        End With

        ' The check item and the toggle button mirror the same setting, so both start in the same
        ' state.
        BarCheckItemSpellCheckAsYouType.Checked = My.Settings.SpellCheckAsYouType
        BarButtonItemCheckType.Down = My.Settings.SpellCheckAsYouType

        'Set Autocorrect options
        SetAutoCorrectOptions()

        'Set Confidence Level
        BarEditItemConfidenceLevel.EditValue = My.Settings.ConfidenceLevel

        'Load File if opened from recent file list or passed in
        If FormLaunch.fname <> "New" Then
            ' The full path is split on backslashes so the last part is the file name and the rest
            ' is the folder.
            Dim FileNameParts() As String = Split(FormLaunch.fname, "\")
            ' The folder keeps its trailing backslash, e.g. "C:\Docs\a.rtf" has last part "a.rtf"
            ' of length 5, leaving the first 8 characters "C:\Docs\".
            ThisInstanceFilePath = FormLaunch.fname.Substring(0, FormLaunch.fname.Length - FileNameParts(UBound(FileNameParts)).Length)
            ThisInstanceFileName = FileNameParts(UBound(FileNameParts))
            Try
                ' Files ending in ".xml" are loaded explicitly as OpenXml; any other file goes
                ' through LoadDocument, which decides the format itself.
                If Microsoft.VisualBasic.Right(FormLaunch.fname, 4) = ".xml" Then
                    richEditControl.Document.LoadDocument(FormLaunch.fname, DocumentFormat.OpenXml)
                Else
                    richEditControl.LoadDocument(FormLaunch.fname)
                End If
            Catch ex As Exception
                Dim ics As MessageBoxIcon = MessageBoxIcon.Error
                MessageBox.Show("Error opening file. " & ex.Message, "JalleTix", MessageBoxButtons.OK, ics)
                ' After a failed load the window falls back to a blank document, and Exit Sub
                ' skips the loaded-file and open-copy setup below.
                MyCreateNewDocument()
                Exit Sub
            End Try

            'Setup file and init other stuff if opening saved file else setup for new doc
            If FormLaunch.fopencopy = False Then
                MyInitLoadedFile()
            Else
                MyInitOpenCopy()
            End If
        Else
            'Create New untitled document
            MyCreateNewDocument()
        End If

    End Sub

    Private Sub bvCloseDocument(sender As Object, e As BackstageViewItemEventArgs) Handles bvButtonClose.ItemClick
        ' The backstage view is hidden first so the editor is visible when the save prompt
        ' appears.
        ribbonControl.HideApplicationButtonContentControl()
        MyCloseDocument()
    End Sub

    Private Sub ribbonCloseDocument(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemClose.ItemClick
        MyCloseDocument()
    End Sub

    ''' <summary>
    ''' Yes saves and starts a new document only if the save cleared Modified. No discards the
    ''' changes. Cancel leaves the document open as it is.
    ''' </summary>
    Private Sub MyCloseDocument()
        Dim DlgResult As DialogResult

        If richEditControl.Modified Then
            DlgResult = MessageBox.Show("Do you want to save the changes you made to """ & ThisInstanceFileName & """?", "Save Document", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If DlgResult = DialogResult.No Then
                MyCreateNewDocument()
            ElseIf DlgResult = DialogResult.Yes Then
                DoSaveCommand()
                ' Modified is still set when the save was cancelled or failed, so the current
                ' document is kept.
                If Not richEditControl.Modified Then
                    MyCreateNewDocument()
                End If
            End If
        Else
            MyCreateNewDocument()
        End If

    End Sub

    Private Sub bvButtonExit_ItemClick(sender As Object, e As BackstageViewItemEventArgs) Handles bvButtonExit.ItemClick
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim DlgResult As DialogResult
        ' Cancel, or a Yes whose save leaves the document modified, cancels the close and skips
        ' all cleanup below; No closes without saving.
        If richEditControl.Modified Then
            DlgResult = MessageBox.Show("Do you want to save the changes you made to """ & ThisInstanceFileName & """?", "Save Document", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If DlgResult = DialogResult.Yes Then
                DoSaveCommand()  ' Handles the event
                If richEditControl.Modified Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf DlgResult = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        'Clean Up
        DeleteBackupFile()
        ' The recognizer is only cancelled and disposed when both support flags are set.
        If SupportedOS And SupportedCulture Then
            recognizer.RecognizeAsyncCancel()
            ' Pending window messages are processed between cancelling asynchronous recognition
            ' and disposing the recognizer.
            Application.DoEvents()
            recognizer.Dispose()
        End If
        synth.Dispose()
        PopupPhrases.Dispose()
        SaveBlockList()

        ' The layout is written only when the flag was set after InitOnShow cleared it; write
        ' errors are ignored and leave the flag set.
        If FormLaunch.QuickAccessTBChanged = True Then
            'Save Quick Access Toolbar Location
            Try
                ribbonControl.Toolbar.SaveLayoutToXml(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\QAToolBar.xml")
                FormLaunch.QuickAccessTBChanged = False
            Catch ex As Exception

            End Try
        End If

        'Remove This Instance From Form1Instances Collection
        For i = FormLaunch.Form1Instances.Count - 1 To 0 Step -1
            ' Instances are matched by Tag; only the first match from the end is removed, then the
            ' loop stops.
            If Me.Tag = FormLaunch.Form1Instances(i).Tag Then
                FormLaunch.Form1Instances.RemoveAt(i)
                Exit For
            End If
        Next

        ' Only the last open window saves the shared recent-file and recent-folder lists and the
        ' window placement, then closes FormLaunch.
        If FormLaunch.Form1Instances.Count = 0 Then 'Last instance closing
            FormLaunch.SaveRecentFiles()
            FormLaunch.SaveRecentFolders()
            If Me.WindowState = FormWindowState.Maximized Then
                My.Settings.FormMainWindowState = FormWindowState.Maximized
            ElseIf Me.WindowState = FormWindowState.Minimized Then
                My.Settings.FormMainWindowState = FormWindowState.Minimized
            Else
                ' Position and size are stored only in the Normal state; a maximized or minimized
                ' window keeps the bounds stored earlier.
                My.Settings.FormMainWindowState = FormWindowState.Normal
                My.Settings.FormMainTop = Me.Top
                My.Settings.FormMainLeft = Me.Left
                My.Settings.FormMainWidth = Me.Width
                My.Settings.FormMainHeight = Me.Height
            End If

            My.Settings.DefaultSkin = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName.ToString
            FormLaunch.Close()
        End If

    End Sub
#End Region

#Region " Ribbon - Home - Styles "
    Private Sub GalleryDropDownStyles_BeforePopup(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GalleryDropDownStyles.BeforePopup
        ' The gallery is copied from the ribbon's style gallery each time it opens, so it shows
        ' the document's current styles in five columns with their names.
        GalleryDropDownStyles.Gallery.Assign(GalleryChangeStyleItem1.Gallery)
        GalleryDropDownStyles.Gallery.ColumnCount = 5
        GalleryDropDownStyles.Gallery.ShowItemText = True
        GalleryDropDownStyles.Gallery.Appearance.ItemDescriptionAppearance.Normal.Options.UseImage = False

    End Sub

    Private Sub BarButtonItemClearStyle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemClearStyle.ItemClick
        Dim cmd As Commands.ClearFormattingCommand = New Commands.ClearFormattingCommand(Me.richEditControl)
        cmd.Execute()

    End Sub

    Private Sub BarButtonItemEditStyle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemEditStyle.ItemClick
        Dim cmd As New Commands.ShowEditStyleFormCommand(Me.richEditControl)
        cmd.Execute()

    End Sub

    Private Sub BarButtonItemNewStyle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItemNewStyle.ItemClick
        Dim ThisCharacterStyle As CharacterStyle
        Dim ThisParagrapStyle As ParagraphStyle

        'Get existing styles and add to list
        FormLaunch.StyleNames.Clear()
        For Each ThisCharacterStyle In richEditControl.Document.CharacterStyles
            FormLaunch.StyleNames.Add(ThisCharacterStyle.Name)
        Next
        For Each ThisParagrapStyle In richEditControl.Document.ParagraphStyles
            FormLaunch.StyleNames.Add(ThisParagrapStyle.Name)
        Next

        'Add preset headers that aren't default in word that the system can handle
        'Paragraph Styles
        FormLaunch.StyleNames.Add("heading 6")
        FormLaunch.StyleNames.Add("heading 7")
        FormLaunch.StyleNames.Add("heading 8")
        FormLaunch.StyleNames.Add("heading 9")
        'Character Styles
        FormLaunch.StyleNames.Add("heading 6 char")
        FormLaunch.StyleNames.Add("heading 7 char")
        FormLaunch.StyleNames.Add("heading 8 char")
        FormLaunch.StyleNames.Add("heading 9 char")

        'Get new style from user
        FormNewStyle.ShowDialog()

        'Get New style by name from StyleNames
        Dim NewStyle As CharacterStyle
        Dim NewParagraphStyle As ParagraphStyle

        ' CancelOK set to True continues; otherwise nothing is created and the edit-style dialog
        ' is not shown.
        If FormNewStyle.CancelOK = True Then
            If FormNewStyle.ComboBoxEditType.SelectedIndex = 0 Then 'Character Style
                ' The typed name is trimmed, so "  Quote " becomes "Quote". An existing style of
                ' that name is reused, and a new one is created only when Item returns Nothing.
                NewStyle = richEditControl.Document.CharacterStyles.Item(Trim(FormNewStyle.TextEditName.Text.ToString))
                If NewStyle Is Nothing Then
                    NewStyle = richEditControl.Document.CharacterStyles.CreateNew
                    NewStyle.Name = Trim(FormNewStyle.TextEditName.Text.ToString)
                    ' New character styles inherit from "Default Paragraph Font", and new
                    ' paragraph styles inherit from "Normal".
                    NewStyle.Parent = richEditControl.Document.CharacterStyles.Item("Default Paragraph Font")
                    richEditControl.Document.CharacterStyles.Add(NewStyle)
                End If
            ElseIf FormNewStyle.ComboBoxEditType.SelectedIndex = 1 Then 'Paragraph Style
                NewParagraphStyle = richEditControl.Document.ParagraphStyles.Item(Trim(FormNewStyle.TextEditName.Text.ToString))
                If NewParagraphStyle Is Nothing Then
                    NewParagraphStyle = richEditControl.Document.ParagraphStyles.CreateNew
                    NewParagraphStyle.Name = Trim(FormNewStyle.TextEditName.Text.ToString)
                    NewParagraphStyle.Parent = richEditControl.Document.ParagraphStyles.Item("Normal")
                    richEditControl.Document.ParagraphStyles.Add(NewParagraphStyle)
                End If
            Else    'Linked Character and Paragraph Style
                ' A linked style is a paragraph style named as typed plus a character style with "
                ' char" appended, e.g. "Quote" and "Quote char".
                Dim NewCharacterStyle As CharacterStyle
                NewParagraphStyle = richEditControl.Document.ParagraphStyles.Item(Trim(FormNewStyle.TextEditName.Text.ToString))
                NewCharacterStyle = richEditControl.Document.CharacterStyles.Item(Trim(FormNewStyle.TextEditName.Text.ToString) & " char")

                ' Both styles are created only if neither exists; if either exists, nothing is
                ' created and the edit dialog still opens.
                If NewParagraphStyle Is Nothing AndAlso NewCharacterStyle Is Nothing Then
                    NewCharacterStyle = richEditControl.Document.CharacterStyles.CreateNew
                    NewCharacterStyle.Name = Trim(FormNewStyle.TextEditName.Text.ToString) & " char"
                    richEditControl.Document.CharacterStyles.Add(NewCharacterStyle)

                    NewParagraphStyle = richEditControl.Document.ParagraphStyles.CreateNew
                    ' The character style is added before the paragraph style that links to it; no
                    ' Parent is set on it, unlike the plain character-style case.
                    NewParagraphStyle.LinkedStyle = NewCharacterStyle
                    NewParagraphStyle.Name = Trim(FormNewStyle.TextEditName.Text.ToString)
                    NewParagraphStyle.Parent = richEditControl.Document.ParagraphStyles.Item("Normal")
                    richEditControl.Document.ParagraphStyles.Add(NewParagraphStyle)
                End If
            End If

            ' Pending window messages are processed after the style changes and before the
            ' edit-style dialog opens.
            Application.DoEvents()

            Dim cmddlg As New Commands.ShowEditStyleFormCommand(Me.richEditControl)
            cmddlg.Execute()
        End If
    End Sub

#End Region

#Region " Ribbon - Home Spell Checker - Spell Check - Features "



#End Region

End Class
