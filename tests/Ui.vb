' Test helper: drives the program as a user would. Clicks and keys go through xdotool to the
' test run's X display; each modal dialog the code opens is answered from its own window.
Imports System.Reflection

Module Ui
    ''' <summary>Exceptions that the program's handlers threw, as a user would see them reported.</summary>
    Public ReadOnly Errors As New List(Of Exception)
    ''' <summary>Title and message of each dialog answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)
    ReadOnly Answers As New Queue(Of String())
    ReadOnly Answered As New HashSet(Of Form)
    WithEvents Ticker As Timer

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
        Pump()
        Return Main
    End Function

    ''' <summary>Closes every window of the program, so that the next Start makes them anew.</summary>
    Sub Finish()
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
    ''' Queues the answer to the next dialog: Text is typed into its text or file name box, then
    ''' the button with that caption is pressed.
    ''' </summary>
    Sub Answer(Button As String, Optional Text As String = Nothing)
        Answers.Enqueue({Button, Text})
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        If Answers.Count = 0 Then Return
        Dim Dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.Contains(f))
        If Dialog Is Nothing Then Return
        Answered.Add(Dialog)
        Dim Message = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Seen.Add(Dialog.Text & ": " & If(Message Is Nothing, "", Message.GetValue(Dialog)))
        Dim Reply = Answers.Dequeue()
        Dim All = Controls(Dialog).ToList()
        If Reply(1) IsNot Nothing Then
            All.First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = Reply(1)
        End If
        CType(All.First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Reply(0)), Button).PerformClick()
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
        Dim Command = $"mousemove --sync {Where.X} {Where.Y} sleep 0.1 "
        Command &= If(Key Is Nothing, $"click {Button}", $"keydown {Key} sleep 0.1 click {Button} sleep 0.1 keyup {Key}")
        Dim Tool = Process.Start(New ProcessStartInfo("xdotool", Command) With {.UseShellExecute = False})
        While Not Tool.HasExited
            Pump(20)
        End While
        Pump(300)
    End Sub

    ''' <summary>A new empty folder holding small pictures with the given names.</summary>
    Function Pictures(ParamArray Names As String()) As String
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Folder)
        For Each Name In Names
            Using Picture As New Bitmap(40, 30)
                Picture.Save(IO.Path.Combine(Folder, Name), Imaging.ImageFormat.Png)
            End Using
        Next
        Return Folder
    End Function

    ''' <summary>File > Open with the given files of Folder picked in the dialog.</summary>
    Sub Open(Main As Global.ImageArranger.Form1, Folder As String, ParamArray Names As String())
        Answer("Open", String.Join(" ", Names.Select(Function(n) """" & IO.Path.Combine(Folder, n) & """")))
        Main.OpenToolStripMenuItem1.PerformClick()
        Pump()
    End Sub
End Module
