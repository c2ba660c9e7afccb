''' <summary>
''' Confirmation dialog that records the choice in DoImport: Continue sets it True before closing,
''' while Cancel or any other close leaves it False.
''' </summary>
Public Class FormList1

    Friend DoImport As Boolean = False

    Private Sub FormList1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DoImport = False
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        DoImport = False
        Close()
    End Sub

    Private Sub ButtonContinue_Click(sender As Object, e As EventArgs) Handles ButtonContinue.Click
        DoImport = True
        Close()
    End Sub

End Class
