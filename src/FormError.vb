''' <summary>
''' Shows an error window that Button1 closes.
''' </summary>
Public Class FormError
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Close this form.
        Me.Close()
    End Sub
End Class
