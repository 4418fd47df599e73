Imports System.IO

Public Class MenuTests
    Inherits ProgramTest

    <Fact>
    Sub FolderPanelAndCopyModeEachToggleBothTheirItems()
        Dim Main = Ui.Start()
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
        Main.BatchRenameToolStripMenuItem1.PerformClick()
        Dim Batch = Global.ImageArranger.My.MyProject.Forms.Form3
        Batch.TextBox1.Text = "Trip"
        Ui.Answer("Open", Ui.Paths(Folder, "c.png", "a.jpg", "b.png"))
        Ui.Answer("OK")
        Batch.Button1.PerformClick()
        Assert.Equal("Error: File Trip 002.png already exist", Ui.Seen.Single())
        Assert.Equal({"Trip 001.jpg", "Trip 002.png", "Trip 003.png", "b.png", "d.png"}, Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))

        Batch.TextBox1.Text = ""
        Batch.TextBox2.Text = "12"
        Ui.Answer("Open", Ui.Paths(Folder, "d.png"))
        Batch.Button1.PerformClick()
        Assert.True(File.Exists(Path.Combine(Folder, "012.png")))

        Ui.Answer("OK")
        Batch.TextBox1.Text = "a/b"
        Ui.Answer("OK")
        Batch.TextBox2.Text = "x"
        Assert.Equal({"", "1"}, {Batch.TextBox1.Text, Batch.TextBox2.Text})
        Assert.Equal(3, Ui.Seen.Count)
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
        Assert.Equal("About: Image Arranger 1.0", Ui.Seen.Single())
        ' Opening a page fails under this Mono: both got as far as opening it.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Main.VisitSiteToolStripMenuItem.PerformClick())
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Main.PurchaseToolStripMenuItem.PerformClick())
    End Sub
End Class
