''' <summary>
''' Adds or removes every listed word in the current user's SAPI speech lexicon, with the combo box
''' choosing which. Shown puts the combo box on its first entry and the progress bar at zero. Import
''' rescales the bar to the word count and steps it once per word. A failure on one word is ignored,
''' and the completion message appears before closing, even when the list is empty.
''' </summary>
Public Class FormList2

    Private Sub FormList2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        InitComboBox()
        ProgressBarControl1.Properties.Step = 1
        ProgressBarControl1.Properties.PercentView = False
        ProgressBarControl1.Properties.Maximum = 100
        ProgressBarControl1.Properties.Minimum = 0
        ProgressBarControl1.Position = 0
    End Sub

    Private Sub InitComboBox()
        ComboBoxAddRemove.SelectedIndex = 0
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    Private Sub ButtonImport_Click(sender As Object, e As EventArgs) Handles ButtonImport.Click

        If ListBoxControl1.Items.Count > 0 Then
            ProgressBarControl1.Properties.Step = 1
            ProgressBarControl1.Properties.PercentView = False
            ' With 4 words, Maximum is 4 and four single steps fill the bar.
            ProgressBarControl1.Properties.Maximum = ListBoxControl1.Items.Count
            ProgressBarControl1.Properties.Minimum = 0

            For Each item In ListBoxControl1.Items()

                Dim spObjectToken As Object, spLexicon As Object
                spObjectToken = CreateObject("SAPI.SpObjectToken")
                spObjectToken.SetId("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Speech\CurrentUserLexicon")
                spLexicon = spObjectToken.CreateInstance

                Try
                    ' Index 0 means add, and any other index means remove.
                    If ComboBoxAddRemove.SelectedIndex = 0 Then
                        spLexicon.AddPronunciation(item, 1033, 0)
                    Else
                        spLexicon.RemovePronunciation(item, 1033, 0)
                    End If
                Catch ex As Exception
                    ' Do nothing.
                End Try
                ProgressBarControl1.PerformStep()
                ProgressBarControl1.Update()
            Next
        End If

        Dim Result As DialogResult = MessageBox.Show("The Speech Dictionary has been updated.", "Speech Dictionary", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Close()

    End Sub

End Class
