' Renames a batch of chosen files into a numbered sequence, optionally prefixed by a typed name.
' The rename button takes the prefix from TextBox1 and the start number from TextBox2. The
' TextChanged handlers of both boxes screen their input, so the loop gets a numeric start and a
' prefix without path-invalid characters. The load handler points the file dialog at the folder
' set in Form1's dialog. Each renamed file keeps its folder and extension.
Imports System.IO
Public Class Form3

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim oldfilepath(), extension(), newfilename() As String
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            oldfilepath = OpenFileDialog1.FileNames
            ' Sorting fixes the numbering order: numbers are handed out in alphabetical order of
            ' the full paths, not in the order the dialog returned them.
            Array.Sort(oldfilepath)
            ReDim extension(OpenFileDialog1.FileNames.Count), newfilename(OpenFileDialog1.FileNames.Count)
            ' Each file gets the number start + i, padded with zeros to three digits. For example,
            ' prefix "Img" with start 1 and three files gives Img 001, Img 002 and Img 003, each
            ' with its own extension, while start 9 gives Img 009, Img 010 and Img 011.
            For i As Integer = 0 To OpenFileDialog1.FileNames.Count - 1
                'Assign of extension to array
                extension(i) = Path.GetExtension(oldfilepath(i))

                ' With a prefix, a space separates it from the number; the branch for an empty
                ' prefix builds the same names without prefix or space.
                If TextBox1.Text <> vbNullString Then
                    'Assign of new filename to array
                    If i + TextBox2.Text <= 9 Then
                        newfilename(i) = TextBox1.Text & " 00" & TextBox2.Text + i & extension(i)
                        ' RenameFile takes only a new name, so the file stays in its folder. The
                        ' check looks for that name in the same folder. On a clash the file is
                        ' left unchanged, a message is shown and the loop moves on to the next
                        ' file.
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    ElseIf i + TextBox2.Text <= 99 And i + TextBox2.Text > 9 Then
                        newfilename(i) = TextBox1.Text & " 0" & TextBox2.Text + i & extension(i)
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    Else
                        ' Numbers of 100 and above get no padding, so they print in full.
                        newfilename(i) = TextBox1.Text & " " & TextBox2.Text + i & extension(i)
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    End If
                ElseIf TextBox1.Text = vbNullString Then
                    'Assign of new filename to array
                    If i + TextBox2.Text <= 9 Then
                        newfilename(i) = "00" & TextBox2.Text + i & extension(i)
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    ElseIf i + TextBox2.Text <= 99 And i + TextBox2.Text > 9 Then
                        newfilename(i) = "0" & TextBox2.Text + i & extension(i)
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    Else
                        newfilename(i) = TextBox2.Text + i & extension(i)
                        If My.Computer.FileSystem.FileExists(Path.GetDirectoryName(oldfilepath(i)) & "\" & newfilename(i)) = False Then
                            My.Computer.FileSystem.RenameFile(oldfilepath(i), newfilename(i))
                        Else
                            MsgBox("File " & newfilename(i) & " already exist", , "Error")
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Form1's default instance supplies the starting folder, so this dialog opens where
        ' Form1's dialog was set.
        OpenFileDialog1.InitialDirectory = Form1.OpenFileDialog1.InitialDirectory
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' These are the characters Windows forbids in file names. Any one of them clears the whole
        ' prefix rather than just removing the offending character.
        If TextBox1.Text.Contains("\") OrElse TextBox1.Text.Contains("/") OrElse _
        TextBox1.Text.Contains(":") OrElse TextBox1.Text.Contains("*") OrElse _
        TextBox1.Text.Contains("?") OrElse TextBox1.Text.Contains("""") OrElse _
        TextBox1.Text.Contains("<") OrElse TextBox1.Text.Contains(">") OrElse _
        TextBox1.Text.Contains("|") Then

            MsgBox("Don not use following symbols in file name: \ / : * ? "" < > |", , "Error")
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        ' Resetting to "1" fires this handler again, and that pass succeeds because "1" is
        ' numeric. An emptied box also counts as non-numeric, so the start number is never left
        ' blank.
        If IsNumeric(sender.Text) = False Then
            MsgBox("You must enter only numbers!", , "Error")
            sender.Text = "1"
        End If
    End Sub
End Class
