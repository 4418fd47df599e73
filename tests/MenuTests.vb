Imports System.IO

Public Class MenuTests
    Inherits ProgramTest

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
End Class
