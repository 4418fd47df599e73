Imports System.IO

Public Class GridTests
    Inherits ProgramTest

    Function Picture(Main As Global.ImageArranger.Form1, Name As String) As PictureBox
        Return Main.Panel2.Controls.OfType(Of PictureBox)().Single(Function(p) p.Tag = Name)
    End Function

    Function Labels(Main As Global.ImageArranger.Form1) As String()
        Return Main.Panel2.Controls.OfType(Of Label)().OrderBy(Function(l) l.Top * 10000 + l.Left).Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Sub MiddleClickOpensPicturesOfEitherCaseOnly()
        Dim Main = Ui.Start()
        Dim Folder = Ui.Pictures("PHOTO.JPG", "notes.txt")
        Ui.Open(Main, Folder, "PHOTO.JPG", "notes.txt")
        Ui.Click(Picture(Main, "PHOTO.JPG"), 2)
        ' The viewer's start fails under this Mono: the code got as far as starting it.
        Assert.IsType(Of ComponentModel.Win32Exception)(Ui.Errors.Single())
        Ui.Answer("OK")
        Ui.Click(Picture(Main, "notes.txt"), 2)
        Assert.StartsWith("Error: This is not supported image file", Ui.Seen.Single())
    End Sub
End Class
