Public Class StartTests

    <Fact>
    Public Sub TheTrialPathOpensTheEditorWindow()
        Dim ed = UI.Editor
        Assert.True(UI.Run(Function() ed.Visible))
        Assert.Empty(UI.Errors)
    End Sub

End Class
