Imports System.Data.SqlServerCe
Imports Xunit

Public Class MainMenuTests
    Inherits FormTest

    <Fact()> Public Sub FirstStartCreatesSettingsDisablesContinueAndBindsDatabase()
        Dim menu As Welcome = MainMenu()

        Assert.Equal(New Object() {"0", "0", ""}, {Setting("NoQ"), Setting("Jo"), Setting("qs")})
        Assert.False(menu.ContinueButton.Enabled)
        Assert.True(menu.StartNewButton.Enabled)
        Dim device As New SqlCeConnection("Data Source = \My Documents\evtanex.sdf;Password=" & DeviceGuid)
        device.Open()
        device.Close()
        Assert.ThrowsAny(Of Exception)(Sub() Call New SqlCeConnection("Data Source = \My Documents\evtanex.sdf;Password=").Open())
    End Sub

    <Fact()> Public Sub AboutOpensFromItsMenuAndClosingReturnsToMainMenu()
        Dim menu As Welcome = MainMenu()

        menu.AboutMenu.PerformClick()
        Dim about As About = Shown(Of About)()
        Assert.False(menu.Visible)
        Assert.Contains("Version 2.0", about.Label1.Text)

        about.Close()
        Assert.NotSame(menu, Shown(Of Welcome)())
    End Sub
End Class
