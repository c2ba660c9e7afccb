Public Class FormNewStyle

    ''' <summary>
    ''' True only when the dialog was closed with OK. Form1 reads it, with TextEditName and
    ''' ComboBoxEditType, after ShowDialog returns.
    ''' </summary>
    Friend CancelOK As Boolean = False

    Private Sub FormNewStyle_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Reset on each showing of the default instance, so Cancel or the title bar leaves it False.
        If Not Visible Then Exit Sub
        CancelOK = False
        TextEditName.Text = ""
        ComboBoxEditType.SelectedIndex = 0
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        CancelOK = False
        Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim NewName As String = Trim(TextEditName.Text)

        ' FormLaunch.StyleNames holds the document's style names, filled by Form1 just before
        ' the dialog is shown. A linked style also takes the name plus " char".
        If NewName = "" Then
            MessageBox.Show("Please enter a name for the new style.", "New Style", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If FormLaunch.StyleNames.Contains(NewName) OrElse (ComboBoxEditType.SelectedIndex = 2 AndAlso FormLaunch.StyleNames.Contains(NewName & " char")) Then
            MessageBox.Show("A style named """ & NewName & """ already exists. Please enter another name.", "New Style", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        CancelOK = True
        Close()
    End Sub

End Class
