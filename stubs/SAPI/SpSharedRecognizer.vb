' Stand-in for SAPI: the shared recognizer, whose only use here is the add/remove-word dialog, shown as a plain message naming the word.
Namespace SpeechLib

    <ProgId("SAPI.SpSharedRecognizer")>
    Public Class SpSharedRecognizer

        Public Sub DisplayUI(ByVal hWndParent As Integer, ByVal Title As String, ByVal TypeOfUI As String, Optional ByVal ExtraData As Object = Nothing)
            If TypeOfUI <> "AddRemoveWord" Then Throw New COMException("This dialog is not available: " & TypeOfUI)
            MessageBox.Show("Add or remove a word in the Speech Dictionary." & vbCrLf & vbCrLf & "Word: """ & CStr(ExtraData) & """", "Speech Dictionary", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class

End Namespace
