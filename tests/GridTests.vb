Imports System.IO

Public Class GridTests
    Inherits ProgramTest

    Function Labels(Main As Global.ImageArranger.Form1) As String()
        ' Labels are ordered row by row, then left to right; Top times 10000 keeps rows apart as
        ' long as Left stays below 10000.
        Return Main.Panel2.Controls.OfType(Of Label)().OrderBy(Function(l) l.Top * 10000 + l.Left).Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Sub OpenLaysThePicturesOutSortedWithTheirNames()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("b.png", "a.png", "c.png")
        ' Names are picked out of order; the grid shows them sorted.
        Ui.Open(Main, Folder, "c.png", "a.png", "b.png")
        Dim Shown = Main.Panel2.Controls.OfType(Of PictureBox)().ToArray()
        Assert.Equal({"a.png", "b.png", "c.png"}, Shown.Select(Function(p) p.Tag))
        For u = 0 To 2
            ' Each picture's left edge is HBorder plus its index times THSize plus BSpace, so the
            ' third (u = 2) sits at HBorder + 2 × (THSize + BSpace), all on the top row at
            ' VBorder.
            Assert.Equal(New Point((Main.THSize + Main.BSpace) * u + Main.HBorder, Main.VBorder), Shown(u).Location)
        Next
        Assert.Equal({"a.png", "b.png", "c.png"}, Labels(Main))
        ' Open stores the opened folder, with a trailing backslash, in InitialFolder.
        Assert.Equal(Folder & "\", Global.ImageArranger.My.MySettings.Default.InitialFolder)
        ' Sorted, Shown(1) is b.png, written first and so 40 × 30; as a true thumbnail it is
        ' scaled to 200 × 150, keeping the 4:3 shape.
        Assert.Equal(New Size(200, 150), Shown(1).Image.Size)
        ' Without true thumbnails each picture box holds the whole picture.
        Main.TH = False
        Ui.Open(Main, Folder, "c.png", "a.png", "b.png")
        ' Pictures are written 40, 41 and 42 wide in the order b, a, c, so sorted a, b, c show
        ' their own widths 41, 40 and 42.
        Assert.Equal({41, 40, 42}, Main.Panel2.Controls.OfType(Of PictureBox)().Select(Function(p) p.Image.Width))

        Main.Column = 0
        ' Only the count matters. They are no pictures, for Mono's file dialog hangs when it is
        ' closed while it still makes thumbnails of many pictures.
        Dim Many = Enumerable.Range(100, 150).Select(Function(n) n & ".dat").ToArray()
        Dim Elsewhere = Ui.Pictures()
        For Each Name In Many
            File.WriteAllBytes(Path.Combine(Elsewhere, Name), {})
        Next
        Ui.Answer("OK")
        Ui.Open(Main, Elsewhere, Many)
        ' The oversized Open is refused with one message and the grid keeps the three pictures it
        ' held.
        Assert.StartsWith("Error: You can't open more", Ui.Seen.Single())
        Assert.Equal(3, Main.Panel2.Controls.OfType(Of PictureBox)().Count())
    End Sub

    <Fact>
    Sub ExchangeSwapsPlacesAndBaseNames()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png", "b.jpg")
        Dim A = File.ReadAllBytes(Path.Combine(Folder, "a.png")), B = File.ReadAllBytes(Path.Combine(Folder, "b.jpg"))
        Ui.Open(Main, Folder, "a.png", "b.jpg")
        Dim First = Ui.Picture(Main, "a.png"), Second = Ui.Picture(Main, "b.jpg")
        Dim Places = {First.Location, Second.Location}

        ' A first click selects and raises the border; a second click on the same picture
        ' deselects it.
        Ui.Click(First, 1)
        Assert.Equal(BorderStyle.Fixed3D, First.BorderStyle)
        Ui.Click(First, 1)
        Assert.Equal(BorderStyle.FixedSingle, First.BorderStyle)

        Ui.Click(First, 1)
        ' Selecting one picture and clicking another exchanges them.
        Ui.Click(Second, 1)
        Assert.Equal({Places(1), Places(0)}, {First.Location, Second.Location})
        ' Base names are exchanged while each file keeps its own extension: b.jpg's bytes end up
        ' in a.jpg and a.png's in b.png.
        Assert.Equal(B, File.ReadAllBytes(Path.Combine(Folder, "a.jpg")))
        Assert.Equal(A, File.ReadAllBytes(Path.Combine(Folder, "b.png")))
        Assert.Equal({"a.jpg", "b.png"}, Labels(Main))
    End Sub

    <Fact>
    Sub UndoExchangeRenamesBackOnce()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png", "b.jpg")
        Dim A = File.ReadAllBytes(Path.Combine(Folder, "a.png"))
        Ui.Open(Main, Folder, "a.png", "b.jpg")
        Dim First = Ui.Picture(Main, "a.png"), Second = Ui.Picture(Main, "b.jpg")
        Dim Places = {First.Location, Second.Location}
        Ui.Click(First, 1)
        Ui.Click(Second, 1)

        ' One undo restores both files, the grid places and the labels.
        Main.UndoToolStripMenuItem.PerformClick()
        Assert.Equal(A, File.ReadAllBytes(Path.Combine(Folder, "a.png")))
        Assert.Equal({"a.png", "b.jpg"}, Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Assert.Equal(Places, {First.Location, Second.Location})
        Assert.Equal({"a.png", "b.jpg"}, Labels(Main))
        ' A second undo changes nothing and raises no error.
        Main.UndoToolStripMenuItem.PerformClick()
        Assert.Equal(Places, {First.Location, Second.Location})
        Assert.Empty(Ui.Errors)
    End Sub

    <Fact>
    Sub RenameTakesANewFreeNameOnly()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png", "b.png")
        Ui.Open(Main, Folder, "a.png", "b.png")
        Dim First = Ui.Picture(Main, "a.png")
        Ui.Answer("OK", "new.png")
        ' A right click asks for a new name; "new.png" is free, so the file and its label take it.
        Ui.Click(First, 3)
        Assert.True(File.Exists(Path.Combine(Folder, "new.png")))
        Assert.Equal({"new.png", "b.png"}, Labels(Main))

        ' Each refused name takes two answers: the name typed, then OK on the error box.
        Ui.Answer("OK", "x?.png")
        Ui.Answer("OK")
        Ui.Click(First, 3)
        Ui.Answer("OK", "b.png")
        Ui.Answer("OK")
        Ui.Click(First, 3)
        Assert.StartsWith("Error: Don not use", Ui.Seen(0))
        Assert.Equal("Error: File with this name is already exist!", Ui.Seen(1))
        ' After both refusals the file and its label still carry "new.png".
        Assert.True(File.Exists(Path.Combine(Folder, "new.png")))
        Assert.Equal({"new.png", "b.png"}, Labels(Main))
    End Sub

    <Fact>
    Sub CtrlRightClickDeletesAfterOkOnly()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("a.png", "b.png")
        Ui.Open(Main, Folder, "a.png", "b.png")
        ' Cancel on the delete question leaves the file.
        Ui.Answer("Cancel")
        Ui.Click(Ui.Picture(Main, "a.png"), 3, "ctrl")
        Assert.True(File.Exists(Path.Combine(Folder, "a.png")))
        Ui.Answer("OK")
        Ui.Click(Ui.Picture(Main, "a.png"), 3, "ctrl")
        Assert.False(File.Exists(Path.Combine(Folder, "a.png")))
        Assert.Equal({"b.png"}, Main.Panel2.Controls.OfType(Of PictureBox)().Select(Function(p) p.Tag))
        Assert.Equal({"b.png"}, Labels(Main))
    End Sub

    <Fact>
    Sub MiddleClickOpensPicturesOfEitherCaseOnly()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("PHOTO.JPG", "notes.txt")
        Ui.Open(Main, Folder, "PHOTO.JPG", "notes.txt")
        ' An upper-case extension still counts as a picture, so the code goes on to start the
        ' viewer.
        Ui.Click(Ui.Picture(Main, "PHOTO.JPG"), 2)
        ' The viewer's start fails under this Mono: the code got as far as starting it.
        Assert.IsType(Of ComponentModel.Win32Exception)(Ui.Errors.Single())
        Ui.Answer("OK")
        ' A non-picture file is refused with a message instead of being opened.
        Ui.Click(Ui.Picture(Main, "notes.txt"), 2)
        Assert.StartsWith("Error: This is not supported image file", Ui.Seen.Single())
    End Sub
End Class
