Imports Nikse.SubtitleEdit.Core

Public Class ConvertTests

    <Fact>
    Public Sub ConvertWritesTheFirstThreeFilesThenAsksForALicence()
        Dim folder As String = NewFolder()
        ' b.vtt already has the WebVTT extension, so its output name is the input file itself and
        ' the run must skip it. d.srt is the fourth file.
        Dim files As String() = {WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.vtt", Vtt), WriteFile(folder, "c.ass", Ass), WriteFile(folder, "d.srt", Srt)}
        Dim form As MainForm = StartMainForm()
        AddFiles(form, files)
        form.ComboBoxFormat.Text = "WebVTT"
        ' One GetaLic showing, with d.vtt never written, means the prompt ended the run before the
        ' fourth file.
        Assert.Equal(1, PressConvert(form))
        ' SubRip comma times become WebVTT dot times (00:00:01,000 to 00:00:01.000) and italics
        ' survive. Each cue ends with a blank line, which ReadText shows as "||".
        Assert.Equal("WEBVTT||00:00:01.000 --> 00:00:03.500|Hello <i>world</i>||00:00:04.000 --> 00:00:06.000|Second|line||", ReadText(Path.Combine(folder, "a.vtt")))
        Assert.Contains("00:00:05.000 --> 00:00:07.500|<i>Italic</i>|next, with comma|", ReadText(Path.Combine(folder, "c.vtt")))
        ' The skipped b.vtt still takes one of the three places, so d.srt stays "Waiting...".
        Assert.Equal({"Done.", "Skipped, the output file already exists.", "Done.", "Waiting..."}, form.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        Assert.False(IO.File.Exists(Path.Combine(folder, "d.vtt")))
        ' The skip is not counted as converted, but all four files are in the total.
        Assert.Equal("2 of 4 files were converted.", form.LabelStatus.Text)
        Assert.False(form.ButtonConvert.Enabled)
    End Sub

    <Fact>
    Public Sub TheWindowsOptionsReachTheConvertedFile()
        Dim folder As String = NewFolder()
        ' Two trailing spaces on "Second" let the test see RemoveUneededSpaces trim them before
        ' the \N join.
        Dim file As String = WriteFile(folder, "a.srt", Srt.Replace("Second", "Second  "))
        ' The existing a.ass must be replaced, which needs the Overwrite menu item checked below.
        WriteFile(folder, "a.ass", "old")
        Dim form As MainForm = StartMainForm()
        AddFiles(form, file)
        form.ComboBoxFormat.Text = "AdvancedSubStationAlpha"
        ' Going from 30 in to 25 out stretches each time by 30/25 = 1.2, then Show Earlier takes
        ' 0.5 s off. So 1000 ms becomes 1200 − 500 = 700, and 3500 becomes 4200 − 500 = 3700, as
        ' the first Dialogue line expects.
        form.ComboBoxInputFPS.Text = "30"
        form.ComboBoxOutputFPS.Text = "25"
        form.ComboBoxAdjustTime.Text = "Show Earlier"
        form.TimeUpDownAdjustTime.TimeCode = TimeCode.FromSeconds(0.5)
        form.OverwriteFilesToolStripMenuItem.Checked = True
        form.RemoveUneededSpacesToolStripMenuItem.Checked = True
        PressConvert(form)
        Dim lines As String() = IO.File.ReadAllLines(Path.Combine(folder, "a.ass"))
        Assert.Contains("Dialogue: 0,0:00:00.70,0:00:03.70,Default,,0,0,0,,Hello {\i1}world{\i0}", lines)
        ' 4000 and 6000 ms go the same way, to 4800 − 500 = 4300 and 7200 − 500 = 6700.
        Assert.Contains("Dialogue: 0,0:00:04.30,0:00:06.70,Default,,0,0,0,,Second\Nline", lines)
    End Sub

    <Fact>
    Public Sub AFileThatFailsShowsItsErrorAndTheRunGoesOn()
        Dim folder As String = NewFolder()
        Dim form As MainForm = StartMainForm()
        AddFiles(form, WriteFile(folder, "a.srt", Srt), WriteFile(folder, "b.srt", Srt))
        form.ComboBoxFormat.Text = "WebVTT"
        ' The output folder does not exist, and the braces in its name must reach each file's
        ' status literally.
        SetField(form, "OutputFolder", Path.Combine(folder, "gone {1}"))
        form.RememberOutputFolderToolStripMenuItem.Checked = True
        ' Setting Checked does not raise Click, so the handler is called by hand.
        CallPrivate(form, "RememberOutputFolderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        PressConvert(form)
        ' Both files fail, yet each shows its own error, so the first failure does not stop the
        ' run.
        Assert.All(form.ListViewFiles.Items.Cast(Of ListViewItem), Sub(i) Assert.Contains("gone {1}", i.SubItems(1).Text))
        Assert.Equal("0 of 2 files were converted.", form.LabelStatus.Text)
    End Sub

    <Fact>
    Public Sub EachFormatReadsBackWhatItWrites()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", "1|00:00:01,000 --> 00:00:02,000|<font face=""Arial"" color=""#ff0000"">Red</font> and <b>bold</b>|{\an8}top|")
        Dim ass As String = Convert(file, "AdvancedSubStationAlpha")
        ' In ASS the font tag becomes {\fn..\c..}, with the colour's bytes reversed: #ff0000 (red,
        ' green, blue) becomes &H0000FF& (blue, green, red). The closing tag becomes {\fn\c}.
        Assert.Contains("|Dialogue: 0,0:00:01.00,0:00:02.00,Default,,0,0,0,,{\fnArial\c&H0000FF&}Red{\fn\c} and {\b1}bold{\b0}\N{\an8}top|", ass)
        Dim ssa As String = Convert(WriteFile(folder, "b.ass", ass), "SubStationAlpha")
        Assert.Contains("|Dialogue: Marked=0,0:00:01.00,0:00:02.00,Default,,0,0,0,,{\fnArial\c&H0000FF&}Red", ssa)
        file = WriteFile(folder, "c.ssa", ssa)
        ' Going back through SubStationAlpha to SubRip must restore the source text exactly.
        Assert.Equal("1|00:00:01,000 --> 00:00:02,000|<font face=""Arial"" color=""#ff0000"">Red</font> and <b>bold</b>|{\an8}top||", Convert(file, "SubRip"))
        ' WebVTT keeps <b> but drops the font tags and the {\an8} block, as its ToText removes
        ' them.
        Assert.Equal("WEBVTT||00:00:01.000 --> 00:00:02.000|Red and <b>bold</b>|top||", Convert(file, "WebVTT"))
        ' PlainText strips every tag and joins the paragraph's lines with a space.
        Assert.Equal("Red and bold top|", Convert(file, "PlainText"))
    End Sub

    <Fact>
    Public Sub PlainTextKeepsLineBreaksOnlyWhenAsked()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        ' PlainTextLineBreak keeps each paragraph's lines and puts a blank line between
        ' paragraphs.
        Dim converter As New CommandLineConvert With {.PlainTextLineBreak = True}
        converter.Convert({file, "PlainText"})
        Assert.Equal("Hello world||Second|line||", ReadText(Path.Combine(folder, "a.txt")))
        ' Plain text carries no times, so reading it back gives the paragraphs 0–2 s and 2–4 s.
        ' The blank line is what splits "Hello world" from "Second|line".
        Assert.Equal("1|00:00:00,000 --> 00:00:02,000|Hello world||2|00:00:02,000 --> 00:00:04,000|Second|line||", Convert(Path.Combine(folder, "a.txt"), "SubRip"))
        Dim text As String = Convert(file, "PlainText")
        ' Without the option, each paragraph takes one line, with its lines joined by a space.
        Assert.Equal("Hello world|Second line|", text)
        Assert.Equal("1|00:00:00,000 --> 00:00:02,000|Hello world||2|00:00:02,000 --> 00:00:04,000|Second line||", Convert(WriteFile(folder, "b.txt", text), "SubRip"))
    End Sub

    <Fact>
    Public Sub FrameRateAndOffsetMoveEveryTimeNotBelowZero()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        ' The target rate 23.976 is written with the current culture's decimal separator, and the
        ' converter must accept it in that form.
        Dim fps As String = 23.976.ToString(Globalization.CultureInfo.CurrentCulture)
        ' Going from 30 to 25 multiplies each time by 1.2: 1000 becomes 1200 ms and 3500 becomes
        ' 4200 ms.
        Assert.StartsWith("WEBVTT||00:00:01.200 --> 00:00:04.200|", Convert(file, "WebVTT", "/fps:30", "/targetfps:25"))
        ' Going from 24 to 23.976 multiplies each time by about 1.001. 1000 becomes 1001.0 + 600 =
        ' 1601 ms, and 3500 becomes 3503.5 + 600 = 4103.5, shown as 4104.
        Assert.StartsWith("WEBVTT||00:00:01.601 --> 00:00:04.104|", Convert(file, "WebVTT", "/fps:24", "/targetfps:" & fps, "/offset:+00:00:00.600"))
        ' Moving 2 s earlier would put the first start at −1000 ms; it stops at zero, while its
        ' end goes from 3500 to 1500.
        Assert.StartsWith("WEBVTT||00:00:00.000 --> 00:00:01.500|Hello <i>world</i>||00:00:02.000 --> 00:00:04.000|", Convert(file, "WebVTT", "/offset:-00:00:02.000"))
    End Sub

    <Fact>
    Public Sub OutputFolderEncodingAndOverwrite()
        Dim folder As String = NewFolder()
        Dim output As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        WriteFile(output, "a.vtt", "old")
        Dim converter As New CommandLineConvert()
        Dim shown As New List(Of String)
        AddHandler converter.UpdateText, Sub(text) shown.Add(text)
        converter.Convert({file, "WebVTT", "/outputfolder:" & output})
        ' Done stays False when the only file is skipped, and the last text raised through
        ' UpdateText gives the reason.
        Assert.False(converter.Done)
        Assert.Equal("Skipped, the output file already exists.", shown.Last())
        Assert.Equal("old", IO.File.ReadAllText(Path.Combine(output, "a.vtt")))
        converter.Convert({file, "WebVTT", "/encoding:utf-16", "/outputfolder:" & output, "/overwrite"})
        Assert.True(converter.Done)
        ' UTF-16 here is little-endian with a byte order mark: FF FE, then "W" as 57 00.
        Assert.Equal(New Byte() {&HFF, &HFE, AscW("W"), 0}, IO.File.ReadAllBytes(Path.Combine(output, "a.vtt")).Take(4))
        ' With an output folder set, nothing is written beside the source.
        Assert.False(IO.File.Exists(Path.Combine(folder, "a.vtt")))
    End Sub

    <Fact>
    Public Sub FixesTrimSpacesAndDropEmptyLines()
        Dim file As String = WriteFile(NewFolder(), "a.ass", Ass.Replace("{\i1}Italic{\i0}\Nnext, with comma", "  two   spaces \N\Nend"))
        Assert.Contains(",,  two   spaces \N\Nend|", Convert(file, "AdvancedSubStationAlpha"))
        ' RemoveUneededSpaces trims the ends, collapses runs of spaces to one and drops the space
        ' before \N, but keeps the empty line.
        Assert.Contains(",,two spaces\N\Nend|", Convert(file, "AdvancedSubStationAlpha", "/removeuneededspaces"))
        ' RemoveEmptyLineBreaks then removes the empty line, leaving one \N.
        Assert.Contains(",,two spaces\Nend|", Convert(file, "AdvancedSubStationAlpha", "/removeuneededspaces", "/removeemptylinebreaks"))
    End Sub

    <Fact>
    Public Sub StyleSwitchesWrapTheText()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        ' The wrapping runs from outermost to innermost: align, underline, italic, bold, then
        ' font. The source's own <i> stays innermost.
        Assert.Contains("|{\an8}<u><i><b><font face=""Times New Roman"" color=""#00ff00"" size=""30"">Hello <i>world</i></font></b></i></u>|",
                        Convert(file, "SubRip", "/font:""Times New Roman""", "/color:#00ff00", "/size:30", "/bold", "/italic", "/underline", "/align:{\an8}"))
        ' /fontnormal removes the source's tags before /bold wraps the text.
        Assert.Contains("|<b>Hello world</b>|", Convert(file, "SubRip", "/fontnormal", "/bold"))
        ' With /assstyle, the colour value goes in as raw ASS override code at the start of the
        ' text.
        Assert.Contains(",,{\bord2\1c&H00FFFFFF&}Hello {\i1}world{\i0}|", Convert(file, "AdvancedSubStationAlpha", "/color:""{\bord2\1c&H00FFFFFF&}""", "/assstyle"))
        ' In SubRip output the /assstyle colour is left out, and the text keeps its tags.
        Assert.Contains("|Hello <i>world</i>|", Convert(file, "SubRip", "/color:""{\bord2}""", "/assstyle"))
    End Sub

    <Fact>
    Public Sub FailuresEndInAnExceptionAndWriteNothing()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        ' Each failing case throws from Convert: a missing input file, a format name that no
        ' format has, and bytes that no format reads.
        Assert.Throws(Of FileNotFoundException)(Sub() Call New CommandLineConvert().Convert({Path.Combine(folder, "none.srt"), "WebVTT"}))
        Assert.Equal("Format MicroDVD is not supported.", Assert.Throws(Of NotSupportedException)(Sub() Call New CommandLineConvert().Convert({file, "MicroDVD"})).Message)
        IO.File.WriteAllBytes(Path.Combine(folder, "b.srt"), {0, 1, 2, 3})
        Assert.Throws(Of InvalidDataException)(Sub() Call New CommandLineConvert().Convert({Path.Combine(folder, "b.srt"), "WebVTT"}))
        Dim converter As New CommandLineConvert()
        ' Cancelling before Convert leaves Done False and writes no output.
        converter.Cancel()
        converter.Convert({file, "WebVTT"})
        Assert.False(converter.Done)
        ' Only the two inputs remain, so no failing case left a file behind.
        Assert.Equal({"a.srt", "b.srt"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    ''' <summary>
    ''' Converts a file as the worker does, into a new folder, and returns what the converter wrote.
    ''' </summary>
    Private Shared Function Convert(ByVal file As String, ByVal format As String, ParamArray options As String()) As String
        ' Each call gets its own empty folder, so the single file in it is the output.
        Dim output As String = NewFolder()
        Dim converter As New CommandLineConvert()
        converter.Convert({file, format, "/outputfolder:" & output}.Concat(options).ToArray())
        ' Done, with a count of one, confirms that the file was converted and not skipped.
        Assert.True(converter.Done)
        Assert.Equal(1, converter.ConvertedSubCount)
        Return ReadText(Directory.GetFiles(output).Single())
    End Function

End Class
