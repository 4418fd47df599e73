Imports System.IO

Public Class FolderTests
    Inherits ProgramTest

    ''' <summary>
    ''' The folder panel's icons carry their folder's path in Tag, so the returned strings are paths
    ''' in control order.
    ''' </summary>
    Function Tags(Main As Global.ImageArranger.Form1) As String()
        Return Main.Panel1.Controls.OfType(Of PictureBox)().Select(Function(p) CStr(p.Tag)).ToArray()
    End Function

    ''' <summary>Folders and files dropped on the folder panel.</summary>
    Sub Drop(Main As Global.ImageArranger.Form1, ParamArray Items As String())
        ' FileDrop data as the shell hands it over; OnDragDrop is protected, so it is invoked on
        ' Panel1 through reflection instead of a drag on the display.
        Dim Dropped As New DragEventArgs(New DataObject(DataFormats.FileDrop, Items), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.Panel1, {Dropped})
        Ui.Pump()
    End Sub

    <Fact>
    Sub AddFolderPutsThePickedFolderOnTheShownPanel()
        Dim Folder = Ui.Pictures()
        ' Set before Start so the folder dialog opens on it; answering OK adds that folder
        ' unchanged.
        Global.ImageArranger.My.MySettings.Default.InitialFolder = Folder
        Dim Main = Ui.Start()
        Ui.Answer("OK")
        Main.AddFolderToolStripMenuItem1.PerformClick()
        Ui.Pump()
        ' The Tag keeps a trailing backslash, while the label shows only the folder's own name.
        Assert.Equal({Folder & "\"}, Tags(Main))
        Assert.Equal({Path.GetFileName(Folder)}, Main.Panel1.Controls.OfType(Of Label)().Select(Function(l) l.Text))
        Assert.True(Main.Panel1.Visible)
        Assert.True(Main.PanelToolStripMenuItem.Checked And Main.FolderPanelToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Sub AltRightClickMakesAFolderBesideThePictures()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png")
        Ui.Open(Main, Folder, "a.png")
        ' Two answers for the first attempt: "x:y" typed into the name box, then OK on the error
        ' box that refuses the colon.
        Ui.Answer("OK", "x:y")
        Ui.Answer("OK")
        Ui.Click(Ui.Picture(Main, "a.png"), 3, "alt")
        Assert.StartsWith("Error: Don not use following symbols in folder name", Ui.Seen.Single())
        Ui.Answer("OK")
        Ui.Click(Ui.Picture(Main, "a.png"), 3, "alt")
        ' With OK pressed and nothing typed, the new folder takes the picture's base name, "a",
        ' and is added to the folder panel.
        Assert.True(Directory.Exists(Path.Combine(Folder, "a")))
        Assert.Equal({Folder & "\a\"}, Tags(Main))
    End Sub

    <Fact>
    Sub DroppedFoldersAreAddedAndFilesRefused()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png")
        Ui.Answer("OK")
        ' The folder is added while the file path is refused with a single message, so one drop
        ' can be partly taken.
        Drop(Main, Folder, Path.Combine(Folder, "a.png"))
        Assert.Equal({Folder & "\"}, Tags(Main))
        Assert.Equal("Error: You can drop only folders.", Ui.Seen.Single())
    End Sub

    <Fact>
    Sub AClickOnAFolderMovesOrInCopyModeCopiesTheSelectedPicture()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png", "b.png", "c.png")
        Dim Target = Ui.Pictures("b.png")
        Ui.Open(Main, Folder, "a.png", "b.png", "c.png")
        Drop(Main, Target)
        ' The dropped Target is the only folder on the panel.
        Dim Icon = Main.Panel1.Controls.OfType(Of PictureBox)().Single()

        ' A left click selects a.png and a click on the folder icon moves it there, so it also
        ' leaves the grid.
        Ui.Click(Ui.Picture(Main, "a.png"), 1)
        Ui.Click(Icon, 1)
        Assert.False(File.Exists(Path.Combine(Folder, "a.png")))
        Assert.True(File.Exists(Path.Combine(Target, "a.png")))
        Assert.Equal({"b.png", "c.png"}, Main.Panel2.Controls.OfType(Of Label)().Select(Function(l) l.Text))

        ' In copy mode the source stays on disk and in the grid, which keeps its two pictures.
        Main.CopyModeToolStripMenuItem1.PerformClick()
        Ui.Click(Ui.Picture(Main, "c.png"), 1)
        Ui.Click(Icon, 1)
        Assert.True(File.Exists(Path.Combine(Folder, "c.png")) And File.Exists(Path.Combine(Target, "c.png")))
        Assert.Equal(2, Main.Panel2.Controls.OfType(Of PictureBox)().Count())

        ' Target already holds a b.png, so the move is refused and the source stays.
        Ui.Answer("OK")
        Ui.Click(Ui.Picture(Main, "b.png"), 1)
        Ui.Click(Icon, 1)
        Assert.Equal("Error: File with this name is already exist!", Ui.Seen.Single())
        Assert.True(File.Exists(Path.Combine(Folder, "b.png")))
    End Sub
End Class
