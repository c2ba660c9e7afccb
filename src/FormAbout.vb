''' <summary>
''' Shows the application's version from the assembly info in a label when the form loads, and
''' closes on OK.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Close()
    End Sub

End Class
