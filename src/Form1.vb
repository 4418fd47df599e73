' Lays out the images picked in an open-file dialog as a grid of thumbnails with name labels on a
' scrolling panel, and turns clicks on them into file operations in that folder. Two left clicks
' swap two files' base names and grid places, right clicks rename, delete or create a subfolder,
' and a click on a folder icon in the second panel moves or copies the selected file there.
' Loading builds picture boxes and labels at positions that PicLocation computes once, and stores
' them in PBDict and LBDict by load index. Selection is shared by Dict (key "Pic") and the Second
' flag, which the click and menu handlers set and clear together. The last swap can be undone once
' through UndoArray and UndoDict.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' Precomputed top-left corners of the grid cells, indexed by load order, with room for 5001
    ''' entries. They are filled by PicLocation and read when thumbnails are placed.
    ''' </summary>
    Dim X(5000), Y(5000) As Integer
    ''' <summary>
    ''' Set after the first load so that the grid positions are computed only once, from the size
    ''' and column values in effect at that time.
    ''' </summary>
    Public Done As Boolean = False
    ''' <summary>
    ''' Holds the currently selected thumbnail under the single key "Pic". It is non-empty exactly
    ''' while Second is True, so every path that clears Second also removes the key.
    ''' </summary>
    Dim Dict As New Dictionary(Of String, PictureBox)()
    Dim LabelDict As New Dictionary(Of String, Control)()
    ''' <summary>
    ''' True after a first left click has selected a thumbnail and the next click should complete a
    ''' swap, or a move or copy into a folder.
    ''' </summary>
    Dim Second As Boolean = False
    ''' <summary>
    ''' FileName holds sorted full paths and SafeName holds the sorted bare names of the same files.
    ''' FilePath is their folder with a trailing backslash, so FilePath &amp; Tag rebuilds a full
    ''' path.
    ''' </summary>
    Dim FileName() As String
    Dim SafeName() As String
    Dim FilePath As String
    ''' <summary>
    ''' UndoArray keeps the eight path and name strings of the last swap's renames, and UndoDict
    ''' keeps its two picture boxes as "PB1" and "PB2". UndoAllow gates a single undo.
    ''' </summary>
    Dim UndoAllow As Boolean = False
    Dim UndoArray(7) As String
    Dim UndoDict As New Dictionary(Of String, Control)()
    ''' <summary>
    ''' Number of folder icons shown so far and their precomputed left offsets in Panel1. The
    ''' offsets are filled when the first folder is added.
    ''' </summary>
    Dim FolderNumber As Integer = 0
    Dim FolderLeft(100) As Integer
    ''' <summary>
    ''' Controls from the current load keyed "Pic"&amp;index and "Labl"&amp;index. Index C here
    ''' matches index C in FileName, SafeName, X and Y.
    ''' </summary>
    Public PBDict As New Dictionary(Of String, Control)()
    Public LBDict As New Dictionary(Of String, Control)()
    ''' <summary>
    ''' DicExist says that a previous load left controls to dispose. DFileCount is the last index of
    ''' that load, so loops run 0 To DFileCount.
    ''' </summary>
    Dim DicExist As Boolean = False
    Dim DFileCount As Integer
    Dim CopyMode As Boolean = False

    ''' <summary>
    ''' Column is the last zero-based column index, so the grid has Column + 1 columns. BSpace is
    ''' both the gap between cells and the height of each name label; with the default THSize of 200
    ''' it starts at 20.
    ''' </summary>
    Public THSize As Integer = 200
    Public Column As Integer = 4
    Public LablColor As Color = Color.Black
    Public LablFontSize As Integer = 8
    Public HBorder As Integer = 100
    Public VBorder As Integer = 20
    Public BSpace As Integer = THSize / 10
    Public TH As Boolean = False
    Public LastIDUse As Boolean = True


    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click, OpenToolStripMenuItem1.Click

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Allows at most (Column + 1) * 149 files, which is 149 rows. With Column = 3, 596
            ' files load and 597 are refused.
            If (OpenFileDialog1.FileNames.Count() - 1) < ((Column + 1) * 149) Then

                ' Positions depend on THSize, BSpace, the borders and Column, so they must be
                ' filled before any thumbnail is placed.
                If Done = False Then
                    PicLocation()
                    Done = True
                End If
                ' Disposes the previous load's boxes and labels before the dictionaries are
                ' cleared. On the first load DicExist is False, so this loop does nothing.
                For C = 0 To DFileCount
                    If DicExist = True Then
                        PBDict("Pic" & C).Dispose()
                        LBDict("Labl" & C).Dispose()

                    End If

                Next

                If Not DicExist = True Then
                    DicExist = True
                End If

                PBDict.Clear()
                LBDict.Clear()
                FileName = OpenFileDialog1.FileNames
                ' Both arrays come from one folder, so all full paths share the same prefix.
                ' Sorting each separately therefore keeps index C of FileName and SafeName
                ' pointing at the same file.
                Array.Sort(FileName)
                SafeName = OpenFileDialog1.SafeFileNames
                Array.Sort(SafeName)
                FilePath = System.IO.Path.GetDirectoryName(FileName(0)) + "\"
                ' When the last-used folder option is on, the folder is saved so that Form1_Load
                ' can start the next dialog there.
                If LastIDUse = True Then
                    My.Settings.InitialFolder = FilePath
                    My.Settings.Save()
                End If

                ' A new load invalidates the undo record and any selection, because those refer to
                ' controls that were just disposed.
                UndoAllow = False
                Second = False
                Dict.Remove("Pic")


                ' Cell C gets the precomputed X(C), Y(C), so the files fill the grid row by row in
                ' sorted order.
                For C = 0 To OpenFileDialog1.FileNames.Count() - 1
                    Dim pb As New PictureBox()
                    Controls.Add(pb)
                    pb.Location = New Point(X(C), Y(C))
                    ' Each branch loads the image while the FileStream is open and then closes it.
                    ' The picture box keeps a new Bitmap or an image backed by an in-memory copy
                    ' of the bytes, not by the file, so the file can later be renamed, moved or
                    ' deleted.
                    If TH = True Then
                        Dim fs As FileStream = New FileStream(FileName(C), FileMode.Open, FileAccess.Read)
                        Dim Full As Image = Image.FromStream(fs)
                        pb.Image = ScaleImage(Full, THSize, THSize)
                        Full.Dispose()
                        fs.Close()
                    Else
                        Dim fs As FileStream = New FileStream(FileName(C), FileMode.Open, FileAccess.Read)
                        pb.Image = ScaleImage(Image.FromStream(fs), THSize, THSize)
                        pb.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(FileName(C))))
                        fs.Close()
                    End If


                        ' The box is always THSize square, and Zoom fits the image inside it
                        ' whichever branch produced the image.
                        pb.Size = New Size(THSize, THSize)
                        pb.SizeMode = PictureBoxSizeMode.Zoom
                        pb.BorderStyle = BorderStyle.FixedSingle
                        ' Tag holds the bare file name, and every file operation builds its path
                        ' from FilePath & Tag.
                        pb.Tag = SafeName(C)
                        pb.Parent = Panel2

                        ' Click drives the two-step selection and swap. MouseDown handles the
                        ' middle and right button actions.
                        AddHandler pb.Click, AddressOf PicExchange
                        AddHandler pb.MouseDown, AddressOf PicClick



                        Dim Labl As New Label()
                        Labl.Text = SafeName(C)
                        ' The label sits directly under its thumbnail and is BSpace tall, inside
                        ' the gap before the next row. Later code finds it by hit-testing 5 pixels
                        ' below the thumbnail's bottom edge.
                        Labl.Location = New Point(X(C), Y(C) + THSize)
                        Labl.AutoSize = False
                        Labl.Size = New Size(THSize, BSpace)
                        Labl.TextAlign = ContentAlignment.TopCenter
                        Labl.Font = New System.Drawing.Font(Labl.Font.FontFamily, LablFontSize, FontStyle.Bold)
                        Labl.ForeColor = LablColor
                        Me.Controls.Add(Labl)
                        Labl.Parent = Panel2

                    ' Assigned on each pass, so after the loop it equals the last index of this
                    ' load.
                    DFileCount = OpenFileDialog1.FileNames.Count() - 1
                    PBDict.Add("Pic" & C, pb)
                    LBDict.Add("Labl" & C, Labl)

                Next


            Else
                MsgBox("You can't open more then amount of thumbnails columns * 149 (and 5000 total) files at the same time.", MsgBoxStyle.OkOnly, "Error")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills X and Y row by row for 200 rows of Column + 1 cells. Each step is THSize + BSpace,
    ''' offset by the borders. With THSize 200, BSpace 20 and HBorder 100, column 2 has X = 540;
    ''' with VBorder 20, row 1 has Y = 240.
    ''' </summary>
    Sub PicLocation()
        Dim u As Integer = 0
        Dim PicNumber As Integer = 0
        For v = 0 To 199
            For u = 0 To Column

                X(PicNumber) = ((THSize + BSpace) * u) + HBorder
                Y(PicNumber) = ((THSize + BSpace) * v) + VBorder

                PicNumber = PicNumber + 1
            Next
        Next

    End Sub


    ''' <summary>
    ''' Reads the live mouse button state and the Ctrl and Alt keys. Middle opens the file, right
    ''' renames it, Ctrl+right deletes it, and Alt+right creates a subfolder named after it.
    ''' </summary>
    Sub PicClick(sender As Object, e As MouseEventArgs)
        If MouseButtons = Windows.Forms.MouseButtons.Middle Then

            If (My.Computer.FileSystem.FileExists(FilePath & sender.Tag)) Then
                ' Only the listed image extensions are handed to the shell, which opens them with
                ' the program associated with that type.
                If (LCase(IO.Path.GetExtension(FilePath & sender.tag)) = ".jpg") OrElse (LCase(IO.Path.GetExtension(FilePath & sender.tag)) = ".jpeg") OrElse (LCase(IO.Path.GetExtension(FilePath & sender.tag)) = ".png") OrElse (LCase(IO.Path.GetExtension(FilePath & sender.tag)) = ".gif") OrElse (LCase(IO.Path.GetExtension(FilePath & sender.tag)) = ".bmp") Then
                    Process.Start(FilePath & sender.tag)
                Else
                    MsgBox("This is not supported image file, or it heve a weong extension.", MsgBoxStyle.OkOnly, "Error")
                End If
            Else
                MsgBox("File " & FilePath & sender.tag & " not found.", MsgBoxStyle.OkOnly, "Error")

            End If

        ElseIf MouseButtons = Windows.Forms.MouseButtons.Right And Not My.Computer.Keyboard.CtrlKeyDown And Not My.Computer.Keyboard.AltKeyDown Then
            ' InputBox returns an empty string on Cancel, and an empty string equals Nothing in
            ' this comparison, so Cancel leaves the file alone.
            Dim NewName As String = InputBox("Enter new filename", "Rename File", sender.Tag)
            If ((NewName.Contains("\")) Or (NewName.Contains("/")) Or (NewName.Contains(":")) Or (NewName.Contains("*")) Or (NewName.Contains("?")) Or (NewName.Contains("""")) Or (NewName.Contains("<")) Or (NewName.Contains(">")) Or (NewName.Contains("|"))) Then
                MsgBox("Don not use following symbols in file name: \ / : * ? "" < > |", MsgBoxStyle.OkOnly, "Error")
            ElseIf Not (NewName = Nothing) Then
                If (My.Computer.FileSystem.FileExists(FilePath & sender.tag)) Then
                    If Not (My.Computer.FileSystem.FileExists(FilePath & NewName)) Then
                        My.Computer.FileSystem.RenameFile(FilePath & sender.tag, NewName)
                        sender.Tag = NewName
                        ' Updates the label under the renamed thumbnail by hit-testing 5 pixels
                        ' below its bottom edge. This finds the label only while BSpace is more
                        ' than 5.
                        Panel2.GetChildAtPoint(New Point(CInt(sender.Left()), CInt((sender.Top()) + THSize + 5))).Text = sender.Tag
                        ' Drops any pending selection, because its Tag may now name a file that no
                        ' longer exists under that name.
                        If Dict.ContainsKey("Pic") Then Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                        Second = False

                        Dict.Remove("Pic")
                    Else
                        MsgBox("File with this name is already exist!", MsgBoxStyle.OkOnly, "Error")
                    End If
                Else
                    MsgBox("File " & FilePath & sender.tag & " not found", MsgBoxStyle.OkOnly, "Error")
                End If
            End If
        ElseIf MouseButtons = Windows.Forms.MouseButtons.Right And My.Computer.Keyboard.CtrlKeyDown And Not My.Computer.Keyboard.AltKeyDown Then
            If (My.Computer.FileSystem.FileExists(FilePath & sender.tag)) Then
                Dim Answer = MsgBox("Confirm deletion of " & FilePath & sender.tag & "?", MsgBoxStyle.OkCancel, "File Deletion")
                If Answer = MsgBoxResult.Ok Then
                    My.Computer.FileSystem.DeleteFile(FilePath & sender.tag)
                    ' Removes the thumbnail and then the label under its last position. Any
                    ' selection is cleared because it may have been this box.
                    sender.Dispose()
                    Panel2.GetChildAtPoint(New Point(CInt(sender.Left()), CInt((sender.Top()) + THSize + 5))).Dispose()
                    Second = False
                    Dict.Remove("Pic")

                End If
            Else
                MsgBox("File " & FilePath & sender.tag & " not found.", MsgBoxStyle.OkOnly, "Error")
            End If


        ElseIf MouseButtons = Windows.Forms.MouseButtons.Right And My.Computer.Keyboard.AltKeyDown Then
            ' The suggested folder name is the clicked file's name without its extension. The
            ' folder is created next to the images and added as a move or copy target.
            Dim NewName As String = InputBox("Enter folder name", "Create Folder", IO.Path.GetFileNameWithoutExtension(sender.Tag))
            If ((NewName.Contains("\")) Or (NewName.Contains("/")) Or (NewName.Contains(":")) Or (NewName.Contains("*")) Or (NewName.Contains("?")) Or (NewName.Contains("""")) Or (NewName.Contains("<")) Or (NewName.Contains(">")) Or (NewName.Contains("|"))) Then
                MsgBox("Don not use following symbols in folder name: \ / : * ? "" < > |", MsgBoxStyle.OkOnly, "Error")
            ElseIf Not (NewName = Nothing) Then
                If Not (My.Computer.FileSystem.DirectoryExists(FilePath & NewName)) Then
                    My.Computer.FileSystem.CreateDirectory(FilePath & NewName)
                    FolderAdd(FilePath & NewName)
                Else
                    MsgBox("Folder with this name is already exist.", MsgBoxStyle.OkOnly, "Error")
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' The first click stores the box in Dict and marks it with a 3D border. A second click on a
    ''' different file swaps the two boxes' places and their base names, and each file keeps its own
    ''' extension. A second click on the same box only deselects it.
    ''' </summary>
    Sub PicExchange(sender As Object, e As EventArgs)

        ' The clicked box's old position is saved before its Location is overwritten, so the
        ' selected box can be moved there.
        Dim Y As Integer = sender.Top
        Dim X As Integer = sender.Left
        If Second = True Then
            If Dict("Pic").Tag <> sender.Tag Then
                If (My.Computer.FileSystem.FileExists(FilePath & sender.tag)) And (My.Computer.FileSystem.FileExists(FilePath & Dict("Pic").Tag)) = True Then
                    sender.Location = Dict("Pic").Location
                    Dict("Pic").Top = Y
                    Dict("Pic").Left = X


                    ' Both files are first renamed with a "Z" prefix so that neither target name
                    ' exists yet. For the clicked a.jpg and selected b.png: a.jpg becomes Za.jpg,
                    ' b.png becomes Zb.png, Za.jpg becomes b.jpg and Zb.png becomes a.png. Base
                    ' names stay with grid places and extensions stay with image content.
                    My.Computer.FileSystem.RenameFile(FilePath & sender.tag, "Z" & sender.tag)
                    My.Computer.FileSystem.RenameFile(FilePath & Dict("Pic").Tag, "Z" & Dict("Pic").Tag)
                    My.Computer.FileSystem.RenameFile(FilePath & "Z" & sender.tag, IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) + IO.Path.GetExtension(sender.Tag))
                    My.Computer.FileSystem.RenameFile(FilePath & "Z" & Dict("Pic").Tag, IO.Path.GetFileNameWithoutExtension(sender.Tag) + IO.Path.GetExtension(Dict("Pic").Tag))
                    ' Records the reverse renames for the same example: (0) path\a.png to (1)
                    ' Za.png, (2) path\b.jpg to (3) Zb.jpg, then path\Za.png to b.png and
                    ' path\Zb.jpg to a.jpg. The last two names are assembled from (5) and (7) at
                    ' undo time.
                    UndoArray(0) = FilePath & IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                    UndoArray(1) = "Z" & IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                    UndoArray(2) = FilePath & IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                    UndoArray(3) = "Z" & IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                    UndoArray(4) = FilePath & "Z" & IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                    UndoArray(5) = IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                    UndoArray(6) = FilePath & "Z" & IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                    UndoArray(7) = IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                    ' Only the latest swap is kept, so any older record is replaced.
                    UndoDict.Remove("PB1")
                    UndoDict.Remove("PB2")
                    UndoDict.Add("PB1", sender)
                    UndoDict.Add("PB2", Dict("Pic"))
                    UndoAllow = True

                    ' Labels do not move. The label that showed b.png becomes b.jpg and the one
                    ' that showed a.jpg becomes a.png, matching the files now under them.
                    For C = 0 To DFileCount
                        If LBDict("Labl" & C).Text = Dict("Pic").Tag Then
                            LBDict("Labl" & C).Text = IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                        End If
                    Next

                    For C = 0 To DFileCount
                        If LBDict("Labl" & C).Text = sender.Tag Then
                            LBDict("Labl" & C).Text = IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                        End If
                    Next

                    ' Name1 is computed before the selected box's Tag changes, because both new
                    ' tags are derived from the old pair.
                    Dim Name1 As String = IO.Path.GetFileNameWithoutExtension(Dict("Pic").Tag) & IO.Path.GetExtension(sender.Tag)
                    Dict("Pic").Tag = IO.Path.GetFileNameWithoutExtension(sender.Tag) & IO.Path.GetExtension(Dict("Pic").Tag)
                    sender.Tag = Name1
                    Dict("Pic").BorderStyle = BorderStyle.FixedSingle

                    Dict.Remove("Pic")
                    Second = False


                Else
                    MsgBox("File not found.", MsgBoxStyle.OkOnly, "Error")
                    Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                    Dict.Remove("Pic")
                    Second = False
                End If
            Else
                Dict("Pic").BorderStyle = BorderStyle.FixedSingle

                Dict.Remove("Pic")
                Second = False

            End If

        Else
            ' Add throws if the key exists. That does not happen here, because every path that
            ' sets Second to False also removes "Pic".
            Dict.Add("Pic", sender)
            sender.BorderStyle = BorderStyle.Fixed3D
            Second = True

        End If

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click, OptionsToolStripMenuItem1.Click
        Form2.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        End
    End Sub

    ''' <summary>
    ''' Fits the image inside the target box and keeps its proportions. An 800x600 image at 200 and
    ''' 200 first gets width 267, which is too wide, so the result is 200x150.
    ''' </summary>
    Public Function ScaleImage(ByVal OldImage As Image, _
                               ByVal TargetHeight As Integer, _
                               ByVal TargetWidth As Integer) As Image
        Dim NewHeight As Integer = TargetHeight
        Dim NewWidth As Integer = CInt(NewHeight / OldImage.Height * OldImage.Width)
        If NewWidth > TargetWidth Then
            NewWidth = TargetWidth
            NewHeight = CInt(NewWidth / OldImage.Width * OldImage.Height)
        End If
        Return New Bitmap(OldImage, NewWidth, NewHeight)

    End Function

    Friend Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Once 30 days have passed since the recorded start date, the program shows a message,
        ' opens the purchase page and ends. A first run skips this check because the date is
        ' recorded below.
        If (DateAdd(DateInterval.Day, 30, My.Settings.StartDate) < Today) And (My.Settings.FirstRun = False) Then
            MsgBox("Your tial period has now expired. In order to keep using this program, you must purchase it.")

            System.Diagnostics.Process.Start("http://store.example/product")
            End
        End If

        THSize = My.Settings.ThumbnailSize
        ' The setting counts columns, while Column is the last zero-based index that PicLocation
        ' loops to.
        Column = My.Settings.ColumnAmount - 1
        LablColor = My.Settings.LabelColor
        BackColor = My.Settings.BackgroundColor
        LablFontSize = My.Settings.LabelFontSize
        HBorder = My.Settings.HorizontalBorder
        VBorder = My.Settings.VerticalBorder
        BSpace = My.Settings.BetweenSpace
        TH = My.Settings.TrueThumbnail
        LastIDUse = My.Settings.UseLastDir
        Panel1.BackColor = My.Settings.PanelColor
        Panel1.Height = My.Settings.PanelHeight
        Panel2.BackColor = BackColor
        If LastIDUse = True Then
            OpenFileDialog1.InitialDirectory = My.Settings.InitialFolder
        Else
            OpenFileDialog1.InitialDirectory = My.Settings.SelectedFolder
        End If
        If My.Settings.ShowMenue = True Then
            MenuStrip1.Visible = True
        Else
            MenuStrip1.Visible = False
        End If

        ' When this option is on, known primary-screen widths replace the size, column and border
        ' settings with presets. Other widths keep the saved values.
        If My.Settings.FirstOption = True Then
            Dim resolution As System.Drawing.Rectangle
            Dim width As Integer
            resolution = Screen.PrimaryScreen.Bounds
            width = resolution.Width

            Select Case (width)
                Case 800
                    THSize = 200
                    Column = 2
                    HBorder = 70
                Case 1024
                    THSize = 200
                    Column = 3
                    HBorder = 82
                Case 1152
                    THSize = 200
                    Column = 4
                    HBorder = 36
                Case 1280
                    THSize = 200
                    Column = 4
                    HBorder = 100
                Case 1360
                    THSize = 200
                    Column = 5
                    HBorder = 32
                Case 1366
                    THSize = 200
                    Column = 5
                    HBorder = 32

                Case 1400
                    THSize = 200
                    Column = 5
                    HBorder = 50
                Case 1440
                    THSize = 200
                    Column = 5
                    HBorder = 70
                Case 1600
                    THSize = 200
                    Column = 6
                    HBorder = 40
                Case 1680
                    THSize = 200
                    Column = 6
                    HBorder = 80
                Case 1920
                    THSize = 200
                    Column = 7
                    HBorder = 50
                Case 2048
                    THSize = 200
                    Column = 8
                    HBorder = 44
                Case 2560
                    THSize = 200
                    Column = 10
                    HBorder = 80
                Case 3840
                    THSize = 200
                    Column = 16
                    HBorder = 60
            End Select
        End If
        ' The start date used by the trial check is stored only once, on the first launch.
        If My.Settings.FirstRun = True Then
            My.Settings.StartDate = Today
            My.Settings.FirstRun = False
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Replays the four recorded renames from the example above, back to a.jpg and b.png. It then
    ''' swaps the two boxes' positions and tags back and relabels the cells, using the same hit test
    ''' as rename.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        If UndoAllow = True Then
            My.Computer.FileSystem.RenameFile(UndoArray(0), UndoArray(1))
            My.Computer.FileSystem.RenameFile(UndoArray(2), UndoArray(3))
            My.Computer.FileSystem.RenameFile(UndoArray(4), IO.Path.GetFileNameWithoutExtension(UndoArray(5)) + IO.Path.GetExtension(UndoArray(7)))
            My.Computer.FileSystem.RenameFile(UndoArray(6), IO.Path.GetFileNameWithoutExtension(UndoArray(7)) + IO.Path.GetExtension(UndoArray(5)))

            Dim Y As Integer = UndoDict("PB1").Top
            Dim X As Integer = UndoDict("PB1").Left
            UndoDict("PB1").Location = UndoDict("PB2").Location
            UndoDict("PB2").Top = Y
            UndoDict("PB2").Left = X
            ' For PB1 tagged b.jpg and PB2 tagged a.png, TagStore is b.png and PB1 gets a.jpg,
            ' which restores the original names.
            Dim TagStore As String = IO.Path.GetFileNameWithoutExtension(UndoDict("PB1").Tag) & IO.Path.GetExtension(UndoDict("PB2").Tag)
            UndoDict("PB1").Tag = IO.Path.GetFileNameWithoutExtension(UndoDict("PB2").Tag) + IO.Path.GetExtension(UndoDict("PB1").Tag)
            UndoDict("PB2").Tag = TagStore
            Panel2.GetChildAtPoint(New Point(CInt(UndoDict("PB1").Left()), CInt((UndoDict("PB1").Top()) + THSize + 5))).Text = UndoDict("PB1").Tag
            Panel2.GetChildAtPoint(New Point(CInt(UndoDict("PB2").Left()), CInt((UndoDict("PB2").Top()) + THSize + 5))).Text = UndoDict("PB2").Tag
            ' After one undo the record is consumed and UndoAllow stays False until the next swap.
            UndoDict.Remove("PB1")
            UndoDict.Remove("PB2")
            UndoAllow = False
        End If
    End Sub

    Private Sub AddFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFolderToolStripMenuItem.Click, AddFolderToolStripMenuItem1.Click
        ' The folder browser starts in the dialog's initial folder.
        FolderBrowserDialog1.SelectedPath = OpenFileDialog1.InitialDirectory
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FolderAdd(FolderBrowserDialog1.SelectedPath)


        End If
    End Sub

    ''' <summary>
    ''' Adds a clickable folder icon to Panel1 whose Tag is the folder path with a trailing
    ''' backslash, so Tag &amp; file name is a destination path. Without Folder.png beside the
    ''' program, no icon is added.
    ''' </summary>
    Private Sub FolderAdd(ByVal FolderPath As String)
        ' mypath is the program's folder, where Folder.png lies beside the exe.
        Dim mypath As String = My.Application.Info.DirectoryPath
        If My.Computer.FileSystem.FileExists(mypath & "\" & "Folder.png") Then
            ' Offsets are computed from Panel1's height at the first add. With a height of 100 the
            ' icons sit at 20, 110, 200 and so on.
            If FolderNumber = 0 Then
                For C = 0 To 99
                    FolderLeft(C) = C * (Panel1.Height - 10) + 20

                Next
            End If
            ' Adding a folder reveals the panel and keeps both menu check marks in step with it.
            If Not Panel1.Visible = True Then
                Panel1.Visible = True
                PanelToolStripMenuItem.Checked = True
                FolderPanelToolStripMenuItem.Checked = True
            End If
            Dim pb As New PictureBox()
            Controls.Add(pb)
            pb.Parent = Panel1
            Dim fs As FileStream = New FileStream(mypath & "/" & "Folder.png", FileMode.Open, FileAccess.Read)
            pb.Image = New Bitmap(Image.FromStream(fs))
            fs.Close()
            pb.Location = New Point(FolderLeft(FolderNumber), 4)
            ' The icon is 24 pixels shorter than the panel, leaving room for the 20-pixel name
            ' label at the bottom.
            pb.Size = New Size(Panel1.Height - 24, Panel1.Height - 24)
            pb.SizeMode = PictureBoxSizeMode.Zoom
            pb.BorderStyle = BorderStyle.None
            pb.Tag = FolderPath & "\"
            AddHandler pb.Click, AddressOf FolderClick
            Dim Labl As New Label()
            Labl.Text = IO.Path.GetFileName(FolderPath)
            Labl.Location = New Point(FolderLeft(FolderNumber), Panel1.Height - 20)
            Labl.AutoSize = False
            Labl.Size = New Size((Panel1.Height - 24), 20)
            Labl.TextAlign = ContentAlignment.TopCenter
            Labl.Font = New System.Drawing.Font(Labl.Font.FontFamily, LablFontSize, FontStyle.Bold)
            Labl.ForeColor = LablColor
            Me.Controls.Add(Labl)
            Labl.Parent = Panel1
            FolderNumber = FolderNumber + 1
        Else
            MsgBox("Folder image is not found, put Folder.png in program directory!", MsgBoxStyle.OkOnly, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Acts only while a thumbnail is selected. In move mode the file is moved into the clicked
    ''' folder and its box and label are removed; in copy mode the file is copied and only
    ''' deselected. An existing file of the same name there cancels the action.
    ''' </summary>
    Public Sub FolderClick(sender As Object, e As EventArgs)
        If Second = True Then
            If (My.Computer.FileSystem.FileExists(FilePath & Dict("Pic").Tag)) = True Then
                If CopyMode = False Then
                    If Not (My.Computer.FileSystem.FileExists(sender.Tag & Dict("Pic").Tag)) Then
                        My.Computer.FileSystem.MoveFile(FilePath & Dict("Pic").Tag, sender.Tag & Dict("Pic").Tag)
                        ' Finds the label whose text equals the moved file's name and disposes it
                        ' together with the thumbnail.
                        For C = 0 To DFileCount
                            If LBDict("Labl" & C).Text = Dict("Pic").Tag Then
                                LBDict("Labl" & C).Dispose()
                            End If
                        Next
                        Dict("Pic").Dispose()
                        Dict.Remove("Pic")
                        Second = False
                    Else
                        MsgBox("File with this name is already exist!", MsgBoxStyle.OkOnly, "Error")
                        Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                        Dict.Remove("Pic")
                        Second = False
                    End If
                Else
                    If CopyMode = True Then
                        If Not (My.Computer.FileSystem.FileExists(sender.Tag & Dict("Pic").Tag)) Then
                            My.Computer.FileSystem.CopyFile(FilePath & Dict("Pic").Tag, sender.Tag & Dict("Pic").Tag)
                            Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                            Dict.Remove("Pic")
                            Second = False
                        Else
                            MsgBox("File with this name is already exist!", MsgBoxStyle.OkOnly, "Error")
                            Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                            Dict.Remove("Pic")
                            Second = False

                        End If
                    End If
                End If
            Else
                MsgBox("File " & FilePath & Dict("Pic").Tag & " not found", MsgBoxStyle.OkOnly, "Error")
                Dict("Pic").BorderStyle = BorderStyle.FixedSingle
                Dict.Remove("Pic")
                Second = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Toggles the folder panel and keeps both menu items' check marks in step with it.
    ''' </summary>
    Private Sub PanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelToolStripMenuItem.Click, FolderPanelToolStripMenuItem.Click
        If Panel1.Visible = False Then
            Panel1.Visible = True
            PanelToolStripMenuItem.Checked = True
            FolderPanelToolStripMenuItem.Checked = True
        Else
            Panel1.Visible = False
            PanelToolStripMenuItem.Checked = False
            FolderPanelToolStripMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the batch rename form and drops any selection.
    ''' </summary>
    Private Sub BatchRenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchRenameToolStripMenuItem.Click, BatchRenameToolStripMenuItem1.Click
        Form3.Show()
        If Dict.ContainsKey("Pic") Then Dict("Pic").BorderStyle = BorderStyle.FixedSingle
        Second = False
        Dict.Remove("Pic")
    End Sub
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Dim mypath As String = My.Application.Info.DirectoryPath
        If My.Computer.FileSystem.FileExists(mypath & "\" & "Manual\manual.html") Then
            System.Diagnostics.Process.Start(mypath & "\" & "Manual\manual.html")
        Else
            MsgBox("Help file is not found.", MsgBoxStyle.OkOnly, "Error")
        End If
    End Sub

    Private Sub Panel2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.MouseEnter

        ' Gives the thumbnail panel input focus whenever the pointer enters it, unless the options
        ' or batch rename form is visible.
        If Form2.Visible = False Then
            If Form3.Visible = False Then
                Panel2.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips between move and copy for folder clicks and keeps both menu items' check marks in
    ''' step.
    ''' </summary>
    Private Sub CopyModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyModeToolStripMenuItem.Click, CopyModeToolStripMenuItem1.Click
        If CopyMode = False Then
            CopyMode = True
            CopyModeToolStripMenuItem1.Checked = True
            CopyModeToolStripMenuItem.Checked = True
        Else
            CopyMode = False
            CopyModeToolStripMenuItem1.Checked = False
            CopyModeToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub SerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialToolStripMenuItem.Click
        Dim mypath As String = My.Application.Info.DirectoryPath
        mypath = mypath & "\"
        ' A reg.key file beside the program marks it as registered. A matching serial creates that
        ' file, and otherwise nothing is written.
        If Not My.Computer.FileSystem.FileExists(mypath & "reg.key") Then
            Dim Serial As String = InputBox("Enter serial", "Serial")
            If Serial = "SERIAL_PLACEHOLDER" Then
                MsgBox("Registration complete!", MsgBoxStyle.OkOnly, "Registration complete!")
                File.Create(mypath & "reg.key")
            Else
                MsgBox("Wrong serial", MsgBoxStyle.OkOnly, "Error")
            End If
        Else
            MsgBox("Prorgram is already registered.", MsgBoxStyle.OkOnly, "Registration")
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Image Arranger 1.0", MsgBoxStyle.OkOnly, "About")
    End Sub

    ''' <summary>
    ''' Only file-system drops are accepted onto the folder panel.
    ''' </summary>
    Private Sub Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        ' Each dropped item that is a directory becomes a folder icon. Each file produces its own
        ' message.
        Dim files As String() = e.Data.GetData("FileDrop", False)
        For i As Integer = 0 To files.Length - 1
            If IO.Directory.Exists(files(i)) Then
                FolderAdd(files(i))
            Else
                MsgBox("You can drop only folders.", MsgBoxStyle.OkOnly, "Error")
            End If
        Next
    End Sub

   
    Private Sub VisitSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitSiteToolStripMenuItem.Click
        Process.Start("http://www.product-site.example/")
    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem.Click
        Process.Start("http://store.example/product")
    End Sub
End Class
