Public Class FormAddWord
    ''' <summary>
    ''' Callers must set this before showing the form, because Shown reads it.
    ''' </summary>
    Friend SelectedWord As String
    Private SelectedWordPron As String


    Private Sub FormAddWord_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Prefill the textbox with the selected word
        InitTextbox()
    End Sub

    Private Sub InitTextbox()
        Dim SplitString() As String
        'strip out the pronunciation of the selected word
        SplitString = Split(SelectedWord, " (")
        TextEditSelectedWord.Text = SplitString(0)
        SelectedWordPron = ""
        If UBound(SplitString) > 0 Then
            ' Drops the closing bracket, so "read (R EH D)" gives "R EH D"; assumes the text after
            ' " (" ends with ")".
            SelectedWordPron = Strings.Left(SplitString(1), Len(SplitString(1)) - 1)
            'if word is blocked ignore the pronunciation
            If SelectedWordPron = "BLOCKED" Then SelectedWordPron = ""
        End If
    End Sub


    Private Sub ButtonPlay_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlay.Click
        Dim sap
        ' Late-bound SAPI voice, created anew on each click.
        sap = CreateObject("Sapi.Spvoice")
        If SelectedWordPron <> "" Then
            ' Wrap the phonemes in a SAPI pron tag and pass SVSFIsXML (8) so they are spoken as phonemes.
            sap.speak("<pron sym=""" & SelectedWordPron & """/>", 8)
        Else
            sap.speak(TextEditSelectedWord.Text)
        End If

    End Sub
End Class
