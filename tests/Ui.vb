' Test helper: drives the program as a user would. Clicks and keys go through xdotool to the
' test run's X display; each modal dialog the code opens is answered from its own window.
Imports System.Reflection

Module Ui
    ''' <summary>Exceptions that the program's handlers threw, as a user would see them reported.</summary>
    Public ReadOnly Errors As New List(Of Exception)
    ''' <summary>Title and text of each message box answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)
    ReadOnly Answers As New List(Of Object())
    ReadOnly Answered As New HashSet(Of Form)
    WithEvents Ticker As Timer
    Dim Waited As Integer
    Dim Showing As Form
    Dim ShownAt As Date

    ''' <summary>The program as it starts: its Form1 default instance, shown.</summary>
    Function Start() As Global.ImageArranger.Form1
        If Ticker Is Nothing Then
            Ticker = New Timer With {.Interval = 50, .Enabled = True}
            AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
        End If
        Errors.Clear()
        Seen.Clear()
        Answers.Clear()
        Dim Main = Global.ImageArranger.My.MyProject.Forms.Form1
        Main.Show()
        ' The whole screen, as the window manager gives the maximized window; Xvfb has none.
        Main.Bounds = Screen.PrimaryScreen.Bounds
        Pump()
        Return Main
    End Function

    ''' <summary>
    ''' Closes every window of the program and resets its settings, so that the next test starts
    ''' as a first run does.
    ''' </summary>
    Sub Finish()
        Global.ImageArranger.My.MySettings.Default.Reset()
        Global.ImageArranger.My.MyProject.Forms.Form1 = Nothing
        Global.ImageArranger.My.MyProject.Forms.Form2 = Nothing
        Global.ImageArranger.My.MyProject.Forms.Form3 = Nothing
        Pump(50)
    End Sub

    ''' <summary>Runs the message loop for a while.</summary>
    Sub Pump(Optional Milliseconds As Integer = 200)
        Dim Watch = Stopwatch.StartNew()
        While Watch.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ''' <summary>
    ''' Queues the answer to the next dialog: Text is typed into its text or file name box, the
    ''' control that Pick chooses is clicked, then the button with that caption is pressed.
    ''' </summary>
    Sub Answer(Button As String, Optional Text As String = Nothing, Optional Pick As Func(Of Control, Boolean) = Nothing)
        Answers.Add({Button, Text, Pick})
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        ' A file dialog shows the same window each time.
        Answered.RemoveWhere(Function(f) Not f.Visible)
        Dim Dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f))
        Waited = If(Dialog Is Nothing OrElse Answers.Count > 0, 0, Waited + 1)
        If Waited > 60 Then
            ' A dialog that no test answers is closed after three seconds, so that the run goes on.
            Seen.Add("Unanswered " & Dialog.Text)
            Dialog.Close()
        End If
        If Dialog Is Nothing OrElse Answers.Count = 0 Then Return
        ' A user looks at a dialog before answering it; the file dialog also makes its thumbnails
        ' first, and Mono's file dialog hangs when it is closed while it makes them.
        If Dialog IsNot Showing Then Showing = Dialog : ShownAt = Now
        If Now - ShownAt < TimeSpan.FromSeconds(1) Then Return
        Dim Message = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If Message IsNot Nothing Then Seen.Add(Dialog.Text & ": " & Message.GetValue(Dialog))
        Dim Reply = Answers(0)
        Answers.RemoveAt(0)
        Showing = Nothing
        Answered.Add(Dialog)
        Try
            Dim All = Controls(Dialog).ToList()
            If Reply(1) IsNot Nothing Then
                All.First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = Reply(1)
            End If
            If Reply(2) IsNot Nothing Then Click(All.First(CType(Reply(2), Func(Of Control, Boolean))), 1)
            CType(All.First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Reply(0)), Button).PerformClick()
        Catch Failure As InvalidOperationException
            Errors.Add(Failure)
            Dialog.Close()
        End Try
    End Sub

    Private Iterator Function Controls(Parent As Control) As IEnumerable(Of Control)
        For Each Child As Control In Parent.Controls
            Yield Child
            For Each Inner In Controls(Child)
                Yield Inner
            Next
        Next
    End Function

    ''' <summary>
    ''' Clicks the middle of a control with mouse button 1, 2 or 3 through the display, holding Key
    ''' (ctrl, alt) if one is given, and lets the program handle it.
    ''' </summary>
    Sub Click(Target As Control, Button As Integer, Optional Key As String = Nothing)
        Dim Where = Target.PointToScreen(New Point(Target.Width \ 2, Target.Height \ 2))
        Dim Command = $"mousemove {Where.X} {Where.Y} sleep 0.1 "
        Command &= If(Key Is Nothing, $"click {Button}", $"keydown {Key} sleep 0.1 click {Button} sleep 0.1 keyup {Key}")
        Dim Tool = Process.Start(New ProcessStartInfo("xdotool", Command) With {.UseShellExecute = False})
        While Not Tool.HasExited
            Pump(20)
        End While
        Pump(300)
        ' A right click also opens the window's context menu; a user closes it before going on.
        Target.FindForm()?.ContextMenuStrip?.Close()
    End Sub

    ''' <summary>A new folder holding small pictures, each of its own width, with the given names.</summary>
    Function Pictures(ParamArray Names As String()) As String
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        For i = 0 To Names.Length - 1
            Using Picture As New Bitmap(40 + i, 30)
                Picture.Save(IO.Path.Combine(Folder, Names(i)), Imaging.ImageFormat.Png)
            End Using
        Next
        Return Folder
    End Function

    ''' <summary>The picture in the grid whose file has this name.</summary>
    Function Picture(Main As Global.ImageArranger.Form1, Name As String) As PictureBox
        Return Main.Panel2.Controls.OfType(Of PictureBox)().Single(Function(p) p.Tag = Name)
    End Function

    ''' <summary>What a user types into a file dialog to pick these files of Folder.</summary>
    Function Paths(Folder As String, ParamArray Names As String()) As String
        Return String.Join(" ", Names.Select(Function(n) """" & IO.Path.Combine(Folder, n) & """"))
    End Function

    ''' <summary>File > Open with the given files of Folder picked in the dialog.</summary>
    Sub Open(Main As Global.ImageArranger.Form1, Folder As String, ParamArray Names As String())
        ' The file dialog comes before any message that the Open brings.
        Answers.Insert(0, {"Open", Paths(Folder, Names), Nothing})
        Main.OpenToolStripMenuItem1.PerformClick()
        Pump()
    End Sub
End Module

''' <summary>Each test closes the program's windows and resets its settings when it ends.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Finish()
    End Sub
End Class
