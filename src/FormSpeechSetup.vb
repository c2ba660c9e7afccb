''' <summary>
''' Explains the Windows Speech Recognition setup steps, opens its Control Panel page or a test
''' dialog on request, and records the user's opt-out when the form closes. The checkbox is cleared
''' on every show and read only at closing, so only a tick present at close changes the setting.
''' </summary>
Public Class FormSpeechSetup

    Private Sub FormInitSpeech_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        InitText()
        CheckEditDoNotShow.Checked = False
    End Sub
    Private Sub InitText()
        MemoEdit1.Text = "Before using the Dictation feature in JalleTix, you'll need to set up Windows Speech Recognition, and pass the Speech Recognition test." & vbCrLf & vbCrLf & _
                "There are four steps to set up Speech Recognition:" & vbCrLf & vbCrLf & _
                "1. Start Speech Recognition" & vbCrLf & _
                "2. Set up your microphone" & vbCrLf & _
                "3. Take the Speech Tutorial" & vbCrLf & _
                "4. Train your computer to better understand you" & vbCrLf & vbCrLf & _
                "After you finish the setup, take the Speech Recognition test."
    End Sub


    Private Sub ButtonOpenCPL_Click(sender As Object, e As EventArgs) Handles ButtonOpenCPL.Click
        Try

            ' Opens the Speech Recognition options in Control Panel, minimized but focused; a
            ' failure to launch is ignored.
            Shell("control /name Microsoft.SpeechRecognitionOptions", AppWinStyle.MinimizedFocus)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        ' The test dialog is modal and owned by this form's owner.
        FormSpeechCheck.ShowDialog(Owner)
    End Sub

  
    Private Sub FormSpeechSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CheckEditDoNotShow.Checked = True Then
            ' An unticked box leaves the setting unchanged, so closing never turns it back on.
            My.Settings.ShowInitSpeech = False
        End If
    End Sub
End Class
