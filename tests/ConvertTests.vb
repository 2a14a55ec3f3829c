Public Class ConvertTests

    <Fact>
    Public Sub ConvertWritesTheFirstThreeFilesThenAsksForALicence()
        Dim folder As String = NewFolder()
        Dim files As String() = {WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.vtt", Vtt), WriteFile(folder, "c.ass", Ass), WriteFile(folder, "d.srt", Srt)}
        Dim form As MainForm = StartMainForm()
        AddFiles(form, files)
        form.ComboBoxFormat.Text = "WebVTT"
        Using closer As New DialogCloser(Of GetaLic)
            CallPrivate(form, "ButtonConvert_Click", Nothing, EventArgs.Empty)
            WaitFor(form.BackgroundWorkerConvert)
            Assert.Equal(1, closer.Shown)
        End Using
        Assert.Equal("WEBVTT||00:00:01.000 --> 00:00:03.500|Hello <i>world</i>||00:00:04.000 --> 00:00:06.000|Second|line||", IO.File.ReadAllText(Path.Combine(folder, "a.vtt")).Replace(vbCrLf, "|").Replace(vbLf, "|"))
        Assert.Contains("00:00:05.000 --> 00:00:07.500" & Environment.NewLine & "<i>Italic</i>" & Environment.NewLine & "next, with comma", IO.File.ReadAllText(Path.Combine(folder, "c.vtt")))
        Assert.Equal({"Done.", "Skipped, the output file already exists.", "Done.", "Waiting..."}, form.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        Assert.False(IO.File.Exists(Path.Combine(folder, "d.vtt")))
        Assert.Equal("2 of 4 files were converted.", form.LabelStatus.Text)
        Assert.False(form.ButtonConvert.Enabled)
    End Sub

End Class
