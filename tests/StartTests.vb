<Collection("Program")>
Public Class StartTests
    Implements IDisposable

    <Fact>
    Sub StartTakesTheStoredSettingsAndRecordsTheFirstRun()
        Dim Settings = Global.ImageArranger.My.MySettings.Default
        Settings.FirstRun = True
        Settings.FirstOption = False
        Settings.ThumbnailSize = 150
        Settings.ColumnAmount = 3
        Settings.BetweenSpace = 12
        Settings.HorizontalBorder = 40
        Settings.TrueThumbnail = False
        Settings.ShowMenue = False
        Settings.PanelHeight = 90
        Dim Main = Ui.Start()
        Assert.Equal(150, Main.THSize)
        Assert.Equal(2, Main.Column)
        Assert.Equal(12, Main.BSpace)
        Assert.Equal(40, Main.HBorder)
        Assert.False(Main.TH)
        Assert.False(Main.MenuStrip1.Visible)
        Assert.Equal(90, Main.Panel1.Height)
        Assert.Equal(Today, Settings.StartDate)
        Assert.False(Settings.FirstRun)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Finish()
    End Sub
End Class
