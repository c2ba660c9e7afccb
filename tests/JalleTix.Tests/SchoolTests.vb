' The trial dates are stored through School's DES helpers (FormLaunch.GetDates).
Public Class SchoolTests

    <Fact>
    Public Sub FileAndDBEncryptionRoundTripAndRefuseWhatTheyCannotRead()
        Dim s As New School
        Dim fileText = s.FileEncrypt("15/12/2026")
        Dim dbText = s.DBEncrypt("15/12/2026")
        Assert.NotEqual("15/12/2026", fileText)
        Assert.NotEqual(fileText, dbText)
        Assert.Equal("15/12/2026", s.FileDecrypt(fileText))
        Assert.Equal("15/12/2026", s.DBDecrypt(dbText))
        ' each key pair reads only its own text, and garbage gives ""
        Assert.NotEqual("15/12/2026", s.DBDecrypt(fileText))
        Assert.Equal("", s.FileDecrypt("not base64!"))
        Assert.Equal("", s.DBDecrypt(""))
    End Sub

End Class
