Public Class Form2

    ''' <summary>
    ''' Shows the stored user settings. Each colour button keeps its colour in Tag and shows it as
    ''' its BackColor.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        NumericUpDown1.Value = My.Settings.ThumbnailSize
        NumericUpDown2.Value = My.Settings.ColumnAmount
        NumericUpDown3.Value = My.Settings.LabelFontSize
        NumericUpDown4.Value = My.Settings.HorizontalBorder
        NumericUpDown5.Value = My.Settings.VerticalBorder
        NumericUpDown6.Value = My.Settings.BetweenSpace
        NumericUpDown7.Value = My.Settings.PanelHeight
        Button1.Tag = My.Settings.LabelColor
        Button2.Tag = My.Settings.BackgroundColor
        Button3.Tag = My.Settings.PanelColor
        For Each ColorButton In {Button1, Button2, Button3}
            ColorButton.BackColor = ColorButton.Tag
        Next
        CheckBox1.Checked = My.Settings.TrueThumbnail
        CheckBox2.Checked = My.Settings.UseLastDir
        CheckBox3.Checked = My.Settings.ShowMenue
        TextBox1.Text = My.Settings.SelectedFolder
    End Sub

    Private Sub ColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click
        ColorDialog1.Color = sender.Tag
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sender.Tag = ColorDialog1.Color
            sender.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Stores the values and hands them to the main window as Form1_Load takes them. Pictures on
    ''' screen stay as they are; the next Open lays the grid out anew.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        My.Settings.ThumbnailSize = NumericUpDown1.Value
        My.Settings.ColumnAmount = NumericUpDown2.Value
        My.Settings.LabelFontSize = NumericUpDown3.Value
        My.Settings.HorizontalBorder = NumericUpDown4.Value
        My.Settings.VerticalBorder = NumericUpDown5.Value
        My.Settings.BetweenSpace = NumericUpDown6.Value
        My.Settings.PanelHeight = NumericUpDown7.Value
        My.Settings.LabelColor = Button1.Tag
        My.Settings.BackgroundColor = Button2.Tag
        My.Settings.PanelColor = Button3.Tag
        My.Settings.TrueThumbnail = CheckBox1.Checked
        My.Settings.UseLastDir = CheckBox2.Checked
        My.Settings.ShowMenue = CheckBox3.Checked
        My.Settings.SelectedFolder = TextBox1.Text
        ' Chosen options replace the grid that Form1_Load fits to the screen width.
        My.Settings.FirstOption = False
        My.Settings.Save()
        Form1.Form1_Load(Me, e)
        Form1.Done = False
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
End Class
