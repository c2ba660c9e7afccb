' Lists the speech recognizer's alternate phrases for the result in Form1.EmEventArgsCopy,
' numbered from 1 and capped at 20, and selects the first one.
Imports System.Windows.Forms

Public Class FormCorrect

    Friend ReplacementWord As String
    Friend InitialWord As String

    Private Sub FormCorrect_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Call InitializeList()

    End Sub

    Private Sub InitializeList()
        Dim i As Integer = 1
        ListBoxAlternates.Items.Clear()
        For Each phrase As System.Speech.Recognition.RecognizedPhrase _
                  In Form1.EmEventArgsCopy.Result.Alternates
            ' For example, the first phrase shows as "<b>  1</b>.  text", with the tags shown as
            ' plain text.
            ListBoxAlternates.Items.Add("<b>  " & i & "</b>" & ".  " & phrase.Text.ToString)


            i = i + 1
            '' do not list more than 20 choices
            If i > 20 Then Exit For
        Next
        ListBoxAlternates.SelectedIndex = 0
    End Sub

End Class
