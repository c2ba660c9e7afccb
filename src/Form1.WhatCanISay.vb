' Handles a phrase recognized while the phrase popup is active, taken from RecEventArgsCopy:
' "cancel" or "close" hides the popup, "clear" reinitializes it, and any other text becomes the
' search term.
Option Explicit On

Imports System.Speech.Recognition

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub ParseWhatCanISay()
        ' Inspect the recognized phrase
        Dim ActionText As String = ""
        Dim EntryByIndex As Integer = 0
        ' Results from the BlockedWords grammar are ignored.
        If RecEventArgsCopy.Result.Grammar.Name.ToString = "BlockedWords" Then
        Else
            If RecEventArgsCopy.Result.Words.Count > 0 Then
                ' Trimmed and lowercased so that "Close " matches "close".
                Dim tmp As String = Trim(LCase(RecEventArgsCopy.Result.Text.ToString))
                If tmp = "cancel" Or tmp = "close" Then
                    PopupPhrases.HidePopup()
                    ShowingPhrases = False
                ElseIf tmp = "clear" Then
                    InitPopupPhrases()
                Else
                    ' The spoken text is placed in the search box before SearchPhrases runs.
                    TextEditSearch.Text = tmp
                    SearchPhrases()
                End If
            End If
        End If

    End Sub

End Class
