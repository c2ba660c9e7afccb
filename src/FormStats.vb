' Shows the launch form's statistics in labels, copying them in whenever this dialog is activated;
' OK closes it.
Option Explicit On
Option Strict On

Public Class FormStats
    ''' <summary>
    ''' Running on Activated rather than Load refreshes the labels each time the dialog regains
    ''' focus, not only when first shown.
    ''' </summary>
    Private Sub Stats_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        LabelPages.Text = My.Forms.FormLaunch.StatsPagecount
        LabelCharacters.Text = My.Forms.FormLaunch.StatsCharacters
        LabelCharactersAll.Text = My.Forms.FormLaunch.StatsCharactersAll
        LabelWords.Text = My.Forms.FormLaunch.StatsWordCount
        LabelParagraphs.Text = My.Forms.FormLaunch.StatsParagraphs
    End Sub

    Private Sub ClickOK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub
End Class
