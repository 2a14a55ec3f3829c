''' <summary>
''' Checks how the main window fills its file list: dropping files, adding them through
''' AddFilesThread, searching folders, filtering by the white list, and resetting or clearing the
''' list. Each test starts a fresh window with StartMainForm. It adds files through the add worker
''' and waits for it with WaitFor before reading the items' names, tags, icon keys and status texts.
''' </summary>
Public Class FileListTests

    ''' <summary>
    ''' The display names of the list's items, in list order.
    ''' </summary>
    Private Shared Function Names(ByVal form As MainForm) As String()
        Return form.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub DroppedFilesAreTakenOnceWhenWhiteListedWithTheirIcons()
        Dim folder As String = NewFolder()
        Dim srtFile As String = WriteFile(folder, "a.srt", Srt)
        Dim docFile As String = WriteFile(folder, "b.doc", "text")
        Dim form As MainForm = StartMainForm()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {srtFile, docFile})
        ' The drop handler hands its paths to the add worker, so the test waits on that worker
        ' before adding more.
        CallPrivate(form, "_DragDrop", form.ListViewFiles, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        WaitFor(form.BackgroundWorkerAddFiles)
        ' a.srt is added a second time and must not appear twice. The uppercase .VTT must still
        ' pass the white list, while the dropped b.doc must not.
        AddFiles(form, srtFile, WriteFile(folder, "c.VTT", Vtt))
        Assert.Equal({"a.srt", "c.VTT"}, Names(form))
        Assert.Equal(srtFile, form.ListViewFiles.Items(0).Tag)
        ' Icon keys are the lower-cased extensions, with one image per extension in
        ' ImageListIcons.
        Assert.Equal({".srt", ".vtt"}, form.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageKey))
        Assert.True(form.ImageListIcons.Images.ContainsKey(".vtt"))
        ' The count covers only the last add, where c.VTT was the one new file.
        Assert.Equal("Adding complete, 1 files has been added.", form.LabelStatus.Text)
        Assert.True(form.ButtonConvert.Enabled)
    End Sub

    <Fact>
    Public Sub FoldersAreSearchedInSubFoldersOnlyWhenAsked()
        Dim folder As String = NewFolder()
        WriteFile(folder, "a.srt", Srt)
        WriteFile(folder, "b.doc", "text")
        WriteFile(folder, Path.Combine("sub", "c.ass"), Ass)
        Dim form As MainForm = StartMainForm()
        AddFiles(form, folder)
        ' Without SearchSubfolders only the top folder's a.srt is taken, because b.doc fails the
        ' white list.
        Assert.Equal({"a.srt"}, Names(form))
        form.ClearToolStripMenuItem.PerformClick()
        form.SearchSubfoldersToolStripMenuItem.Checked = True
        AddFiles(form, folder)
        ' A folder's files come in no fixed order, so the names are sorted before comparing.
        Assert.Equal({"a.srt", "c.ass"}, Names(form).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub TheEditedWhiteListFiltersTheFilesAdded()
        Dim folder As String = NewFolder()
        Dim form As MainForm = StartMainForm()
        Dim edit As EditWhiteList = My.MyProject.Forms.EditWhiteList
        Try
            CallPrivate(edit, "WhiteList_Load", Nothing, EventArgs.Empty)
            Assert.Equal(MainForm.SubtitleFilesPattern, edit.TextBoxWhiteList.Text)
            edit.TextBoxWhiteList.Text = "*.vtt;*.ass"
            CallPrivate(edit, "ButtonOK_Click", Nothing, EventArgs.Empty)
            AddFiles(form, WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.vtt", Vtt))
            Assert.Equal({"b.vtt"}, Names(form))
            CallPrivate(edit, "ButtonReset_Click", Nothing, EventArgs.Empty)
            Assert.Equal(MainForm.SubtitleFilesPattern, edit.TextBoxWhiteList.Text)
            ' Reset changes only the text box; the shared WhitelistPattern keeps the edited value.
            Assert.Equal("*.vtt;*.ass", MainForm.WhitelistPattern)
        Finally
            ' WhitelistPattern is Shared, so it is put back for the tests that follow.
            MainForm.WhitelistPattern = MainForm.SubtitleFilesPattern
        End Try
    End Sub

    <Fact>
    Public Sub ResetAllStatusAndClearAll()
        Dim folder As String = NewFolder()
        Dim form As MainForm = StartMainForm()
        AddFiles(form, WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.srt", Srt))
        ' One item is marked "Done." by hand for Reset Status to undo.
        form.ListViewFiles.Items(1).SubItems(1).Text = "Done."
        form.ResetStatusToolStripMenuItem.PerformClick()
        Assert.Equal({"Waiting...", "Waiting..."}, form.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        Assert.Equal("Progress ( 0 / 2 )", form.LabelProgress.Text)
        form.ClearAllToolStripMenuItem.PerformClick()
        Assert.Empty(Names(form))
        ' Clear All also empties the icon list and disables Convert.
        Assert.Equal(0, form.ImageListIcons.Images.Count)
        Assert.False(form.ButtonConvert.Enabled)
    End Sub

End Class
