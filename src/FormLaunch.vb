Imports System.IO
Imports DevExpress.UserSkins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Skins
Imports System.Xml.Linq
Public Class FormLaunch

    Friend Form1Instances As New List(Of Form1)
    Friend InstanceCount As Integer = 0
    Friend DocNumber As Integer = 0
    Friend DefaultLoadPath As String
    Friend QuickAccessTBChanged As Boolean = False       'flag used to track changes to QAT or ToolBarLocation
    Friend QuickAccessTBLocation As Integer = 0          'var for QAT location
    Friend StatsPagecount As String                      'Statistic data coming from active Form1 
    Friend StatsWordCount As String
    Friend StatsCharacters As String
    Friend StatsCharactersAll As String
    Friend StatsParagraphs As String
    Friend fname As String = "New"
    Friend fopencopy As Boolean = False
    Friend ftop As Integer = 0
    Friend fleft As Integer = 0
    Friend fwidth As Integer = 0
    Friend fheight As Integer = 0
    Friend fstate As FormWindowState = FormWindowState.Normal
    Friend MRUFiles As New ArrayList
    Friend MRUFolders As New ArrayList
    Friend MRUFileName As String = "MRUFiles.ini"
    Friend MRUFolderName As String = "MRUFolders.ini"
    'put dictionary init code in here
    Friend DictionaryPath As String
    Friend BlockList As New Collection
    Friend BackupPath As String

    'styles data holder
    Friend StylesData As New ArrayList
    Friend FontStylesData As New ArrayList
    Friend StyleNames As New ArrayList
    Friend PhraseList As New ArrayList

    'registration data
    Friend UserNameCheck As String = "Click OK"
    Friend MachineNameCheck As String = "Click Continue"
    Friend ClickOK As String                            'used in reg form to hold string to compare with the one created by card
    ''' <summary>
    ''' Declared upper bounds are inclusive in VB, so karray has indices 0..36 and the dig and
    ''' MessageList arrays 0..10. Only 0..35 and 0..9 are used.
    ''' </summary>
    Friend karray(36) As String                         'used in reg form to hold translation chars
    Friend dig1(10) As String                           'used in reg form to hold 1st translation char
    Friend dig2(10) As String                           'used in reg form to hold 2nd translation char
    Friend dig3(10) As String                           'used in reg form to hold 3rd translation char
    Friend dig4(10) As String                           'used in reg form to hold 4th translation char
    Friend dig5(10) As String                           'used in reg form to hold 5th translation char
    Friend dig6(10) As String                           'used in reg form to hold 6th translation char
    Friend MessageList(10) As String                    'used in reg form to hold message check characters
    ''' <summary>
    ''' Stays False unless SearchCard decodes the card to exactly ClickOK.
    ''' </summary>
    Friend CardCheck As Boolean = False                 'used in reg form flag to tell if active card with click OK found
    Friend dbExists As Boolean = True                   'flags for startup test
    Friend ConfigExists As Boolean = True
    Friend dbGood As Boolean = False
    Friend ConfigGood As Boolean = False
    Friend DateMatch As Boolean = False
    ''' <summary>
    ''' Overwritten by GetDates whenever the trial path runs.
    ''' </summary>
    Friend TrialDate As Date = #11/15/2012#
    Friend RegAttempts As Integer = 0

    ''' <summary>
    ''' Order matters. InitPath sets DefaultLoadPath and InitRecentFiles sets BackupPath, and
    ''' CheckForBackups needs both. InitBlockList copies the block list before LoadBlockList reads
    ''' it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'gather all init inits in one routine

        InitPath()
        InitSettings()
        InitRecentFiles()
        InitRecentFolders()
        InitBlockList()
        LoadBlockList()
        LoadStylesData()
        CheckForBackups()

        Timer1.Enabled = True

    End Sub

    Private Sub InitPath()
        'some setups


        'Default Load Path
        Dim tDefaultDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\JalleTix Documents"

        ' The Finally is empty and there is no Catch, so a failure to create the folder is not
        ' handled here and leaves the constructor.
        Try
            If My.Computer.FileSystem.DirectoryExists(tDefaultDirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(tDefaultDirectoryPath)
            End If
        Finally

        End Try

        'null setting check
        Dim DefDirSet As String = Trim(My.Settings.DefaultDirectory.ToString)
        ' Replaces the "MyDocuments" setting with the real documents subfolder, so DefaultLoadPath
        ' is always a usable path after this.
        If DefDirSet = "MyDocuments" Then
            My.Settings.DefaultDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\JalleTix Documents"
        End If

        'get default directory setting for new document save as initial pathname
        DefaultLoadPath = My.Settings.DefaultDirectory


    End Sub

    Private Sub InitSettings()
        'copy settings file to common app data location if not there
        Dim tSettingsSourcePath As String
        Dim tSettingsDestinationPath As String

        'check if destination folder exists and create it if not
        Dim tCheckMachineConfigDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\JalleTix Software"
        Try
            If My.Computer.FileSystem.DirectoryExists(tCheckMachineConfigDirectory) = False Then
                My.Computer.FileSystem.CreateDirectory(tCheckMachineConfigDirectory)
            End If
        Finally

        End Try

        Try
            tSettingsDestinationPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\JalleTix Software\JalleTix Settings.xml"
            tSettingsSourcePath = My.Application.Info.DirectoryPath + "\JalleTix Settings.xml"
            ' The install copy is used only when no shared copy exists yet, so an existing shared
            ' settings file is never overwritten.
            If My.Computer.FileSystem.FileExists(tSettingsDestinationPath) = False Then
                My.Computer.FileSystem.CopyFile(tSettingsSourcePath, tSettingsDestinationPath, False)
            End If
        Finally

        End Try


    End Sub

    Private Sub InitRecentFiles()

        'make sure the dictionaries work
        Dim dictfiles() As String = {"en_US.aff", "en_US.dic", "th_en_US_new.dat", "th_en_US_new.idx", "CustomEnglish.dic", "EnglishAlphabet.txt"}
        Dim dictionaryPhysicalPath As String
        Dim DictionaryOriginalPath As String
        Dim i As Integer

        'important directories for app
        Dim tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix"
        DictionaryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\Dictionaries"
        BackupPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\Backups"

        'make sure program data folders exist for your dictionaries
        Try
            If My.Computer.FileSystem.DirectoryExists(tFileDirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(tFileDirectoryPath)
            End If
            If My.Computer.FileSystem.DirectoryExists(DictionaryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(DictionaryPath)
            End If
            If My.Computer.FileSystem.DirectoryExists(BackupPath) = False Then
                My.Computer.FileSystem.CreateDirectory(BackupPath)
            End If

            For i = 0 To UBound(dictfiles)
                dictionaryPhysicalPath = DictionaryPath + "\" + dictfiles(i)
                DictionaryOriginalPath = My.Application.Info.DirectoryPath + "\Dictionaries\" & dictfiles(i)
                ' Dictionaries are copied from the install folder only when missing, so an
                ' existing per-user copy such as CustomEnglish.dic is kept.
                If My.Computer.FileSystem.FileExists(dictionaryPhysicalPath) = False Then
                    My.Computer.FileSystem.CopyFile(DictionaryOriginalPath, dictionaryPhysicalPath, False)
                End If


            Next
        Finally

        End Try

        'kick off the mru initialization, get data from module file for load
        Try
            ' The list is cleared before opening, so a missing or unreadable file leaves it empty
            ' rather than holding stale entries.
            MRUFiles.Clear()
            Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(tFileDirectoryPath & "\" & MRUFileName)
            Dim sLine As String = Nothing
            sLine = objReader.ReadLine()
            Do Until sLine Is Nothing
                MRUFiles.Add(sLine)
                sLine = objReader.ReadLine()
            Loop
            objReader.Close()
            'data loaded and ready to populate for user, walk that data on first load
        Catch ex As Exception

        End Try
        'kick off other tool directories
        tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\GALDETRO Tools"

        'make sure program data folders exist for other tools
        Try
            If My.Computer.FileSystem.DirectoryExists(tFileDirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(tFileDirectoryPath)
            End If
        Finally

        End Try

    End Sub

    Private Sub InitBlockList()

        'setup block list
        'copy blockword file to common app data location if not there
        Dim tBlockListOriginalPath As String
        Dim tBlockListNewPath As String

        'important directories for app
        Dim tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix"

        'make sure program data folder exists for your blocklist
        Try
            If My.Computer.FileSystem.DirectoryExists(tFileDirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(tFileDirectoryPath)
            End If

        Finally

        End Try

        'blocklist setup

        Try
            tBlockListNewPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\blocklist.txt"
            tBlockListOriginalPath = My.Application.Info.DirectoryPath + "\blocklist.txt"
            If My.Computer.FileSystem.FileExists(tBlockListNewPath) = False Then
                My.Computer.FileSystem.CopyFile(tBlockListOriginalPath, tBlockListNewPath, False)
            End If
        Finally

        End Try

    End Sub


    Private Sub LoadBlockList()

        Dim fname As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\blocklist.txt"

        'clear current pair list
        BlockList.Clear()

        Try
            Dim line As String
            'open file for reading
            Using SR As New System.IO.StreamReader(fname)
                ' Lines are trimmed and blank lines dropped. Duplicates are kept, because
                ' Collection does not reject them. A missing file leaves the list empty.
                Do While SR.Peek >= 0
                    line = SR.ReadLine()
                    If (Trim(line) <> "") Then
                        BlockList.Add(Item:=Trim(line))
                    End If
                Loop
                SR.Close()
            End Using
        Catch
            'something is wrong, like it doesn't exist yet, so no worries...do nothing
        End Try

    End Sub

    Private Sub LoadStylesData()

        Dim fname As String

        'local files setup for reg list items
        fname = My.Application.Info.DirectoryPath + "\Styles.txt"

        'clear current pair list
        StylesData.Clear()

        Dim line As String
        Try
            Using SR As New System.IO.StreamReader(fname)
                Do While SR.Peek >= 0
                    line = SR.ReadLine()
                    ' Unlike the block list, blank lines are kept as empty entries, so list
                    ' positions follow the file's line order.
                    StylesData.Add(Trim(line))
                Loop
                SR.Close()
            End Using
        Catch
            'something is wrong, do nothing
        End Try

        'local files setup for FontStyles list items
        fname = My.Application.Info.DirectoryPath + "\FontStyles.txt"

        'clear current pair list
        FontStylesData.Clear()

        Try
            Using SR As New System.IO.StreamReader(fname)
                Do While SR.Peek >= 0
                    line = SR.ReadLine()
                    FontStylesData.Add(Trim(line))
                Loop
                SR.Close()
            End Using
        Catch
            'something is wrong, do nothing
        End Try


        'local files setup for Phrase list items
        fname = My.Application.Info.DirectoryPath + "\phraselist.txt"

        'clear current pair list
        PhraseList.Clear()

        Try
            Using SR As New System.IO.StreamReader(fname)
                Do While SR.Peek >= 0
                    line = SR.ReadLine()
                    PhraseList.Add(Trim(line))
                Loop
                SR.Close()
            End Using
        Catch
            'something is wrong, do nothing
        End Try

    End Sub

    Private Sub InitRecentFolders()
        'one time only starter for the app
        Dim tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix"

        'make sure program data folder exists for your mru files
        Try
            If My.Computer.FileSystem.DirectoryExists(tFileDirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(tFileDirectoryPath)
            End If
        Finally

        End Try


        'kick off the mru initialization, get data from module file for load
        Try
            MRUFolders.Clear()
            Dim sLine As String
            Dim myreader As System.IO.StreamReader = System.IO.File.OpenText(tFileDirectoryPath & "\" & MRUFolderName)
            sLine = myreader.ReadLine()
            Do Until sLine Is Nothing
                MRUFolders.Add(sLine)
                sLine = myreader.ReadLine()
            Loop
            myreader.Close()
            'data loaded and ready to populate for user, walk that data on first load
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Entries are stored as "path,True" or "path,False". An existing entry for the same path is
    ''' moved to the end with its flag kept; a new path gets False. The most recent item is
    ''' therefore always last.
    ''' </summary>
    ''' <summary>
    ''' Splits a recent-list entry, "path,flag", at its last comma only: the flag follows it, and a
    ''' comma in the path stays in the path. An entry with no comma gives the path alone.
    ''' </summary>
    Friend Shared Function SplitRecentEntry(ByVal entry As String) As String()
        Return System.Text.RegularExpressions.Regex.Split(entry, ",(?=[^,]*$)")
    End Function

    Friend Sub InsertNewMRUFiles(ByVal newfile As String)

        'remove duplicate item if any, default to false checkstate for the file..only one that has true in single doc mode
        Dim tCheckState As Boolean = False
        Dim tFilename As String

        For Each recfilename In MRUFiles

            'Changed this to fix a bug that was getting reset to False each check
            Dim cs As String = recfilename.ToString()
            Dim RecentFileDetails() As String = SplitRecentEntry(cs)
            tFilename = RecentFileDetails(0)
            If tFilename = newfile Then
                If RecentFileDetails.Length > 1 Then
                    tCheckState = RecentFileDetails(1).ToLower.Equals("true")
                End If
                ' Exit For must follow Remove, because continuing a For Each over a list that has
                ' just changed throws.
                MRUFiles.Remove(recfilename)
                Exit For
            End If

        Next

        'add this new value to the recent list
        MRUFiles.Add(newfile + "," + tCheckState.ToString)

    End Sub

    Friend Sub InsertNewMRUFolders(ByVal newfolder As String)

        'remove duplicate item if any, default to false checkstate for the file..only one that has true in single doc mode
        Dim tCheckState As Boolean = False
        Dim tFolder As String

        For Each recfolder In MRUFolders

            'Changed this to fix a bug that was getting reset to False each check
            Dim cs As String = recfolder.ToString()
            Dim RecentFolderDetails() As String = SplitRecentEntry(cs)
            tFolder = RecentFolderDetails(0)
            If tFolder = newfolder Then
                If RecentFolderDetails.Length > 1 Then
                    tCheckState = RecentFolderDetails(1).ToLower.Equals("true")
                End If
                MRUFolders.Remove(recfolder)
                Exit For
            End If

        Next

        'add this new value to the recent list
        MRUFolders.Add(newfolder + "," + tCheckState.ToString)

    End Sub

    Friend Sub MRUFilesCheckChanged(ByVal filename As String, ByVal checkstate As Boolean)
        'changes the state of the flag stored with the recent file list entry
        'remove duplicate item if any, no need to default flag
        Dim tFilename As String
        Dim tRecentFileDetails() As String

        ' Only the first entry whose path matches is rewritten. If nothing matches, nothing
        ' changes.
        For i = 0 To MRUFiles.Count - 1
            Dim cs As String = MRUFiles(i).ToString()
            tRecentFileDetails = SplitRecentEntry(cs)
            tFilename = tRecentFileDetails(0)
            If tFilename = filename Then
                MRUFiles(i) = filename + "," + checkstate.ToString
                Exit For
            End If

        Next

    End Sub

    Friend Sub MRUFoldersCheckChanged(ByVal foldername As String, ByVal checkstate As Boolean)
        'changes the state of the flag stored with the recent file list entry
        'remove duplicate item if any, no need to default flag
        Dim tFoldername As String
        Dim tRecentFolderDetails() As String

        For i = 0 To MRUFolders.Count - 1
            Dim cs As String = MRUFolders(i).ToString()
            tRecentFolderDetails = SplitRecentEntry(cs)
            tFoldername = tRecentFolderDetails(0)
            If tFoldername = foldername Then
                MRUFolders(i) = foldername + "," + checkstate.ToString
                Exit For
            End If

        Next

    End Sub

    Friend Sub MRUFilesRemove(ByVal filename As String)

        Dim tFilename As String
        Dim tRecentFileDetails() As String


        For i = 0 To MRUFiles.Count - 1
            Dim cs As String = MRUFiles(i).ToString()
            tRecentFileDetails = SplitRecentEntry(cs)
            tFilename = tRecentFileDetails(0)
            If tFilename = filename Then
                ' Exit For is required after RemoveAt, because the loop bound was fixed before the
                ' removal and later indices would run past the end. Only the first match is
                ' removed.
                MRUFiles.RemoveAt(i)
                Exit For
            End If
        Next


    End Sub
    ''' <summary>
    ''' The timer is disabled before RegCheck so that ticks arriving during the modal dialogs cannot
    ''' start the check a second time. Registration therefore runs once, about 250 ms after
    ''' construction.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        RegCheck()

    End Sub

    Friend Sub MRUFoldersRemove(ByVal filename As String)
        Dim tFilename As String
        Dim tRecentFileDetails() As String

        For i = 0 To MRUFolders.Count - 1
            Dim cs As String = MRUFolders(i).ToString()
            tRecentFileDetails = SplitRecentEntry(cs)
            tFilename = tRecentFileDetails(0)
            If tFilename = filename Then
                MRUFolders.RemoveAt(i)
                Exit For
            End If

        Next



    End Sub

    Friend Sub SaveRecentFiles()
        Dim tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix"
        Try
            Dim i As Integer
            ' CreateText replaces the whole file with the current list in order. Errors are
            ' swallowed, so a failed save leaves the earlier file contents or none.
            Dim myWriter As System.IO.StreamWriter = System.IO.File.CreateText(tFileDirectoryPath & "\" & MRUFileName)
            For i = 0 To MRUFiles.Count - 1
                myWriter.WriteLine(MRUFiles(i).ToString)
            Next
            myWriter.Close()
        Catch

        End Try

    End Sub

    Friend Sub SaveRecentFolders()
        Dim tFileDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix"
        Try
            Dim i As Integer
            Dim myWriter As System.IO.StreamWriter = System.IO.File.CreateText(tFileDirectoryPath & "\" & MRUFolderName)
            For i = 0 To MRUFolders.Count - 1
                myWriter.WriteLine(MRUFolders(i).ToString)
            Next
            myWriter.Close()
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' The launch form stays alive but hidden as the holder of shared state for the editors.
    ''' Opacity 0 and no taskbar entry keep it unseen before this runs.
    ''' </summary>
    Private Sub LaunchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'must be the last thing in Initialize to hide winform until show is done
        Me.Hide()
    End Sub

    Private Sub CheckForBackups()

        'Create array to hold backup files that exist
        Dim backupfiles As New ArrayList
        Dim counter As Integer
        'Copy those files over to default directory
        Dim winmes As DialogResult

        'Remove the backup files
        Try
            ' Only files directly inside the backup folder are considered. A missing folder throws
            ' and is silently ignored.
            Dim backups = From chkFile In Directory.EnumerateFiles(BackupPath, "*", SearchOption.TopDirectoryOnly) Select New With {.curFile = chkFile}
            Dim fpath() As String
            For Each caught In backups
                fpath = Split(expression:=Replace(caught.curFile, "/", "\"), delimiter:="\")
                backupfiles.Add(fpath(UBound(fpath))) 'get filename only and load that
            Next

            'If backups exists at all then copy them back and delete backups
            If backupfiles.Count > 0 Then
                For counter = 0 To backupfiles.Count - 1
                    ' Each backup overwrites any same-named file in the default folder and is
                    ' deleted right after its own copy. If a later copy fails, the remaining
                    ' backups stay for the next start.
                    File.Copy(Path.Combine(BackupPath, backupfiles(counter)), Path.Combine(DefaultLoadPath, backupfiles(counter)), True)
                    File.Delete(Path.Combine(BackupPath, backupfiles(counter)))
                Next
                ' The message only appears when at least one backup was found.
                winmes = MessageBox.Show(caption:="Backup Documents", text:="Not all files were not properly closed the last time JalleTix was opened. One or more backup files have been copied to your Default File Location: " & vbNewLine & vbNewLine & DefaultLoadPath & vbNewLine & vbNewLine & "You can keep these files, or delete them if not needed.", buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Asterisk)
            End If

        Catch
            'do nothing...
        End Try

    End Sub

    Private Sub RegCheck()


        'initialize some stuff that's static for registration module

        InitForeignCharacters()
        ' Order matters here. InitForeignCharacters fills karray and MessageList, InitCardSizes
        ' builds ClickOK from MessageList, and SearchCard reads all of them.
        InitCardSizes()

        'search card for click OK entry
        SearchCard()

        If Not CardCheck Then
            'put the trial date code in here...only if shareware...otherwise this is not necessary
            GetDates()

            'show the non click OK entry form to allow time trial
            FormSchool.ShowDialog()

            'register an error if this test fails and drop to exit app
            If FormSchool.SchoolChoice = "Exit" Then
                End
            End If
        End If


        ' The splash stays up while window settings and the skin are applied, and closes only
        ' after the first editor is shown.
        SplashScreenManager.ShowForm(GetType(SplashScreen1))
        ftop = My.Settings.FormMainTop
        fleft = My.Settings.FormMainLeft
        fwidth = My.Settings.FormMainWidth
        fheight = My.Settings.FormMainHeight
        fstate = My.Settings.FormMainWindowState

        ' A window that was minimized when last closed reopens Normal instead.
        If fstate = FormWindowState.Minimized Then
            fstate = FormWindowState.Normal
            'set these to 0 to cause windows to autoplace a window when opening
            ftop = 0
            fleft = 0
            fwidth = 0
            fheight = 0
        End If
        'initialize settings with default skin

        QuickAccessTBLocation = My.Settings.ToolBarLocation

        ' Bonus skins must be registered before SkinName is set, or a bonus skin saved in settings
        ' cannot be applied.
        BonusSkins.Register()
        UserLookAndFeel.Default.SkinName = My.Settings.DefaultSkin.ToString

        'allow passed filename from shortcut file
        fname = "New"

        'create the main window here 
        Dim strarray() As String = System.Environment.GetCommandLineArgs()
        ' Index 0 is the executable path, so arguments start at 1. Only the first argument
        ' beginning with "c:\", in any letter case, or with "/" is taken as the file to open; otherwise fname
        ' stays "New".
        For i = 1 To UBound(strarray)
            If LCase(strarray(i)).StartsWith("c:\") OrElse strarray(i).StartsWith("/") Then
                fname = Replace(strarray(i), "/", "\")
                Exit For
            End If
        Next

        Form1Instances.Add(New Form1)
        ' The first editor is tagged 0, matching its index in Form1Instances.
        Form1Instances(0).Tag = 0
        Form1Instances(0).Show()

        SplashScreenManager.CloseForm()

    End Sub

    ''' <summary>
    ''' Sets TrialDate from two independently stored launch dates. It is only called when no valid
    ''' card was found.
    ''' </summary>
    Private Sub GetDates()
        'regardless of whether this is a full install over an existing prior one
        'or a plain full install, this master program will provide the updated
        'validation flag to give the user 90 days to click OK before the program
        'completely locks itself up...if the validation is triggered from the
        'master program then we want to make sure all instances stop when the flag
        'gets set via the master program code

        'Code to store the launch date
        Dim ConfigFileName As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\JalleTix Software\JalleTix.config"
        Dim UserFileName As String
        Dim tUserMessage As String
        Dim tHostMessage As String
        Dim UserString As String

        'get any config data
        If My.Computer.FileSystem.FileExists(ConfigFileName) Then
            ConfigExists = True
            Try
                Using FileReader As New System.IO.StreamReader(ConfigFileName)
                    UserString = FileReader.ReadLine()
                End Using
            Catch
                UserString = ""
            End Try

            'decrypt the user string
            Dim Decryptor As New School
            tUserMessage = Decryptor.FileDecrypt(UserString)

            'if format is good set a flag else blank out the date
            If IsDate(tUserMessage) Then
                ConfigGood = True
            Else
                ConfigGood = False
                tUserMessage = ""
            End If

        Else
            ConfigExists = False
            ConfigGood = False
            tUserMessage = ""
        End If

        'get any RegFreeApp data
        UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\GALDETRO Tools\Speech.dat"
        ' The second location is only consulted when the first file does not exist.
        If Not My.Computer.FileSystem.FileExists(UserFileName) Then
            UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\JalleTix.config"
        End If
        If My.Computer.FileSystem.FileExists(UserFileName) Then
            'dbExists does not make sense in this way as we are talking about regfree app being present
            dbExists = True
            Try
                Using FileReader As New System.IO.StreamReader(UserFileName)
                    UserString = FileReader.ReadLine()
                End Using
            Catch
                UserString = ""
            End Try

            'decrypt the user string
            Dim Decryptor As New School
            tHostMessage = Decryptor.DBDecrypt(UserString)

            'if format is good set a flag else blank out the date
            If IsDate(tHostMessage) Then
                dbGood = True
            Else
                dbGood = False
                tHostMessage = ""
            End If
        Else
            dbExists = False
            dbGood = False
            tHostMessage = ""
        End If

        'if neither file exists create them somewhere out of the way with good dates
        If Not ConfigExists And Not dbExists Then
            'we need to put the last run date twice here for each location it is stored at
            'config file is visible 
            Dim Encryptor As New School
            tUserMessage = Encryptor.FileEncrypt(Today.ToShortDateString)
            Try
                Using MyWriter As New System.IO.StreamWriter(ConfigFileName, False)
                    MyWriter.WriteLine(tUserMessage)
                End Using
            Catch

            End Try

            'db file is hidden 
            Encryptor = New School
            tHostMessage = Encryptor.DBEncrypt(Today.ToShortDateString)
            UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\GALDETRO Tools\Speech.dat"
            Try
                Using MyWriter As New System.IO.StreamWriter(UserFileName, False)
                    MyWriter.WriteLine(tHostMessage)
                End Using
                'set file attributes to hidden
                Dim FileAttr As System.IO.FileAttributes
                FileAttr = System.IO.FileAttributes.Hidden
                System.IO.File.SetAttributes(path:=UserFileName, fileAttributes:=FileAttr)
            Catch

            End Try

            'other file variants of the db
            UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\JalleTix.config"
            Try
                Using MyWriter As New System.IO.StreamWriter(UserFileName, False)
                    MyWriter.WriteLine(tHostMessage)
                End Using
            Catch

            End Try

            TrialDate = Today.Date
            Return
        End If

        ' Both stored dates readable: if they fall on the same calendar day, the trial runs from
        ' that day. If they differ or cannot be compared, the trial start is set 50 days before
        ' today.
        If ConfigGood And dbGood Then
            'handle date differences
            Try
                If DateDiff(DateInterval.Day, CDate(tUserMessage), CDate(tHostMessage)) = 0 Then
                    TrialDate = CDate(tUserMessage)
                    Return
                Else
                    TrialDate = Today.AddDays(-50)
                    Return
                End If
            Catch
                TrialDate = Today.AddDays(-50)
                Return
            End Try
        ElseIf ConfigGood And Not dbExists Then
            Dim Encryptor As New School
            tHostMessage = Encryptor.DBEncrypt(CDate(tUserMessage).ToShortDateString)
            UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\GALDETRO Tools\Speech.dat"
            Try
                Using MyWriter As New System.IO.StreamWriter(UserFileName, False)
                    MyWriter.WriteLine(tHostMessage)
                End Using
                'set file attributes to hidden
                Dim FileAttr As System.IO.FileAttributes
                FileAttr = System.IO.FileAttributes.Hidden
                System.IO.File.SetAttributes(path:=UserFileName, fileAttributes:=FileAttr)
            Catch

            End Try
            'other file variants of the db
            UserFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\JalleTix\JalleTix.config"
            Try
                Using MyWriter As New System.IO.StreamWriter(UserFileName, False)
                    MyWriter.WriteLine(tHostMessage)
                End Using
            Catch

            End Try

            TrialDate = CType(tUserMessage, Date)
        Else
            TrialDate = Today.AddDays(-50)
        End If

    End Sub

    Private Sub SearchCard()


        'get drive part of launch
        Dim folderpath As String
        Dim serialcount As String
        Dim ServerMessage As String
        Dim TotalCount As Integer
        Dim dbCount As Integer
        Dim rmessage As String
        Dim ReverseCount As Integer
        'variable definitions to process the app data to transpose
        Dim tMessage As String
        Dim CardMessage As String
        Dim LetterCount As Integer
        Dim c1 As Integer
        Dim RealDig As Integer
        Dim UserString As String
        Dim HostString As String

        'this will force loading of namespace
        Dim ns As XNamespace = ""

        'get the xml file for this date config purpose
        Dim xFileName As String
        Dim doc As XDocument
        Dim regnumbers As IEnumerable(Of XElement)
        Dim regs As XName = ns.GetName("registration")
        Dim adate As XName = ns.GetName("V1")
        Dim amessage As XName = ns.GetName("V2")

        rmessage = "OK"
        folderpath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        If folderpath = "" Then folderpath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)


        'get the creationtime of the folderpath
        Dim folder As DirectoryInfo
        folder = My.Computer.FileSystem.GetDirectoryInfo(folderpath)
        Dim tdate As Date = folder.CreationTime

        Dim c1date As Object = CType(tdate.ToOADate, Double)
        Dim d1date As String = CType(c1date, String)
        d1date = Replace(d1date, ".", "")
        ' d1date holds the rightmost six characters of the folder date's OLE Automation value as
        ' text. Each one is converted to an integer to index a translation table.
        d1date = Strings.Right(CType(c1date, String), 6)

        ' Builds six digits, one per group position. Each character of d1date picks an entry from
        ' its own table, dig1 through dig6. Because the input is the creation time of the Program
        ' Files folder, the same card string decodes differently on machines whose folder dates
        ' differ.
        serialcount = ""
        serialcount += dig1(CType(Mid(d1date, 1, 1), Integer))
        serialcount += dig2(CType(Mid(d1date, 2, 1), Integer))
        serialcount += dig3(CType(Mid(d1date, 3, 1), Integer))
        serialcount += dig4(CType(Mid(d1date, 4, 1), Integer))
        serialcount += dig5(CType(Mid(d1date, 5, 1), Integer))
        serialcount += dig6(CType(Mid(d1date, 6, 1), Integer))

        UserString = ""
        HostString = ""

        'get user and host item length 69 strings
        xFileName = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\JalleTix Software\JalleTix Settings.xml"

        Try
            doc = XDocument.Load(xFileName)
            ' Reads V1 as the user string and V2 as the host string from the settings XML copied
            ' by InitSettings. Element names carry no namespace. If the file is missing or
            ' unreadable, both strings stay empty, which fails the length test below.
            regnumbers = From item In doc.Descendants(regs)

            For Each ni In regnumbers
                UserString = doc.Descendants(adate).Value.ToString
                HostString = doc.Descendants(amessage).Value.ToString
            Next
        Catch dbxml As Exception
            'error on trying to read the xml file
        End Try


        'see if the length is 69 to ensure we are either doing a click OK card
        'or the ink number of a registration card
        If (Len(UserString) = 69) Then
            For c1 = 7 To 63 Step 7
                If Not (Mid(UserString, c1, 1) = "-") Then
                    rmessage = "Bad"
                End If
            Next

            'Check contents of card string to make sure there's nothing
            'going on here
            For c1 = 1 To 69

                ' If there's a character then...
                If (Asc(Mid(UserString, c1, 1)) <> 45) Then

                    ' See if it's below the ASCII subscript of zero
                    If (Asc(Mid(UserString, c1, 1)) < 48) Then
                        rmessage = "Bad"
                    Else
                        ' See if it's above the ASCII subscript for ? (Y)
                        If (Asc(Mid(UserString, c1, 1)) > 90) Then
                            rmessage = "Bad"
                        Else
                            ' See if it's between 9 and A
                            If (Asc(Mid(UserString, c1, 1)) > 57 And _
                            Asc(Mid(UserString, c1, 1)) < 65) Then
                                rmessage = "Bad"
                            End If
                        End If
                    End If
                End If
            Next
            If rmessage = "Bad" Then
                rmessage = "Bad"
                Exit Sub
            End If
            tMessage = UserString
        ElseIf (Len(UserString) = 34) Then

            ' The 34-character form has dashes at 7, 14, 21 and 28. Positions 1-30 are checked and
            ' summed by character code, dashes excluded. Positions 31-34 hold that sum as text,
            ' with each character 20 codes above its digit, for example "E" (69) minus 20 gives
            ' "1" (49).
            For c1 = 7 To 28 Step 7
                If (Mid(UserString, c1, 1) <> "-") Then
                    rmessage = "Bad"
                End If
            Next
            If rmessage = "Bad" Then
                Exit Sub
            End If

            ' Set the total count to zero
            TotalCount = 0

            ' Analyze contents of card string to make sure there's nothing
            ' going on here
            For c1 = 1 To 30

                ' If there's a character then...
                If (Asc(Mid(UserString, c1, 1)) <> 45) Then

                    ' See if it's below the ASCII subscript of zero
                    If (Asc(Mid(UserString, c1, 1)) < 48) Then
                        rmessage = "Bad"
                    Else
                        ' See if it's above the ASCII subscript for ? (Y)
                        If (Asc(Mid(UserString, c1, 1)) > 90) Then
                            rmessage = "Bad"
                        Else
                            ' See if it's between 9 and A
                            If (Asc(Mid(UserString, c1, 1)) > 57 And _
                            Asc(Mid(UserString, c1, 1)) < 65) Then
                                rmessage = "Bad"
                            End If
                        End If
                    End If

                    ' Moving along...

                    ' If it's not "Bad" then...
                    If (rmessage <> "Bad") Then
                        TotalCount = TotalCount + Asc(Mid(UserString, c1, 1))
                    End If
                End If
            Next
            ' Tell me if the numbers "verified"
            If (rmessage = "Bad") Then
                Exit Sub
            End If

            dbCount = 0
            ' In this version we're going to reserve the right
            ' 4 characters for the card count in the CD
            ServerMessage = ""
            For c1 = 31 To 34
                ServerMessage = ServerMessage + Chr(Asc(Mid(UserString, c1, 1)) - 20)
            Next

            If Not IsNumeric(ServerMessage) Then
                rmessage = "Bad"
            End If

            ' If the RealDig or EncryptDigits variable is
            ' "Bad", skip this part and get out.
            If (rmessage <> "Bad") Then
                dbCount = CType(ServerMessage, Integer)
                ' The checksum must match exactly. If it does, the 69-character host string is
                ' decoded instead of the user string.
                If (TotalCount = dbCount) Then
                    rmessage = "OK"
                Else
                    rmessage = "Bad"
                End If
            End If
            If (rmessage <> "OK") Then
                Exit Sub
            End If

            'the long host string must be present here
            If Len(HostString) <> 69 Then
                rmessage = "Bad"
                Exit Sub
            End If

            tMessage = HostString
        Else
            rmessage = "Bad"
            Exit Sub

        End If
        ' get user name 


        CardMessage = ""
        ' Decodes ten groups of six characters, stepping seven at a time so that each group's
        ' trailing dash is skipped. The character at LetterCount*7+c1+1 is looked up in karray.
        ' The serialcount digit for its position within the group is subtracted, the result wraps
        ' into 0..35, and it is then mapped to '0'-'9' or 'A'-'Z'. Example: table index 2 minus
        ' digit 5 gives -3, which wraps to 33, and 33+55=88 gives "X".
        For LetterCount = 0 To 9
            For c1 = 0 To 5

                ' If the character is not "-" then...
                If (Mid(tMessage, (CType(((LetterCount * 7) + c1), Integer) + 1), 1) <> "-") Then
                    ' A character that is not in karray adds nothing here, so the decoded message
                    ' comes out shorter and cannot equal ClickOK.
                    For RealDig = 0 To 35

                        ' When we find the match...
                        If (karray(RealDig) = Mid(tMessage, (CType(((LetterCount * 7) + c1), Integer) + 1), 1)) Then

                            ' ... reverse the algorithm & add the
                            ' character to the message
                            ReverseCount = CType(RealDig, Integer) - CType(Mid(serialcount, (c1 + 1), 1), Integer)
                            If (ReverseCount < 0) Then
                                ReverseCount = ReverseCount + 36
                            End If
                            If (ReverseCount < 10) Then
                                ReverseCount = ReverseCount + 48
                            Else
                                ReverseCount = ReverseCount + 55
                            End If
                            CardMessage = CardMessage + Chr(ReverseCount)
                        End If
                    Next
                Else

                    ' Add the character to the message
                    CardMessage = CardMessage + "-"
                End If
            Next
            If (LetterCount <> 9) Then

                ' Add the "-" after every 6 characters...
                CardMessage = CardMessage + "-"
            End If

            ' ... & keep going until all characters are analyzed
        Next
        ' A match only happens when the decoded card equals ClickOK exactly, including its nine
        ' dashes. Any other result leaves CardCheck False and sends RegCheck down the trial path.
        If CardMessage = ClickOK Then
            'set boolean to stop click ok form
            CardCheck = True

            'create machine name from user input for vadliation during load
            Dim School As New School
            ' Keeps at most the first 8 characters of the signed-in user name.
            UserNameCheck = Microsoft.VisualBasic.Left(My.User.Name, 8)
            MachineNameCheck = School.FileEncrypt(UserNameCheck)

        End If

    End Sub

    Private Sub InitCardSizes()
        dig1(0) = 3
        dig1(1) = 5
        dig1(2) = 1
        dig1(3) = 4
        dig1(4) = 2
        dig1(5) = 7
        dig1(6) = 0
        dig1(7) = 8
        dig1(8) = 9
        dig1(9) = 6
        dig2(0) = 8
        dig2(1) = 4
        dig2(2) = 1
        dig2(3) = 6
        dig2(4) = 9
        dig2(5) = 7
        dig2(6) = 0
        dig2(7) = 2
        dig2(8) = 5
        dig2(9) = 3
        dig3(0) = 2
        dig3(1) = 3
        dig3(2) = 0
        dig3(3) = 5
        dig3(4) = 1
        dig3(5) = 4
        dig3(6) = 8
        dig3(7) = 6
        dig3(8) = 7
        dig3(9) = 9
        dig4(0) = 1
        dig4(1) = 0
        dig4(2) = 9
        dig4(3) = 7
        dig4(4) = 3
        dig4(5) = 5
        dig4(6) = 6
        dig4(7) = 2
        dig4(8) = 4
        dig4(9) = 8
        dig5(0) = 8
        dig5(1) = 0
        dig5(2) = 6
        dig5(3) = 4
        dig5(4) = 5
        dig5(5) = 7
        dig5(6) = 2
        dig5(7) = 9
        dig5(8) = 1
        dig5(9) = 3
        dig6(0) = 2
        dig6(1) = 6
        dig6(2) = 3
        dig6(3) = 1
        dig6(4) = 7
        dig6(5) = 0
        dig6(6) = 8
        dig6(7) = 5
        dig6(8) = 4
        dig6(9) = 9
        ' Build the Click OK string by cycling through the
        ' check message list array (MessageList) and adding
        ' each character to the string. The ClickOK string
        ' will be used later to translate the actual test card.
        ClickOK = ""
        For i = 0 To 9
            ClickOK = ClickOK + Strings.Left(MessageList(i), 6)
            If (i < 9) Then

                ' Add the "-" after every 6 characters/skip this
                ' on the last time through.
                ClickOK = ClickOK + "-"
            End If
        Next

    End Sub

    Private Sub InitForeignCharacters()
        karray(0) = "U"
        karray(1) = "I"
        karray(2) = "R"
        karray(3) = "8"
        karray(4) = "3"
        karray(5) = "X"
        karray(6) = "S"
        karray(7) = "5"
        karray(8) = "Y"
        karray(9) = "V"
        karray(10) = "9"
        karray(11) = "2"
        karray(12) = "O"
        karray(13) = "L"
        karray(14) = "C"
        karray(15) = "0"
        karray(16) = "E"
        karray(17) = "G"
        karray(18) = "6"
        karray(19) = "M"
        karray(20) = "K"
        karray(21) = "D"
        karray(22) = "P"
        karray(23) = "1"
        karray(24) = "Z"
        karray(25) = "J"
        karray(26) = "W"
        karray(27) = "A"
        karray(28) = "B"
        karray(29) = "7"
        karray(30) = "T"
        karray(31) = "F"
        karray(32) = "4"
        karray(33) = "H"
        karray(34) = "Q"
        karray(35) = "N"
        ' Start the variables out fresh each time
        MessageList(0) = "000015 Click OK."
        MessageList(1) = "Q19D9R Flip card."
        MessageList(2) = "CHX9E7 Correct answer!"
        MessageList(3) = "QQYUFK Wrong answer!"
        MessageList(4) = "THWN9U Try again."
        MessageList(5) = "34NF82 Start over."
        MessageList(6) = "2MM70G Go to first card."
        MessageList(7) = "R6HF9Z Go to last card."
        MessageList(8) = "8QZ78V Press esc key."
        MessageList(9) = "0CXR7A Start new cardset."


    End Sub


End Class
