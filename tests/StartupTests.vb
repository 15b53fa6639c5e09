''' <summary>
''' Checks the add-in's life in the test host: the host's add-in must be the global instance, and
''' its explorer carries one toolbar with a Flyout Preview toggle and a Settings button. The
''' toggle's state follows TurnFlyoutOn. Turning the preview off keeps an already open flyout and
''' stops new ones after the settings are reloaded, while turning it on again lets the next
''' selection open one. OnShutdown, called through IOfficeEntryPoint, stores the on/off state each
''' time, but stores the flyout's moved position only when SavePosition is set; the last test clears
''' that flag and reloads.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub StartsInTheHostWithItsToolbar()
        Assert.Same(Host.AddIn, Global.FlyoutAutoPreview.Globals.FlyoutAutoPreview)
        Dim bar As Microsoft.Office.Core.CommandBar = Host.Explorer.CommandBars.Cast(Of Microsoft.Office.Core.CommandBar)().Single()
        Assert.Equal("FlyoutAutoPreview", bar.Name)
        Assert.True(bar.Visible)
        Assert.Equal(Host.Settings.TurnFlyoutOn, Host.ToolbarButton("Flyout Preview").Checked)
        Assert.NotNull(Host.ToolbarButton("Settings"))
    End Sub

    <Fact>
    Public Sub ToggleTurnsThePreviewOffAndOnAndLeavesAnOpenFlyoutOpen()
        Dim toggle As ToolStripButton = Host.ToolbarButton("Flyout Preview")
        Host.SelectItems(0)
        Dim open As Global.FlyoutAutoPreview.FlyoutView = Host.Flyouts().Single()
        toggle.PerformClick()
        Assert.False(toggle.Checked)
        Assert.False(open.IsDisposed)
        Host.ReloadSettings()
        Host.SelectItems(1)
        Assert.Empty(Host.Flyouts())
        toggle.PerformClick()
        Assert.True(toggle.Checked)
        Host.SelectItems(1)
        Assert.Single(Host.Flyouts())
    End Sub

    <Fact>
    Public Sub ShutdownSavesTheOnOffStateAndThePositionOnlyWhenSavePositionIsOn()
        Dim entry As Microsoft.VisualStudio.Tools.Office.IOfficeEntryPoint = Host.AddIn
        Host.SelectItems(0)
        Host.Flyouts().Single().SetDesktopLocation(40, 50)
        Host.ToolbarButton("Flyout Preview").PerformClick()
        Host.SelectItems()
        entry.OnShutdown()
        Assert.False(Host.Settings.TurnFlyoutOn)
        Assert.Equal(0, Host.Settings.PositionX)

        Host.Settings.SavePosition = True
        Host.ReloadSettings()
        Host.ToolbarButton("Flyout Preview").PerformClick()
        Host.SelectItems(0)
        Host.Flyouts().Single().SetDesktopLocation(40, 50)
        Host.SelectItems()
        entry.OnShutdown()
        Assert.True(Host.Settings.TurnFlyoutOn)
        Assert.Equal(40, Host.Settings.PositionX)
        Assert.Equal(50, Host.Settings.PositionY)
        Host.Settings.SavePosition = False
        Host.ReloadSettings()
    End Sub
End Class
