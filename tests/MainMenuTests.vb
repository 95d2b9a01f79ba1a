Imports System.Data.SqlServerCe
Imports System.Linq
Imports Xunit

Public Class MainMenuTests
    Inherits FormTest

    <Fact()> Public Sub FirstStartCreatesSettingsDisablesContinueAndBindsDatabase()
        Dim menu As Welcome = MainMenu()

        ' FormTest deleted the settings key before the test, so these three values are the ones
        ' the first start of the main menu wrote.
        Assert.Equal(New Object() {"0", "0", ""}, {Setting("NoQ"), Setting("Jo"), Setting("qs")})
        Assert.False(menu.ContinueButton.Enabled)
        Assert.True(menu.StartNewButton.Enabled)
        ' Opening with the device GUID as password succeeds and opening with the empty password
        ' fails, which shows that the first start gave the database this device's GUID as its
        ' password.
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
        ' Closing About brings back a Welcome form that is not the menu instance it started from.
        Assert.NotSame(menu, Shown(Of Welcome)())
    End Sub

    Private Shared Function Layout(ByVal screen As Form) As String
        ' The bounds of every control are joined, so a move or resize of any control changes the
        ' string.
        Return String.Join(";", screen.Controls.Cast(Of Control)().Select(Function(c) c.Bounds.ToString()))
    End Function

    ''' <summary>
    ''' On the test command's screen, twice the 240x320 design, showing each screen scales it and
    ''' activations, as after the help window closes, leave it so.
    ''' </summary>
    <Fact()> Public Sub EachScreenScalesOnceHoweverOftenItIsActivated()
        For Each screen As Form In {New Welcome, New About, New Options, New download}
            Using screen
                Dim design As String = Layout(screen)
                screen.Show()
                ' Activation is the step that scales, so the layout differs after the first
                ' activation. The second activation must leave it unchanged, which shows that
                ' scaling is not applied twice.
                Raise(screen, "OnActivated", EventArgs.Empty)
                Dim scaled As String = Layout(screen)
                Assert.NotEqual(design, scaled)
                Raise(screen, "OnActivated", EventArgs.Empty)
                Assert.Equal(scaled, Layout(screen))
            End Using
        Next
    End Sub
End Class
