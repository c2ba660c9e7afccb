''' <summary>
''' Lets the user edit the shared word list in FormLaunch.BlockList through a list box, and saves it
''' on OK. Showing the form copies the shared list into the list box. Add and Remove change only the
''' list box and mark it dirty. OK rebuilds the shared list from the list box, writes it to a text
''' file under the user's application data folder, then closes. Closing by any other path with
''' unsaved changes asks for confirmation first.
''' </summary>
Public Class FormBlockedList
    Private DirtyFlag As Boolean = False
    ''' <summary>
    ''' Set only by OK, so that the Close it calls is not stopped by the unsaved-changes prompt.
    ''' </summary>
    Private CancelOK As Boolean = False

    Private Sub FormBlockedList_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        InitControls()

    End Sub

    Private Sub InitControls()
        ListBoxControl1.Items.Clear()
        For Each w In FormLaunch.BlockList
            ListBoxControl1.Items.Add(w)
        Next

        TextEditAdd.Text = ""

        DirtyFlag = False
        CancelOK = False
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        If TextEditAdd.Text <> "" Then
            ' Input is lowercased and trimmed, then split on single spaces; "Foo  bar" gives
            ' "foo", "", "bar", and the empty piece is skipped below.
            Dim words As String() = Split(Trim(LCase(TextEditAdd.Text)), " ")
            For Each word As String In words
                If Trim(word) <> "" AndAlso Not (ListBoxControl1.Items.Contains(Trim(word))) Then
                    ' Each new word goes to the top, so "foo bar" ends up with bar listed above
                    ' foo; words already in the list are skipped.
                    ListBoxControl1.Items.Insert(0, Trim(word))
                End If
            Next

            TextEditAdd.Text = ""
            DirtyFlag = True
        End If
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        If ListBoxControl1.SelectedIndex >= 0 Then
            ListBoxControl1.Items.RemoveAt(ListBoxControl1.SelectedIndex)
            DirtyFlag = True
        End If
    End Sub

    Private Sub FormBlockedList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DirtyFlag AndAlso Not (CancelOK) Then
            Dim diagRes As DialogResult = MessageBox.Show("Do you want to cancel without saving your changes?", "Cancel Changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            ' Both No and Cancel keep the form open; only Yes discards the edits.
            If diagRes <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim BlockListFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\JalleTix\blocklist.txt"
        If DirtyFlag Then
            ' The shared list is cleared before writing; if the file write throws, the earlier
            ' words are put back and the form stays open.
            Dim oldWords As New List(Of String)
            For Each w In FormLaunch.BlockList
                oldWords.Add(w)
            Next
            FormLaunch.BlockList.Clear()

            Try
                ' False overwrites the file, so it holds only the words saved this time.
                Using sw As New System.IO.StreamWriter(BlockListFile, False)
                    For Each w In ListBoxControl1.Items
                        If Trim(w) <> "" Then
                            FormLaunch.BlockList.Add(Trim(w))
                            sw.WriteLine(Trim(w))
                        End If
                    Next
                End Using

            Catch ex As Exception
                'there was an error writing the file, so keep the earlier list and the form open
                FormLaunch.BlockList.Clear()
                For Each w In oldWords
                    FormLaunch.BlockList.Add(w)
                Next
                MessageBox.Show("The blocked list could not be saved: " & ex.Message, "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        CancelOK = True
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        CancelOK = False
        Me.Close()
    End Sub
End Class
