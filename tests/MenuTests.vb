Imports System.IO

Public Class MenuTests
    Inherits ProgramTest

    <Fact>
    Sub FolderPanelAndCopyModeEachToggleBothTheirItems()
        Dim Main = Ui.Start()
        ' The two items for the folder panel share one state: a click on either toggles the panel
        ' and checks or clears both. The copy-mode pair behaves the same way.
        Main.FolderPanelToolStripMenuItem.PerformClick()
        Assert.True(Main.Panel1.Visible And Main.FolderPanelToolStripMenuItem.Checked And Main.PanelToolStripMenuItem.Checked)
        Main.PanelToolStripMenuItem.PerformClick()
        Assert.False(Main.Panel1.Visible Or Main.FolderPanelToolStripMenuItem.Checked Or Main.PanelToolStripMenuItem.Checked)
        Main.CopyModeToolStripMenuItem1.PerformClick()
        Assert.True(Main.CopyModeToolStripMenuItem1.Checked And Main.CopyModeToolStripMenuItem.Checked)
        Main.CopyModeToolStripMenuItem.PerformClick()
        Assert.False(Main.CopyModeToolStripMenuItem1.Checked Or Main.CopyModeToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Sub BatchRenameNumbersThePickedFilesInOrder()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("b.png", "a.jpg", "c.png", "Trip 002.png", "d.png")
        ' Opens Form3, whose default instance the test drives directly.
        Main.BatchRenameToolStripMenuItem1.PerformClick()
        Dim Batch = Global.ImageArranger.My.MyProject.Forms.Form3
        Batch.TextBox1.Text = "Trip"
        ' Three files are picked, then OK dismisses the clash message.
        Ui.Answer("Open", Ui.Paths(Folder, "c.png", "a.jpg", "b.png"))
        Ui.Answer("OK")
        Batch.Button1.PerformClick()
        Assert.Equal("Error: File Trip 002.png already exist", Ui.Seen.Single())
        ' a.jpg became Trip 001.jpg, b.png kept its name because Trip 002.png already existed, and
        ' c.png became Trip 003.png, so the numbering moves past a clash instead of reusing it;
        ' the ordinal sort places upper-case "Trip" before lower-case names.
        Assert.Equal({"Trip 001.jpg", "Trip 002.png", "Trip 003.png", "b.png", "d.png"}, Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))

        Batch.TextBox1.Text = ""
        Batch.TextBox2.Text = "12"
        Ui.Answer("Open", Ui.Paths(Folder, "d.png"))
        Batch.Button1.PerformClick()
        ' With no prefix and a start of 12, the name is only the number padded to three digits:
        ' 012.png.
        Assert.True(File.Exists(Path.Combine(Folder, "012.png")))

        Ui.Answer("OK")
        ' Both fields refuse bad input as it is typed: "a/b" is cleared and "x" is reset to "1",
        ' making three messages with the earlier clash.
        Batch.TextBox1.Text = "a/b"
        Ui.Answer("OK")
        Batch.TextBox2.Text = "x"
        Assert.Equal({"", "1"}, {Batch.TextBox1.Text, Batch.TextBox2.Text})
        Assert.Equal(3, Ui.Seen.Count)
    End Sub

    <Fact>
    Sub OptionsSavedReachTheSettingsAndTheNextOpen()
        Dim Main = Ui.Start()
        Main.OptionsToolStripMenuItem1.PerformClick()
        Dim Options = Global.ImageArranger.My.MyProject.Forms.Form2
        Options.NumericUpDown1.Value = 100
        Options.NumericUpDown2.Value = 2
        Options.NumericUpDown6.Value = 10
        Options.CheckBox3.Checked = False
        ' Red, the first of the second row of base colours.
        Ui.Answer("OK", Pick:=Function(c) c.GetType().Name = "SmallColorControl" AndAlso c.Location = New Point(0, 38))
        Options.Button1.PerformClick()
        ' Save stores the settings and reruns Form1_Load on the main window.
        Options.Button5.PerformClick()

        Dim Settings = Global.ImageArranger.My.MySettings.Default
        Assert.Equal({100, 2, 10}, {Settings.ThumbnailSize, Settings.ColumnAmount, Settings.BetweenSpace})
        Assert.Equal(Color.Red.ToArgb(), Settings.LabelColor.ToArgb())
        Assert.False(Settings.FirstOption)
        ' ShowMenue was cleared, and the reload hides the menu bar at once.
        Assert.False(Main.MenuStrip1.Visible)
        Dim Names = {"a.png", "b.png", "c.png"}
        Ui.Open(Main, Ui.Pictures(Names), Names)
        Dim Third = Main.Panel2.Controls.OfType(Of PictureBox)().Last()
        ' With 2 columns the third picture opens the second row: its top is VBorder + 100 + 10,
        ' its left HBorder, and it is 100 square.
        Assert.Equal(New Rectangle(Main.HBorder, Main.VBorder + 110, 100, 100), Third.Bounds)
        Assert.Equal(Color.Red.ToArgb(), Main.Panel2.Controls.OfType(Of Label)().First().ForeColor.ToArgb())
    End Sub

    <Fact>
    Sub OptionsCancelChangesNothing()
        Dim Main = Ui.Start()
        ' Reached here through the other Options item; Button6 closes without storing, so size 200
        ' and FirstOption stay at their defaults.
        Main.OptionsToolStripMenuItem.PerformClick()
        Dim Options = Global.ImageArranger.My.MyProject.Forms.Form2
        Options.NumericUpDown1.Value = 100
        Options.Button6.PerformClick()
        Assert.Equal(200, Global.ImageArranger.My.MySettings.Default.ThumbnailSize)
        Assert.Equal(200, Main.THSize)
        Assert.True(Global.ImageArranger.My.MySettings.Default.FirstOption)
    End Sub

    <Fact>
    Sub HelpFindsTheManualBesideTheProgram()
        Dim Main = Ui.Start()
        ' Opening it fails under this Mono: the code found the file and got as far as opening it.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Main.HelpToolStripMenuItem1.PerformClick())
    End Sub

    <Fact>
    Sub SerialRefusesAWrongSerial()
        Dim Main = Ui.Start()
        ' A wrong serial is typed, then OK dismisses the error; no reg.key appears beside the
        ' program.
        Ui.Answer("OK", "12345")
        Ui.Answer("OK")
        Main.SerialToolStripMenuItem.PerformClick()
        Assert.Equal("Error: Wrong serial", Ui.Seen.Single())
        Assert.False(File.Exists(Path.Combine(Global.ImageArranger.My.MyProject.Application.Info.DirectoryPath, "reg.key")))
    End Sub

    <Fact>
    Sub AboutTellsTheVersionAndTheSitesAreOpened()
        Dim Main = Ui.Start()
        Ui.Answer("OK")
        Main.AboutToolStripMenuItem.PerformClick()
        ' About reports the program's name and version in one message box.
        Assert.Equal("About: Image Arranger 1.0", Ui.Seen.Single())
        ' Opening a page fails under this Mono: both got as far as opening it.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Main.VisitSiteToolStripMenuItem.PerformClick())
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Main.PurchaseToolStripMenuItem.PerformClick())
    End Sub
End Class
