Public Class StartupTests

    <Fact>
    Public Sub StartsInTheHost()
        Assert.Same(Host.AddIn, Global.FlyoutAutoPreview.Globals.FlyoutAutoPreview)
        Assert.True(Host.Application.ActiveExplorer().Visible)
    End Sub
End Class
