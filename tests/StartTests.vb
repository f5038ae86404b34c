Imports TelleVia

Public Class StartTests

    <Fact>
    Public Sub FirstStartLoadsMainWindowAndAsksOwnerName()
        If AppDriver.InParent() Then Return
        AppDriver.FreshInstall()
        Using App As New AppDriver
            App.WaitForm(Of GetUserInfo)()
            Assert.Single(Application.OpenForms.OfType(Of MainScreen))
            Assert.True(File.Exists(Path.Combine(AppDriver.AppConfigDir, "AppConfig.txt")))
        End Using
    End Sub

End Class
