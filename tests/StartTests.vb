<Collection("App")>
Public Class StartTests
    <Fact, Trait("Run", "first")>
    Public Sub FirstStartShowsLicenceThenMainWindow()
        Assert.Contains(Dialogs.Seen, Function(s) s.Contains("Licence") OrElse s.Contains("EULA") OrElse s.Contains("License"))
        Assert.True(AppFixture.Main.Visible)
        Assert.Equal(0, Dialogs.Pending)
    End Sub
End Class
