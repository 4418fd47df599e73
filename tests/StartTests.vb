''' <summary>
''' Checks start-up: stored settings reach Form1's fields and the run is recorded, a first start
''' spreads the grid over the 1152-pixel-wide screen, and Exit ends a separately started program
''' driven by clicks through xdotool.
''' </summary>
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
        ' Column holds one less than the stored ColumnAmount, so 3 columns give 2.
        Assert.Equal(2, Main.Column)
        Assert.Equal(12, Main.BSpace)
        Assert.Equal(40, Main.HBorder)
        Assert.False(Main.TH)
        Assert.False(Main.MenuStrip1.Visible)
        Assert.Equal(90, Main.Panel1.Height)
        ' Start records today as StartDate and clears FirstRun.
        Assert.Equal(Today, Settings.StartDate)
        Assert.False(Settings.FirstRun)
    End Sub

    <Fact>
    Sub FirstStartFillsA1152WideScreenWithFiveColumns()
        ' The five-column layout asserted below holds only for a display exactly this wide.
        Assert.Equal(1152, Screen.PrimaryScreen.Bounds.Width)
        Dim Main = Ui.Start()
        Dim Names = {"1.png", "2.png", "3.png", "4.png", "5.png", "6.png"}
        Ui.Open(Main, Ui.Pictures(Names), Names)
        Dim Shown = Main.Panel2.Controls.OfType(Of PictureBox)()
        Assert.Equal(5, Shown.Select(Function(p) p.Left).Distinct().Count())
        ' The right edge of the rightmost picture plus HBorder meets the screen edge, so the five
        ' columns fill the width exactly.
        Assert.Equal(1152, Shown.Max(Function(p) p.Right) + Main.HBorder)
    End Sub

    <Fact>
    Sub ExitEndsTheProgram()
        ' The program runs in its own mono process, so its ending can be awaited with WaitForExit.
        Dim Program = Process.Start(New ProcessStartInfo("mono", """" & GetType(Global.ImageArranger.Form1).Assembly.Location & """") With {.UseShellExecute = False})
        ' File at the left of the menu bar, then Exit, the third item of its menu.
        Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ""^Image Arranger$"" mousemove --window %1 30 15 click 1 sleep 0.5 mousemove --window %1 60 84 click 1") With {.UseShellExecute = False})
        ' Twenty seconds are allowed for the window to appear, both clicks to land and the process
        ' to exit.
        Assert.True(Program.WaitForExit(20000))
    End Sub
End Class
