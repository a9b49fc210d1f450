''' <summary>Adding to the list, list handling, the preview and the amount.</summary>
Public Class ListTests
    Inherits UiTest

    <Fact>
    Public Sub AddingSkipsNonImagesAndRepeats_AndAFolderAddsItsFiles()
        Dim a As String = Picture("a.png", 4, 4, Function(x, y) Color.Red)
        Dim b As String = Picture("b.JPG", 4, 4, Function(x, y) Color.Red)
        File.WriteAllText(Path.Combine(Dir, "note.txt"), "x")
        lstHenkanFile_FileList_Add({a, b, Path.Combine(Dir, "note.txt"), a, Path.Combine(Dir, "gone.png")})
        Assert.Equal({a, b}, F1.lstHenkanFile.Items.Cast(Of String))
        Assert.Equal("現在のリスト・2個", F1.Label10.Text)

        Dim c As String = Picture("c.gif", 4, 4, Function(x, y) Color.Red)
        lstHenkanFile_FileList_Add({Dir})
        Assert.Equal({a, b, c}, F1.lstHenkanFile.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub DroppedFilesAreAddedOnTheTimerTick()
        Dim a As String = Picture("a.png", 4, 4, Function(x, y) Color.Red)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {a})
        GetType(Form).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(F1, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.False(F1.lstHenkanFile.Enabled)
        Dim until As Date = Now.AddSeconds(5)
        Do While F1.lstHenkanFile.Items.Count = 0 AndAlso Now < until
            Application.DoEvents()
        Loop
        Assert.Equal({a}, F1.lstHenkanFile.Items.Cast(Of String))
        Assert.True(F1.lstHenkanFile.Enabled)
    End Sub

    <Fact>
    Public Sub DeleteClearAndSort()
        Dim files = {"b10.png", "a.png", "b9.png", "c.png"}.Select(Function(n) Picture(n, 2, 2, Function(x, y) Color.Blue)).ToArray()
        lstHenkanFile_FileList_Add(files)
        Dim items = Function() F1.lstHenkanFile.Items.Cast(Of String).Select(Function(f) Path.GetFileName(f)).ToArray()

        F1.昇順ToolStripMenuItem.PerformClick()
        Assert.Equal({"a.png", "b10.png", "b9.png", "c.png"}, items())
        F1.降順ToolStripMenuItem.PerformClick()
        Assert.Equal({"c.png", "b9.png", "b10.png", "a.png"}, items())
        F1.数値順ToolStripMenuItem.PerformClick()
        Assert.Equal({"a.png", "c.png", "b9.png", "b10.png"}, items())

        ' one item, by the menu and by a double-click, each after a confirmation
        F1.lstHenkanFile.SelectedIndex = 1
        BoxAnswer = DialogResult.No
        F1.選択項目の削除ToolStripMenuItem.PerformClick()
        Assert.Equal(4, F1.lstHenkanFile.Items.Count)
        BoxAnswer = DialogResult.Yes
        F1.選択項目の削除ToolStripMenuItem.PerformClick()
        Assert.Equal({"a.png", "b9.png", "b10.png"}, items())
        Assert.Equal("現在のリスト・3個", F1.Label10.Text)

        ' several selected items by the button
        F1.lstHenkanFile.SelectedIndices.Clear()
        F1.lstHenkanFile.SelectedIndices.Add(0)
        F1.lstHenkanFile.SelectedIndices.Add(2)
        F1.Button6.PerformClick()
        Assert.Equal({"b9.png"}, items())
        Assert.Equal("現在のリスト・1個", F1.Label10.Text)

        F1.リストクリアToolStripMenuItem.PerformClick()
        Assert.Equal(0, F1.lstHenkanFile.Items.Count)
        Assert.True(F1.Label7.Visible)
    End Sub

    <Fact>
    Public Sub PreviewShowsAThumbnailAndTheProcessedPicture_AndFollowsTheAmount()
        Dim a As String = Picture("wide.png", 400, 100, Function(x, y) Color.FromArgb(100, 100, 100))
        lstHenkanFile_FileList_Add({a})
        Dim thumb As Image = F1.PictureBox1.Image
        Assert.True(thumb.Width <= F1.PictureBox1.Width AndAlso thumb.Height <= F1.PictureBox1.Height)
        Assert.Equal(F1.PictureBox1.Width, thumb.Width)
        Assert.Equal(thumb.Width \ 4, thumb.Height)
        Assert.Equal(Color.FromArgb(130, 70, 70), CType(F1.PictureBox2.Image, Bitmap).GetPixel(10, 10))

        F1.nudSpanColor.Value = 60
        Assert.Equal(60, span_color)
        Assert.Equal(Color.FromArgb(160, 40, 40), CType(F1.PictureBox2.Image, Bitmap).GetPixel(10, 10))
    End Sub

    <Fact>
    Public Sub SuffixBoxDropsForbiddenCharacters()
        F1.txtMatubiStr.Text = "_a?b:c*<d>|""/\"
        Assert.Equal("_abcd", F1.txtMatubiStr.Text)
        Assert.Equal("_abcd", MatubiStr)
        Dim key As New KeyPressEventArgs("?"c)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F1.txtMatubiStr, {key})
        Assert.True(key.Handled)

        Dim out As String = RunBatch(Picture("x.png", 4, 4, Function(x, y) Color.Red))
        Assert.Equal({"x_abcd.png"}, Outputs(out))
    End Sub

End Class
