''' <summary>
''' Checks the ASS style font resizer. Dropped files are filtered to .ass, then ButtonResize_Click
''' runs the resize worker over each listed file and rewrites its Style lines in place. Two passes
''' on the same file change the size by 5, first on the Default style alone and then on every style.
''' Dialogue lines, and a file's ANSI encoding, are left as they were.
''' </summary>
Public Class FontResizerTests

    <Fact>
    Public Sub TheResizerChangesTheDefaultOrEveryStyle()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.ass", Ass)
        Dim ansi As Text.Encoding = Text.Encoding.GetEncoding(1252)
        Dim ansiFile As String = Path.Combine(folder, "c.ass")
        ' c.ass is written in code page 1252 with an é, so the test can check that the resizer
        ' keeps both.
        IO.File.WriteAllText(ansiFile, Ass.Replace("|", vbCrLf).Replace("Italic", "Café"), ansi)
        ' Clearing the default instance gives a fresh dialog, whose Load is then run by hand.
        My.MyProject.Forms.ASSStylesFontResizer = Nothing
        Dim resizer As ASSStylesFontResizer = My.MyProject.Forms.ASSStylesFontResizer
        CallPrivate(resizer, "ASSStylesFontResizer_Load", Nothing, EventArgs.Empty)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file, WriteFile(folder, "b.srt", Srt), ansiFile})
        CallPrivate(resizer, "ListViewFiles_DragDrop", resizer.ListViewFiles, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' b.srt is not an ASS file and is left out of the list.
        Assert.Equal({"a.ass", "c.ass"}, resizer.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        resizer.NumericUpDownStylesFontSize.Value = 5
        ' With SelectedIndex 1 only the Default style moves: 20 becomes 25, while Top stays 16.
        resizer.ComboBoxStylesFontSizeApplyTo.SelectedIndex = 1
        CallPrivate(resizer, "ButtonResize_Click", Nothing, EventArgs.Empty)
        WaitFor(resizer.BackgroundWorkerResize)
        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Contains("Style: Default,Arial,25,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,2,10,10,10,1", lines)
        Assert.Contains("Style: Top,Arial,16,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,8,10,10,10,1", lines)
        resizer.ComboBoxStylesFontSizeApplyTo.SelectedIndex = 0
        ' With apply-to at index 0 and the size list at index 1, 5 is taken from every style:
        ' Default goes from 25 to 20, and Top from 16 to 11.
        resizer.ComboBoxStylesFontSize.SelectedIndex = 1
        CallPrivate(resizer, "ButtonResize_Click", Nothing, EventArgs.Empty)
        WaitFor(resizer.BackgroundWorkerResize)
        lines = IO.File.ReadAllLines(file)
        Assert.Contains("Style: Default,Arial,20,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,2,10,10,10,1", lines)
        Assert.Contains("Style: Top,Arial,11,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,8,10,10,10,1", lines)
        Assert.Contains("Dialogue: 0,0:00:05.00,0:00:07.50,Default,,0,0,0,,{\i1}Italic{\i0}\Nnext, with comma", lines)
        Assert.Equal({"Done.", "Done."}, resizer.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        ' A file in the ANSI code page keeps its accented letters and its encoding.
        Assert.Contains("Dialogue: 0,0:00:05.00,0:00:07.50,Default,,0,0,0,,{\i1}Café{\i0}\Nnext, with comma", IO.File.ReadAllLines(ansiFile, ansi))
    End Sub

End Class
