Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Sub StartTakesTheStoredSettingsAndRecordsTheFirstRun()
        Dim Settings = Global.ImageArranger.My.MySettings.Default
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

    <Fact>
    Sub ExitEndsTheProgram()
        Dim Program = Process.Start(New ProcessStartInfo("mono", """" & GetType(Global.ImageArranger.Form1).Assembly.Location & """") With {.UseShellExecute = False})
        ' File at the left of the menu bar, then Exit, the third item of its menu.
        Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""^Image Arranger$"" mousemove --window %1 30 15 click 1 sleep 0.5 mousemove --window %1 60 84 click 1") With {.UseShellExecute = False})
        Assert.True(Program.WaitForExit(20000))
    End Sub
End Class
