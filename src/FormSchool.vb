Public Class FormSchool
    ''' <summary>
    ''' The dialog's result. It stays "Continue" unless the user picks Exit or the trial has run
    ''' out.
    ''' </summary>
    Friend SchoolChoice As String = "Continue"

    Private Sub FormSchool_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Form stuff
        Me.TopMost = True

        'Figure out how much time remains
        Dim DaysLeft As Integer
        ' Days since TrialDate are negative, so a start five days ago gives -5 + 30 = 25.
        DaysLeft = DateDiff(DateInterval.Day, Today.Date, FormLaunch.TrialDate) + 30
        ' Kept at zero or more because ProgressBar1.Value must stay within 0..30.
        If DaysLeft < 0 Then DaysLeft = 0

        'Set the form elements
        ProgressBar1.Value = DaysLeft
        LabelTime.Text = "You have " & DaysLeft & " out of 30 days remaining in the trial period."

        'Stop the button if too long
        If DaysLeft <= 0 Then
            'Evaluation date is past
            ButtonContinue.Enabled = False
            ' Closing the window with Continue disabled must still mean Exit.
            SchoolChoice = "Exit"
        Else
            'Evaluation is still ongoing, consume the keys
            Dim NextSchool As New School
            FormLaunch.UserNameCheck = Strings.Left(My.User.Name, 8)
            FormLaunch.MachineNameCheck = NextSchool.FileEncrypt(FormLaunch.UserNameCheck)
        End If

    End Sub

    Private Sub ButtonContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonContinue.Click
        Me.Close()
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        SchoolChoice = "Exit"
        Me.Close()
    End Sub

    Private Sub ButtonOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOrder.Click
        'Visit the DW website
        Me.TopMost = False
        ' Dropping TopMost lets the browser window appear above this dialog.
        Call System.Diagnostics.Process.Start("http://www.product-site.example")
    End Sub

    Private Sub ButtonKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKey.Click
        'Open cards form
        FormCards.ShowDialog(Me)

        'Now check for a keys
        If FormLaunch.CardCheck Then
            'Key accepted. Assign a key pair, and now simply close.
            SchoolChoice = "Continue"

            'Consume keys
            Dim NextSchool As New School
            FormLaunch.UserNameCheck = Strings.Left(My.User.Name, 8)
            FormLaunch.MachineNameCheck = NextSchool.FileEncrypt(FormLaunch.UserNameCheck)

            'Close
            Me.Close()
        Else
            'Key not accepted.
            FormLaunch.RegAttempts = FormLaunch.RegAttempts + 1
            ' The count lives on FormLaunch, so it carries across repeated key dialogs. End stops
            ' the program at once.
            If FormLaunch.RegAttempts >= 3 Then
                End
            End If
        End If
    End Sub

End Class
