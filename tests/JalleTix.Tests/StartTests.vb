' Start-up, trial dates and the trial dialog (FormLaunch.RegCheck, GetDates, FormSchool).
Public Class StartTests

    <Fact>
    Public Sub TheTrialPathOpensTheEditorWindow()
        ' Getting Editor starts the program once and passes the trial dialog, so the window is
        ' already up.
        Dim ed = UI.Editor
        Assert.True(UI.Run(Function() ed.Visible))
        Assert.False(UI.Launch.CardCheck)
        ' The trial must have started 0 to 29 days ago: a start 12 days back passes, 30 days back
        ' fails.
        Assert.InRange(DateDiff(DateInterval.Day, UI.Launch.TrialDate, Today), 0, 29)
        Assert.Empty(UI.Errors)
    End Sub

    ''' <summary>
    ''' Three trial stores; the test deletes and rewrites them and restores their earlier text.
    ''' </summary>
    Private Shared ReadOnly TrialFiles As String() = {
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "JalleTix Software", "JalleTix.config"),
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "GALDETRO Tools", "Speech.dat"),
        Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "JalleTix", "JalleTix.config")}

    Private Shared Function GetDates() As Date
        ' Runs the launcher's private GetDates on the UI thread, then returns the TrialDate it
        ' set.
        UI.Call(UI.Launch, "GetDates")
        Return UI.Launch.TrialDate
    End Function

    <Fact>
    Public Sub GetDatesWritesTheFirstStartReadsItBackAndDistrustsFilesThatDisagree()
        UI.Start()
        ' Each file's text, or Nothing if it is absent, so Finally can restore or delete it.
        Dim kept = TrialFiles.Select(Function(f) If(File.Exists(f), File.ReadAllText(f), Nothing)).ToArray
        Dim trial = UI.Launch.TrialDate
        Dim s As New School
        Try
            For Each f In TrialFiles
                File.Delete(f)
            Next
            ' first start: both stores are written and the trial starts today
            Assert.Equal(Today, GetDates())
            Assert.True(File.Exists(TrialFiles(0)) AndAlso File.Exists(TrialFiles(1)) AndAlso File.Exists(TrialFiles(2)))
            ' The first store holds the file-encrypted date and the second the DB-encrypted one,
            ' each on its first line.
            Assert.Equal(Today.ToShortDateString, s.FileDecrypt(File.ReadAllLines(TrialFiles(0))(0)))
            Assert.Equal(Today.ToShortDateString, s.DBDecrypt(File.ReadAllLines(TrialFiles(1))(0)))

            ' a later start reads the stored day back
            Dim started = Today.AddDays(-12)
            File.WriteAllText(TrialFiles(0), s.FileEncrypt(started.ToShortDateString))
            File.WriteAllText(TrialFiles(1), s.DBEncrypt(started.ToShortDateString))
            Assert.Equal(started, GetDates())

            ' stores that disagree put the trial start 50 days back
            File.WriteAllText(TrialFiles(1), s.DBEncrypt(Today.ToShortDateString))
            ' Store 0 says 12 days ago and store 1 says today. The disagreement puts the start 50
            ' days back, beyond the 30-day trial.
            Assert.Equal(Today.AddDays(-50), GetDates())
        Finally
            For i = 0 To TrialFiles.Length - 1
                If kept(i) Is Nothing Then File.Delete(TrialFiles(i)) Else File.WriteAllText(TrialFiles(i), kept(i))
            Next
            UI.Launch.TrialDate = trial
        End Try
    End Sub

    <Fact>
    Public Sub TheTrialDialogCountsDaysLeftAndRefusesContinueAfterThirty()
        UI.Start()
        Dim trial = UI.Launch.TrialDate
        Try
            ' A start 5 days back leaves 25 days; a start 40 days back leaves 0, not a negative
            ' count.
            For Each t In {New With {.Started = 5, .Left = 25}, New With {.Started = 40, .Left = 0}}
                UI.Launch.TrialDate = Today.AddDays(-t.Started)
                Dim shown = UI.Run(Function()
                                       Dim school As New FormSchool
                                       school.Show()
                                       ' The values are copied before Close, inside the same
                                       ' UI.Run.
                                       Dim r = New With {school.LabelTime.Text, school.ProgressBar1.Value, school.ButtonContinue.Enabled, school.SchoolChoice}
                                       school.Close()
                                       Return r
                                   End Function)
                Assert.Equal("You have " & t.Left & " out of 30 days remaining in the trial period.", shown.Text)
                Assert.Equal(t.Left, shown.Value)
                Assert.Equal(t.Left > 0, shown.Enabled)
                Assert.Equal(If(t.Left > 0, "Continue", "Exit"), shown.SchoolChoice)
            Next
        Finally
            UI.Launch.TrialDate = trial
        End Try
    End Sub

End Class
