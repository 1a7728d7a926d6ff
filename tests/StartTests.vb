Imports MFWin.MFWin

Public Class StartTests
    <Fact>
    Public Sub StartShowsBannerBehindLicence()
        Harness.Start()
        Assert.True(gWFECalc)
        Assert.Contains(Split(Trim(MFBanner), vbCrLf)(0), Harness.OutputText())
    End Sub
End Class
