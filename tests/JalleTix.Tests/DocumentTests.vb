' The document jobs (new, open, save, print, backups, recent files and places) through Form1's own
' handlers. Open dialogs are passed by the path that follows them (DoLoadCommand); Save As has none,
' so its dialog is answered.
Public Class DocumentTests
    Implements IDisposable

    ' Paths as the program holds them: taken apart at "\" (MONO_IOMAP maps them back).
    Private ReadOnly folder As String = Replace(Path.Combine(Path.GetTempPath(), "jtx-docs-" & Guid.NewGuid.ToString("N")), "/", "\")
    Private ReadOnly windowsBefore As List(Of Form1)
    Private ReadOnly filesBefore, foldersBefore As ArrayList
    Private ReadOnly loadPathBefore As String
    Private ReadOnly ed As Form1 = UI.Editor

    ''' <summary>
    ''' Each test gets a new instance, so the constructor runs before every test and snapshots the
    ''' launcher's shared state for Dispose to compare against and put back.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
        ' ToList and Clone take copies on the UI thread, so windows or entries a test adds later
        ' do not show up in the snapshot.
        windowsBefore = UI.Run(Function() UI.Launch.Form1Instances.ToList)
        filesBefore = UI.Run(Function() CType(UI.Launch.MRUFiles.Clone, ArrayList))
        foldersBefore = UI.Run(Function() CType(UI.Launch.MRUFolders.Clone, ArrayList))
        loadPathBefore = UI.Run(Function() UI.Launch.DefaultLoadPath)
    End Sub

    ' Closes the windows a test opened (dropping their edits) and puts the shared lists back.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   ' ToList copies the window list first, so the loop does not enumerate a
                   ' collection that closing windows may change.
                   For Each f In UI.Launch.Form1Instances.Except(windowsBefore).ToList
                       ' With Modified false the close does not stop on an unsaved-changes prompt,
                       ' which would otherwise wait for an answer no test gives.
                       UI.RichEdit(f).Modified = False
                       f.Close()
                   Next
                   ' The lists are cleared and refilled in place rather than replaced, so anything
                   ' holding these list objects sees the restored entries.
                   UI.Launch.MRUFiles.Clear()
                   UI.Launch.MRUFiles.AddRange(filesBefore)
                   UI.Launch.MRUFolders.Clear()
                   UI.Launch.MRUFolders.AddRange(foldersBefore)
                   UI.Launch.DefaultLoadPath = loadPathBefore
               End Sub)
        ' This runs after the windows are closed, and the True flag removes the files the test
        ' made along with the folder.
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The settings object is shared by all tests, so tests that change a value save it first and
    ''' put it back in a Finally block.
    ''' </summary>
    Private Shared ReadOnly Property Settings As JalleTix.My.MySettings
        Get
            Return JalleTix.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Builds the path with "\" to match the folder's form. A name ending in ".rtf" gets its text
    ''' wrapped in a minimal RTF document with one font and a closing paragraph mark; any other name
    ''' gets the text as is. Make("a.rtf", "Alpha text.") returns the folder path &amp; "\a.rtf".
    ''' </summary>
    Private Function Make(ByVal name As String, ByVal text As String) As String
        Dim file = folder & "\" & name
        IO.File.WriteAllText(file, If(name.EndsWith(".rtf"), "{\rtf1\ansi\deff0{\fonttbl{\f0 Calibri;}}\f0 " & text & "\par}", text))
        Return file
    End Function

    ''' <summary>Clicks New on the first window and hands back the window it opened.</summary>
    Private Function NewWindow() As Form1
        ' The click goes to the first editor, and the new window is taken as the last entry of
        ' Form1Instances.
        Dim f = UI.Run(Function()
                           ed.BarButtonItemNew.PerformClick()
                           Return UI.Launch.Form1Instances.Last
                       End Function)
        ' The pump runs after the UI call has returned, giving the new window time to finish
        ' showing before a test inspects it.
        UI.Pump(200)
        Return f
    End Function

    ''' <summary>
    ''' Loads the file through DoLoadCommand without an Open dialog. The window is new and unused,
    ''' so, as OpenLoadsIntoAnUnusedWindowElseIntoANewOne shows, the file lands in that window
    ''' rather than in another one.
    ''' </summary>
    Private Function Opened(ByVal file As String) As Form1
        Dim f = NewWindow()
        UI.Call(f, "DoLoadCommand", file, False)
        Return f
    End Function

    ''' <summary>
    ''' Inserting at the end of the document's range counts as an edit: the tests then expect
    ''' Modified, an enabled Save button and a running backup timer.
    ''' </summary>
    Private Shared Sub Type(ByVal f As Form1, ByVal text As String)
        UI.Run(Sub() UI.RichEdit(f).Document.InsertText(UI.RichEdit(f).Document.Range.End, text))
    End Sub

    ''' <summary>
    ''' Trim drops the trailing paragraph breaks a loaded RTF or text file leaves, so tests can
    ''' compare the bare sentence.
    ''' </summary>
    Private Shared Function TextOf(ByVal f As Form1) As String
        Return UI.Run(Function() UI.RichEdit(f).Text.Trim)
    End Function

    ''' <summary>
    ''' The caption takes the form "name - JalleTix", which tests use to tell which document a
    ''' window holds.
    ''' </summary>
    Private Shared Function Title(ByVal f As Form1) As String
        Return UI.Run(Function() f.Text)
    End Function

    ''' <summary>Answers the next dialog of Mono's own (a form type a test cannot name) once it has stood a
    ''' second with no message box over it: a file dialog gets this name and type (1-based, as FilterIndex)
    ''' and its Save/Open button; another dialog closes. The task tells whether a dialog came.</summary>
    Private Shared Function AnswerDialog(ByVal name As String, Optional ByVal type As Integer = 1, Optional ByVal formType As String = "DialogForm") As Threading.Tasks.Task(Of Boolean)
        ' A pool thread does the polling because the click that opens a modal dialog does not
        ' return until the dialog closes. Callers therefore start this task before the click and
        ' read Result after it.
        Return Threading.Tasks.Task.Run(
            Function()
                Dim seen As Date = Nothing
                ' 300 tries of 100 ms give about 30 seconds before the task gives up and returns
                ' False.
                For i = 1 To 300
                    Threading.Thread.Sleep(100)
                    If UI.Run(Function()
                                  Dim open = Application.OpenForms.Cast(Of Form).ToList
                                  Dim form = open.FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name = formType)
                                  ' While a message box is open the poll only waits; UI.Answer is
                                  ' left to deal with the message box.
                                  If form Is Nothing OrElse open.Any(Function(x) x.GetType.Name = "MessageBoxForm") Then Return False
                                  ' seen is set the first time a dialog is found and is never
                                  ' cleared, so the one-second wait counts from that first sight.
                                  If seen = Nothing Then seen = Now
                                  If Now < seen.AddSeconds(1) Then Return False
                                  ' Only a DialogForm has its owner read. For any other form type,
                                  ' dialog stays Nothing and the form is simply closed.
                                  Dim dialog = If(formType = "DialogForm", UI.Field(form, "owner"), Nothing)
                                  If TypeOf dialog Is FileDialog AndAlso name IsNot Nothing Then
                                      ' type is 1-based and SelectedIndex is 0-based, so type 2
                                      ' selects index 1. In the Save As test, 2 gives an .rtf file
                                      ' and 3 gives a .txt file.
                                      CType(UI.Field(dialog, "fileTypeComboBox"), ComboBox).SelectedIndex = type - 1
                                      ' The name is given without an extension. The test expects
                                      ' "/c" with type 2 to end up as c.rtf.
                                      CType(UI.Field(dialog, "fileNameComboBox"), ComboBox).Text = name
                                      CType(UI.Field(dialog, "openSaveButton"), Button).PerformClick()
                                  Else
                                      form.Close()
                                  End If
                                  Return True
                              End Function) Then Return True
                Next
                Return False
            End Function)
    End Function

    <Fact>
    Public Sub NewOpensAnUntitledWindowWithTheDefaultStyleSet()
        Dim f = NewWindow()
        UI.Run(Sub()
                   Assert.True(f.Visible)
                   Assert.Equal("Document" & UI.Launch.DocNumber & ".docx - JalleTix", f.Text)
                   ' The expected offset of 20,20 from the first editor is checked only while that
                   ' editor is in Normal state, because its Left and Top mean something else when
                   ' it is maximised or minimised.
                   If ed.WindowState = FormWindowState.Normal Then Assert.Equal(New Drawing.Point(ed.Left + 20, ed.Top + 20), f.Location)
                   Dim normal = UI.RichEdit(f).Document.ParagraphStyles("Normal")
                   Assert.Equal(Settings.DefaultBodyFont, normal.FontName)
                   Assert.NotNull(UI.RichEdit(f).Document.ParagraphStyles("Heading 1"))
                   ' A fresh document must start clean: not modified, nothing to undo, and Save
                   ' and Close disabled until there is something to act on.
                   Assert.False(UI.RichEdit(f).Modified)
                   Assert.False(UI.RichEdit(f).CanUndo)
                   Assert.False(f.BarButtonItemSave.Enabled)
                   Assert.False(f.bvButtonClose.Enabled)
               End Sub)
        ' the backstage New does the same
        Dim count = UI.Run(Function() UI.Launch.Form1Instances.Count)
        UI.Run(Sub() f.bvButtonNew.PerformClick())
        UI.Pump(200)
        Assert.Equal(count + 1, UI.Run(Function() UI.Launch.Form1Instances.Count))
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub OpenLoadsIntoAnUnusedWindowElseIntoANewOne()
        Dim a = Make("a.rtf", "Alpha text."), b = Make("b.txt", "Beta text.")
        Dim f = Opened(a)
        Dim count = UI.Run(Function() UI.Launch.Form1Instances.Count)
        Assert.Equal("a.rtf - JalleTix", Title(f))
        Assert.Equal("Alpha text.", TextOf(f))
        UI.Run(Sub()
                   ' Recent entries are strings of the form "path,pin flag". The newest entry is
                   ' the last one, and opening a file adds both the file and its folder.
                   Assert.Equal(a & ",False", UI.Launch.MRUFiles(UI.Launch.MRUFiles.Count - 1))
                   Assert.Equal(folder & ",False", UI.Launch.MRUFolders(UI.Launch.MRUFolders.Count - 1))
                   Assert.False(f.BarButtonItemSave.Enabled)
                   Assert.True(f.bvButtonClose.Enabled)
               End Sub)
        ' this window holds a document now: the next file opens in a new window
        UI.Call(f, "DoLoadCommand", b, False)
        UI.Pump(200)
        Dim g = UI.Run(Function() UI.Launch.Form1Instances.Last)
        Assert.Equal(count + 1, UI.Run(Function() UI.Launch.Form1Instances.Count))
        Assert.Equal("b.txt - JalleTix", Title(g))
        Assert.Equal("Beta text.", TextOf(g))
        Assert.Equal("Alpha text.", TextOf(f))
        ' a file that can't be read leaves an untitled document, which a plain Save must not write
        Dim h = NewWindow()
        UI.Messages.Clear()
        ' The file does not exist, so the load fails. The error message box text is collected in
        ' UI.Messages, and the window keeps its untitled name.
        UI.Call(h, "DoLoadCommand", folder & "\missing.rtf", False)
        Assert.Contains(UI.Messages, Function(m) m.StartsWith("JalleTix: Error opening file."))
        Assert.StartsWith("Document", Title(h))
        ' SavedBefore staying False is what sends a later plain Save to Save As instead of to a
        ' path.
        Assert.False(CBool(UI.Field(h, "SavedBefore")))
    End Sub

    <Fact>
    Public Sub DroppingADocumentOpensItAndOtherFilesAreLeftToTheEditor()
        Dim b = Make("b.txt", "Dropped text.")
        Dim f = NewWindow()
        ' The drop helper builds FileDrop data holding one path. It lets DragEnter choose the
        ' effect, passes that effect on to DragDrop as a real drag would, and returns it.
        Dim drop = Function(file As String)
                       Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
                       Dim enter As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                       UI.Call(f, "richEditControl_DragEnter", UI.RichEdit(f), enter)
                       UI.Call(f, "richEditControl_DragDrop", UI.RichEdit(f), New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, enter.Effect))
                       Return enter.Effect
                   End Function
        ' A picture file is refused with None and the window keeps its untitled caption.
        Assert.Equal(DragDropEffects.None, drop(Replace(folder, "\", "/") & "/picture.png"))
        Assert.StartsWith("Document", Title(f))
        ' a drop hands over the path as the system gives it ("/" here)
        Assert.Equal(DragDropEffects.Copy, drop(Replace(b, "\", "/")))
        Assert.Equal("b.txt - JalleTix", Title(f))
        Assert.Equal("Dropped text.", TextOf(f))
        ' The load path is stored with back slashes and a trailing "\", even though the dropped
        ' path used "/".
        Assert.Equal(folder & "\", UI.Run(Function() UI.Launch.DefaultLoadPath))
        ' The editor's own Drop option stays Enabled, so drops this handler refuses still reach
        ' the editor.
        Assert.Equal(DevExpress.XtraRichEdit.DocumentCapability.Enabled, UI.Run(Function() UI.RichEdit(f).Options.Behavior.Drop))
    End Sub

    <Fact>
    Public Sub RecentFilesListPinnedFirstAndPinOpenCopyRemoveAndClickWork()
        Dim a = Make("a.rtf", "Alpha text."), b = Make("b.txt", "Beta text."), c = Make("c.txt", "Gamma text.")
        Dim f = NewWindow()
        Dim panel = UI.Run(Function() f.SplitContainerControl1.Panel1)
        ' Only labels with a Tag are file entries. Each Tag holds the file's path, and ordering by
        ' Top gives the order shown on screen.
        Dim labels = Function() UI.Run(Function() panel.Controls.OfType(Of DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Where(Function(l) l.Tag IsNot Nothing).OrderBy(Function(l) l.Top).ToList)
        ' The "\" separators are swapped for "/" before GetFileName because on Mono the path
        ' separator is "/", and a "\" path would come back whole.
        Dim order = Function() String.Join("|", labels().Select(Function(l) Path.GetFileName(Replace(CStr(l.Tag), "\", "/"))))
        Dim label = Function(file As String) labels().First(Function(l) CStr(l.Tag) = file)
        UI.Run(Sub()
                   UI.Launch.MRUFiles.Clear()
                   ' b is seeded as pinned. a is the oldest entry and c the newest, since the
                   ' newest entry is the last one in the list.
                   UI.Launch.MRUFiles.AddRange({a & ",False", b & ",True", c & ",False"})
                   f.BackstageViewControl1.Visible = True
               End Sub)
        ' pinned first, then the most recent
        Assert.Equal("b.txt|c.txt|a.rtf", order())
        Dim pin = label(a)
        ' Checking a label pins it: the entry moves to index 0 with its flag set to True, and the
        ' labels are reordered.
        UI.Run(Sub() pin.Checked = True)
        Assert.Equal(a & ",True", UI.Run(Function() UI.Launch.MRUFiles(0)))
        Assert.Equal("b.txt|a.rtf|c.txt", order())
        ' right click: Remove from List
        UI.Call(label(b), "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        UI.Run(Sub()
                   f.bvPopupMenu.HidePopup()
                   f.BarButtonbvRemove.PerformClick()
               End Sub)
        Assert.Equal("a.rtf|c.txt", order())
        ' Only b's entry is gone; a keeps its pin and c keeps its place.
        Assert.Equal(New Object() {a & ",True", c & ",False"}, UI.Run(Function() UI.Launch.MRUFiles.ToArray))
        ' right click: Open a Copy gives an untitled document with the file's text
        UI.Call(label(c), "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        UI.Run(Sub()
                   f.bvPopupMenu.HidePopup()
                   f.BarButtonbvOpenCopy.PerformClick()
               End Sub)
        ' Open a Copy also closes the backstage view, and SavedBefore stays False so the copy is
        ' never written over the source file.
        Assert.False(UI.Run(Function() f.BackstageViewControl1.Visible))
        Assert.Equal("Gamma text.", TextOf(f))
        Assert.StartsWith("Document", Title(f))
        Assert.False(CBool(UI.Field(f, "SavedBefore")))
        ' a click on a label opens that file (here in a new window, as this one holds the copy)
        UI.Run(Sub() f.BackstageViewControl1.Visible = True)
        ' A left click opens a. f already holds the copy, so the file goes into a new window,
        ' which is taken as the last instance.
        UI.Call(label(a), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        UI.Pump(200)
        Dim g = UI.Run(Function() UI.Launch.Form1Instances.Last)
        Assert.Equal("a.rtf - JalleTix", Title(g))
        Assert.Equal("Alpha text.", TextOf(g))
    End Sub

    <Fact>
    Public Sub RecentPlacesPinAndRemove()
        Dim f = NewWindow()
        ' The recent places are listed in Panel2, while recent files are listed in Panel1.
        Dim panel = UI.Run(Function() f.SplitContainerControl1.Panel2)
        Dim labels = Function() UI.Run(Function() panel.Controls.OfType(Of DevExpress.XtraBars.Ribbon.AppMenuFileLabel).Where(Function(l) l.Tag IsNot Nothing).OrderBy(Function(l) l.Top).Select(Function(l) CStr(l.Tag)).ToList)
        Dim one = folder & "\one", two = folder & "\two"
        UI.Run(Sub()
                   UI.Launch.MRUFolders.Clear()
                   ' Each insert adds an unpinned folder at the end of the list, so two, the
                   ' newest, is shown first.
                   UI.Launch.InsertNewMRUFolders(one)
                   UI.Launch.InsertNewMRUFolders(two)
                   f.BackstageViewControl1.Visible = True
               End Sub)
        Assert.Equal({two, one}, labels())
        Dim first = UI.Run(Function() panel.Controls.OfType(Of DevExpress.XtraBars.Ribbon.AppMenuFileLabel).First(Function(l) CStr(l.Tag) = one))
        UI.Run(Sub() first.Checked = True)
        Assert.Equal({one, two}, labels())
        Assert.Equal(one & ",True", UI.Run(Function() UI.Launch.MRUFolders(0)))
        ' The label is looked up again because the panel's labels may be rebuilt after a pin.
        first = UI.Run(Function() panel.Controls.OfType(Of DevExpress.XtraBars.Ribbon.AppMenuFileLabel).First(Function(l) CStr(l.Tag) = one))
        UI.Call(first, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        UI.Run(Sub()
                   f.bvFolderPopupMenu.HidePopup()
                   f.BarButtonbvRemoveFolder.PerformClick()
               End Sub)
        Assert.Equal({two}, labels())
        ' a comma in a folder's path stays in the path
        Dim comma = folder & "\three, four"
        UI.Run(Sub() UI.Launch.InsertNewMRUFolders(comma))
        ' The labels are rebuilt explicitly because the folder was inserted straight into the
        ' list, outside any UI action.
        UI.Call(f, "DrawMRUFolderLabels")
        Assert.Equal({comma, two}, labels())
        UI.Run(Sub() panel.Controls.OfType(Of DevExpress.XtraBars.Ribbon.AppMenuFileLabel).First(Function(l) CStr(l.Tag) = comma).Checked = True)
        ' Although entries join the path and the pin flag with a comma, both the label's Tag and
        ' the stored entry keep "three, four" whole.
        Assert.Contains(comma & ",True", UI.Run(Function() UI.Launch.MRUFolders.Cast(Of String).ToList))
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileAndSaveByVoiceToo()
        Dim a = Make("a.rtf", "Alpha text.")
        Dim f = Opened(a)
        Type(f, " Saved by the ribbon.")
        Assert.True(UI.Run(Function() f.BarButtonItemSave.Enabled))
        UI.Run(Sub() f.BarButtonItemSave.PerformClick())
        Assert.Contains("Saved by the ribbon.", IO.File.ReadAllText(a))
        UI.Run(Sub()
                   Assert.False(UI.RichEdit(f).Modified)
                   Assert.False(f.BarButtonItemSave.Enabled)
                   ' After the save, all three save buttons (ribbon, status bar and backstage) go
                   ' disabled together.
                   Assert.False(f.BarButtonItemStatusBarSave.Enabled)
                   Assert.False(f.bvButtonSave.Enabled)
               End Sub)
        ' "save document": the one-shot timer saves out of the recognizer's event
        Type(f, " Saved by voice.")
        ' SetSaveTimer only arms the timer; the 800 ms pump lets it fire and save outside the
        ' caller's handler.
        UI.Call(f, "SetSaveTimer")
        UI.Pump(800)
        Assert.Contains("Saved by voice.", IO.File.ReadAllText(a))
        Assert.False(UI.Run(Function() f.TimerSave.Enabled))
        Assert.Equal("Document saved.", UI.Run(Function() CStr(f.BarEditItemSpeechInfo.EditValue)))
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheChosenFormatAndWarnsBeforeFormatsThatLoseData()
        Dim f = NewWindow()
        Type(f, "Gamma text.")
        ' never saved: Save goes to Save As; the dialog's own path uses "/"
        Dim answered = AnswerDialog(Replace(folder, "\", "/") & "/c", 2)
        UI.Run(Sub() f.BarButtonItemSave.PerformClick())
        ' Result blocks until the task ends; True means a dialog was found and answered.
        Assert.True(answered.Result)
        Dim c = folder & "\c.rtf"
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(c))
        Assert.Equal("c.rtf - JalleTix", Title(f))
        UI.Run(Sub()
                   Assert.Equal(c & ",False", UI.Launch.MRUFiles(UI.Launch.MRUFiles.Count - 1))
                   ' After a save, the default load path is the folder the file was saved to,
                   ' written with a trailing "\".
                   Assert.Equal(folder & "\", UI.Launch.DefaultLoadPath)
                   Assert.False(f.BarButtonItemSave.Enabled)
               End Sub)
        ' plain text loses formatting: No saves nothing, Yes saves
        UI.Messages.Clear()
        ' This task's result is not read: answering No to the warning is the step that settles
        ' this case.
        AnswerDialog(Replace(folder, "\", "/") & "/d", 3)
        UI.Answer("No")
        UI.Run(Sub() f.BarButtonItemSaveAs.PerformClick())
        ' UI.Messages records the caption and text of each message box, so this check shows that
        ' the format warning was shown.
        Assert.Contains(UI.Messages, Function(m) m.StartsWith("Save Document: ") AndAlso m.Contains("Some information may be lost."))
        Assert.False(IO.File.Exists(folder & "\d.txt"))
        Assert.Equal("c.rtf - JalleTix", Title(f))
        AnswerDialog(Replace(folder, "\", "/") & "/d", 3)
        UI.Answer("Yes")
        ' The backstage Save As runs the same save, and the Yes answer lets the plain-text file be
        ' written and renames the window.
        UI.Run(Sub() f.bvSaveAs.PerformClick())
        Assert.Equal("Gamma text.", IO.File.ReadAllText(folder & "\d.txt").Trim)
        Assert.Equal("d.txt - JalleTix", Title(f))
    End Sub

    <Fact>
    Public Sub CloseDocumentAsksAndKeepsTheWindow()
        Dim a = Make("a.rtf", "Alpha text.")
        Dim f = Opened(a)
        Type(f, " Edited.")
        ' UI.Answer sets the reply to the next message box: Cancel keeps the document and its edit
        ' untouched.
        UI.Answer("Cancel")
        UI.Run(Sub() f.BarButtonItemClose.PerformClick())
        Assert.Equal("a.rtf - JalleTix", Title(f))
        Assert.Equal("Alpha text. Edited.", TextOf(f))
        UI.Answer("No")
        ' No throws the edit away and leaves an empty untitled document in the same window, and
        ' the file on disk is not touched.
        UI.Run(Sub() f.bvButtonClose.PerformClick())
        Assert.StartsWith("Document", Title(f))
        Assert.Equal("", TextOf(f))
        Assert.DoesNotContain("Edited", IO.File.ReadAllText(a))
        ' Yes saves first
        f = Opened(a)
        Type(f, " Kept.")
        UI.Answer("Yes")
        ' Yes writes the edit to the file first, then empties the window; the window itself stays
        ' open and listed.
        UI.Run(Sub() f.BarButtonItemClose.PerformClick())
        Assert.Contains("Kept.", IO.File.ReadAllText(a))
        Assert.Equal("", TextOf(f))
        Assert.True(UI.Run(Function() f.Visible AndAlso UI.Launch.Form1Instances.Contains(f)))
    End Sub

    <Fact>
    Public Sub ExitAsksThenClosesTheWindowAndDropsItsBackup()
        Dim a = Make("a.rtf", "Alpha text.")
        Dim f = Opened(a)
        Type(f, " Edited.")
        ' The timer's tick is called directly instead of waiting for the interval, to make the
        ' backup file exist now.
        UI.Call(f, "TimerBackup_Tick", Nothing, EventArgs.Empty)
        Dim backup = UI.Run(Function() UI.Launch.BackupPath) & "\" & CStr(UI.Field(f, "ThisInstanceBackupName"))
        Assert.True(IO.File.Exists(backup))
        UI.Answer("Cancel")
        UI.Run(Sub() f.bvButtonExit.PerformClick())
        Assert.True(UI.Run(Function() f.Visible AndAlso UI.Launch.Form1Instances.Contains(f)))
        UI.Answer("No")
        UI.Run(Sub() f.bvButtonExit.PerformClick())
        ' Unlike Close Document, Exit with No removes the window from the instance list, hides it
        ' and deletes its backup.
        Assert.False(UI.Run(Function() f.Visible OrElse UI.Launch.Form1Instances.Contains(f)))
        Assert.False(IO.File.Exists(backup))
        Assert.DoesNotContain("Edited", IO.File.ReadAllText(a))
    End Sub

    <Fact>
    Public Sub ClosingTheLastWindowKeepsTheRecentListsAndTheWindowPlaceThenEnds()
        Dim a = Make("a.rtf", "Alpha text.")
        Dim f = Opened(a)
        ' The recent lists are persisted to these files under the user's application data folder.
        ' Their earlier contents, or Nothing for a missing file, are kept so the Finally block can
        ' restore or delete them.
        Dim inis = {"MRUFiles.ini", "MRUFolders.ini"}.Select(Function(n) Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JalleTix", n)).ToList
        Dim inisBefore = inis.Select(Function(n) If(IO.File.Exists(n), IO.File.ReadAllText(n), Nothing)).ToList
        Dim others = UI.Run(Function() UI.Launch.Form1Instances.Where(Function(x) x IsNot f).ToList)
        Dim asked = False
        ' The handler cancels the launcher's own closing so the launcher survives the test, and
        ' asked records that closing the last window reached it.
        Dim keep As FormClosingEventHandler = Sub(s, e)
                                                  asked = True
                                                  e.Cancel = True
                                              End Sub
        ' These settings are written when the last window closes, so their earlier values are
        ' saved here and restored afterwards.
        Dim names = {"FormMainWindowState", "FormMainTop", "FormMainLeft", "FormMainWidth", "FormMainHeight", "DefaultSkin"}
        Dim saved = names.Select(Function(n) Settings(n)).ToList
        Try
            ' f stands as the last window; the launcher is kept so the test run goes on
            UI.Run(Sub()
                       ' All other windows are taken out of the list so f counts as the last one.
                       ' The Finally block puts them back.
                       UI.Launch.Form1Instances.RemoveAll(Function(x) x IsNot f)
                       AddHandler UI.Launch.FormClosing, keep
                       f.WindowState = FormWindowState.Normal
                       f.Location = New Drawing.Point(33, 44)
                       f.bvButtonExit.PerformClick()
                   End Sub)
            Assert.True(asked)
            ' The window's position, set to 33,44 just before Exit, must be kept in the settings.
            Assert.Equal(33, CInt(Settings.FormMainLeft))
            Assert.Equal(44, CInt(Settings.FormMainTop))
            Dim listed = UI.Run(Function() UI.Launch.MRUFiles.Cast(Of String).ToList)
            Assert.Equal(a & ",False", listed.Last)
            ' the next start reads the lists back
            UI.Run(Sub() UI.Launch.MRUFiles.Clear())
            ' InitRecentFiles rebuilds the cleared list from what was written on exit, and getting
            ' the same entries back shows the lists survived the round trip.
            UI.Call(UI.Run(Function() UI.Launch), "InitRecentFiles")
            Assert.Equal(listed, UI.Run(Function() UI.Launch.MRUFiles.Cast(Of String).ToList))
        Finally
            UI.Run(Sub()
                       RemoveHandler UI.Launch.FormClosing, keep
                       ' InsertRange at 0 puts the other windows back at the front, ahead of any
                       ' window opened since.
                       UI.Launch.Form1Instances.InsertRange(0, others)
                   End Sub)
            For i = 0 To names.Length - 1
                Settings(names(i)) = saved(i)
            Next
            For i = 0 To 1
                ' A file that did not exist before is deleted; otherwise its old text is written
                ' back.
                If inisBefore(i) Is Nothing Then IO.File.Delete(inis(i)) Else IO.File.WriteAllText(inis(i), inisBefore(i))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AnEditIsBackedUpAndASaveDropsTheBackup()
        Dim a = Make("a.rtf", "Alpha text.")
        Dim f = Opened(a)
        ' Loading a file does not start the backup timer; only an edit does.
        Assert.False(UI.Run(Function() f.TimerBackup.Enabled))
        Type(f, " Backed up.")
        Assert.True(UI.Run(Function() f.TimerBackup.Enabled))
        Dim number = Settings.BackupNo
        UI.Call(f, "TimerBackup_Tick", Nothing, EventArgs.Empty)
        ' The backup name is the file's base name, "_DWbackup_", the backup number and the
        ' original extension; a BackupNo of 7 gives a_DWbackup_7.rtf.
        Dim backup = UI.Run(Function() UI.Launch.BackupPath) & "\a_DWbackup_" & number & ".rtf"
        Assert.Contains("Backed up.", IO.File.ReadAllText(backup))
        ' Each backup uses up one number, so the setting goes up by one and the next backup gets a
        ' new name.
        Assert.Equal(number + 1, Settings.BackupNo)
        Assert.False(UI.Run(Function() f.TimerBackup.Enabled))
        UI.Run(Sub() f.BarButtonItemSave.PerformClick())
        Assert.False(IO.File.Exists(backup))
    End Sub

    <Fact>
    Public Sub SaveReminderFillsWhileUnsavedAndResetsOnSave()
        Dim onBefore = Settings.SaveReminderOn, timeBefore = Settings.SaveReminderTime
        Try
            Settings.SaveReminderOn = True
            ' With a time of 1, the bar's maximum becomes 60 and each tick adds 10.
            Settings.SaveReminderTime = 1
            Dim f = Opened(Make("a.rtf", "Alpha text."))
            Type(f, " Unsaved.")
            Dim bar = Function() UI.Run(Function() CInt(f.BarEditItemProgressSave.EditValue))
            Assert.True(UI.Run(Function() f.TimerSaveReminder.Enabled))
            Assert.Equal(60, UI.Run(Function() f.RepositoryItemProgressBar1.Maximum))
            UI.Call(f, "TimerSaveReminder_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(10, bar())
            ' Seven ticks in all would add up to 70, but the value is capped at the maximum of 60.
            For i = 1 To 6
                UI.Call(f, "TimerSaveReminder_Tick", Nothing, EventArgs.Empty)
            Next
            ' full: it stays at the maximum
            Assert.Equal(60, bar())
            Assert.Equal(DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid, UI.Run(Function() f.RepositoryItemProgressBar1.ProgressViewStyle))
            UI.Run(Sub() f.BarButtonItemStatusBarSave.PerformClick())
            ' A save from the status bar empties the bar and stops the reminder timer until the
            ' next edit.
            Assert.Equal(0, bar())
            Assert.False(UI.Run(Function() f.TimerSaveReminder.Enabled))
        Finally
            Settings.SaveReminderOn = onBefore
            Settings.SaveReminderTime = timeBefore
        End Try
    End Sub

    <Fact>
    Public Sub PrintAndPrintPreviewShowTheirDialogs()
        Dim f = NewWindow()
        Type(f, "Printed text.")
        UI.Messages.Clear()
        ' There is no file name, so after its one-second wait the preview window is just closed.
        Dim preview = AnswerDialog(Nothing, formType:="PrintPreviewDialog")
        UI.Run(Sub() f.bvButtonPrintPreview.PerformClick())
        Assert.True(preview.Result)
        ' with no printer installed here, Mono's preview says so
        Assert.All(UI.Messages, Sub(m) Assert.StartsWith("Error: No printers", m))
        UI.Messages.Clear()
        ' The print dialog is a DialogForm whose owner is not a FileDialog, so it is closed rather
        ' than answered.
        Dim printing = AnswerDialog(Nothing)
        UI.Run(Sub() f.bvButtonPrint.PerformClick())
        Assert.True(printing.Result)
        Assert.Empty(UI.Messages)
        Assert.Empty(UI.Errors)
    End Sub

    <Fact>
    Public Sub RecentListInsertKeepsThePinAndMovesTheEntryLastAndRemoveTakesOnlyThatEntry()
        UI.Run(Sub()
                   Dim l = UI.Launch
                   l.MRUFiles.Clear()
                   l.MRUFiles.AddRange({"\d\x.rtf,True", "\d\y.rtf,False", "\d\z.rtf,False"})
                   ' Inserting x again moves its entry to the end and keeps the pin flag it had. A
                   ' new name such as w is appended unpinned.
                   l.InsertNewMRUFiles("\d\x.rtf")
                   l.InsertNewMRUFiles("\d\w.rtf")
                   Assert.Equal(New Object() {"\d\y.rtf,False", "\d\z.rtf,False", "\d\x.rtf,True", "\d\w.rtf,False"}, l.MRUFiles.ToArray)
                   l.MRUFilesRemove("\d\z.rtf")
                   ' Removing a name that is not listed changes nothing; only z's entry goes.
                   l.MRUFilesRemove("\d\none.rtf")
                   Assert.Equal(New Object() {"\d\y.rtf,False", "\d\x.rtf,True", "\d\w.rtf,False"}, l.MRUFiles.ToArray)
               End Sub)
    End Sub

    <Fact>
    Public Sub BackupsLeftByACrashAreRestoredIntoTheDefaultFolderWithAMessage()
        Dim launch = UI.Run(Function() UI.Launch)
        ' The GUID keeps the name from clashing with any real backup, and "_DWbackup_" matches the
        ' naming the backup code uses.
        Dim name = "crash_DWbackup_" & Guid.NewGuid.ToString("N") & ".txt"
        Dim backup = UI.Run(Function() launch.BackupPath) & "\" & name
        IO.File.WriteAllText(backup, "Rescued text.")
        ' The load path is set without a trailing "\", and the test expects the file directly
        ' inside that folder.
        UI.Run(Sub() launch.DefaultLoadPath = folder)
        UI.Messages.Clear()
        ' CheckForBackups moves the file out of the backup folder into the load path and reports
        ' this in a message box that names the folder.
        UI.Call(launch, "CheckForBackups")
        Assert.Equal("Rescued text.", IO.File.ReadAllText(folder & "\" & name))
        Assert.False(IO.File.Exists(backup))
        Assert.Contains(UI.Messages, Function(m) m.StartsWith("Backup Documents: ") AndAlso m.Contains(folder))
    End Sub

End Class
