Imports Nikse.SubtitleEdit.Core

Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' Deleting the settings file first makes every test start from defaults, whatever an earlier
    ''' test saved.
    ''' </summary>
    Public Sub New()
        IO.File.Delete(SettingsFile())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(SettingsFile())
        ' WhitelistPattern is Shared, so a value loaded from a saved file would otherwise carry
        ' into later tests; it goes back to SubtitleFilesPattern.
        MainForm.WhitelistPattern = MainForm.SubtitleFilesPattern
    End Sub

    <Fact>
    Public Sub TheMainWindowsSettingsSurviveASaveAndALoad()
        Dim folder As String = NewFolder()
        Dim form As MainForm = StartMainForm()
        form.ComboBoxFormat.Text = "WebVTT"
        form.ComboBoxInputFPS.Text = "25"
        form.ComboBoxOutputFPS.Text = "30"
        form.TimeUpDownAdjustTime.TimeCode = TimeCode.FromSeconds(1.5)
        form.ComboBoxAdjustTime.Text = "Show Later"
        form.SearchSubfoldersToolStripMenuItem.Checked = True
        form.OverwriteFilesToolStripMenuItem.Checked = True
        form.RemoveEmptyLineBreaksToolStripMenuItem.Checked = True
        ' The output folder is set directly with SetField instead of through its menu item.
        SetField(form, "OutputFolder", folder)
        form.RememberOutputFolderToolStripMenuItem.Checked = True
        ' The pattern is changed only around the save and then put back, so the later assertion
        ' shows it was read from the file rather than left in the Shared field.
        MainForm.WhitelistPattern = "*.srt;*.vtt"
        form.SaveSettings()
        MainForm.WhitelistPattern = MainForm.SubtitleFilesPattern

        ' A second StartMainForm reads the saved file back, standing for a restart of the program.
        form = StartMainForm()
        ' The adjust time is checked through its masked text box, where 1.5 seconds shows as
        ' 00:00:01.500.
        Assert.Equal({"WebVTT", "25", "30", "00:00:01.500", "Show Later"}, {form.ComboBoxFormat.Text, form.ComboBoxInputFPS.Text, form.ComboBoxOutputFPS.Text, form.TimeUpDownAdjustTime.MaskedTextBox.Text, form.ComboBoxAdjustTime.Text})
        ' RemoveUneededSpaces was never checked, so False in the middle shows a box left alone
        ' stays unchecked after the round trip.
        Assert.Equal({True, True, False, True, True}, {form.SearchSubfoldersToolStripMenuItem.Checked, form.OverwriteFilesToolStripMenuItem.Checked, form.RemoveUneededSpacesToolStripMenuItem.Checked, form.RemoveEmptyLineBreaksToolStripMenuItem.Checked, form.RememberOutputFolderToolStripMenuItem.Checked})
        Assert.Equal(folder, GetField(form, "OutputFolder"))
        Assert.Equal("*.srt;*.vtt", MainForm.WhitelistPattern)

        ' Reset puts the format back to AdvancedSubStationAlpha, empties the input frame rate,
        ' zeroes the adjust time, unchecks overwrite and remember-folder, and checks the new-style
        ' folder dialog item.
        form.ResetSettingsToolStripMenuItem.PerformClick()
        Assert.Equal({"AdvancedSubStationAlpha", "", "00:00:00.000"}, {form.ComboBoxFormat.Text, form.ComboBoxInputFPS.Text, form.TimeUpDownAdjustTime.MaskedTextBox.Text})
        Assert.Equal({False, False, True}, {form.OverwriteFilesToolStripMenuItem.Checked, form.RememberOutputFolderToolStripMenuItem.Checked, form.BrowseFolderDialogNewStyleToolStripMenuItem.Checked})
    End Sub

    <Fact>
    Public Sub TheStyleSettingsSurviveASaveAndALoad()
        ' Setting the My.Forms default instance to Nothing makes the next read build a fresh
        ' EditFont, so no control values from an earlier use carry over.
        My.MyProject.Forms.Batch_Subtitles_Converter_EditFont = Nothing
        Dim style As EditFont = My.MyProject.Forms.Batch_Subtitles_Converter_EditFont
        ' LoadFonts fills the font list so that index 2 exists.
        style.LoadFonts()
        Find(Of ComboBox)(style, "comboBoxFontName").SelectedIndex = 2
        Find(Of CheckBox)(style, "checkBoxFontUnderline").Checked = True
        Find(Of RadioButton)(style, "radioButtonMiddleRight").Checked = True
        Find(Of NumericUpDown)(style, "numericUpDownFontSize").Value = 40
        Find(Of Panel)(style, "panelPrimaryColor").BackColor = Drawing.Color.FromArgb(1, 2, 3)
        Find(Of CheckBox)(style, "checkBoxUseSSStyle").Checked = True
        Find(Of NumericUpDown)(style, "numericUpDownOutline").Value = 4
        Find(Of Panel)(style, "panelOutlineColor").BackColor = Drawing.Color.Blue
        ' The name is read back from the combo instead of written out, since it depends on what
        ' LoadFonts found.
        Dim fontName As String = Find(Of ComboBox)(style, "comboBoxFontName").Text
        CallPrivate(style, "ButtonSave_Click", Nothing, EventArgs.Empty)

        ' A fresh instance whose EditFont_Load reads the values saved above.
        My.MyProject.Forms.Batch_Subtitles_Converter_EditFont = Nothing
        style = My.MyProject.Forms.Batch_Subtitles_Converter_EditFont
        CallPrivate(style, "EditFont_Load", Nothing, EventArgs.Empty)
        Assert.Equal(fontName, Find(Of ComboBox)(style, "comboBoxFontName").Text)
        Assert.True(Find(Of CheckBox)(style, "checkBoxFontUnderline").Checked)
        Assert.True(Find(Of RadioButton)(style, "radioButtonMiddleRight").Checked)
        Assert.Equal(40D, Find(Of NumericUpDown)(style, "numericUpDownFontSize").Value)
        ' The primary colour is checked through the Shared colorStr as a #RRGGBB string:
        ' FromArgb(1, 2, 3) becomes #010203.
        Assert.Equal("#010203", EditFont.colorStr)
        Assert.True(Find(Of CheckBox)(style, "checkBoxUseSSStyle").Checked)
        Assert.Equal(4D, Find(Of NumericUpDown)(style, "numericUpDownOutline").Value)
        Assert.Equal(Drawing.Color.Blue.ToArgb(), Find(Of Panel)(style, "panelOutlineColor").BackColor.ToArgb())
    End Sub

    ''' <summary>Converts the file in a new session of the main window.</summary>
    Private Shared Sub ConvertInANewSession(ByVal file As String, Optional ByVal clearOutputFolder As Boolean = False, Optional ByVal resetSettings As Boolean = False)
        Dim form As MainForm = StartMainForm()
        If clearOutputFolder Then
            ' The test below expects a right-button mouse down on the set-output-folder item to
            ' clear the remembered folder; the private handler is called with a made event.
            CallPrivate(form, "SetOutputFolderToolStripMenuItem_MouseDown", form.SetOutputFolderToolStripMenuItem, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        End If
        ' Reset runs after the optional clear and before any file is added.
        If resetSettings Then form.ResetSettingsToolStripMenuItem.PerformClick()
        AddFiles(form, file)
        form.ComboBoxFormat.Text = "WebVTT"
        PressConvert(form)
    End Sub

    <Fact>
    Public Sub TheRememberedOutputFolderIsUsedAfterARestartUntilItIsClearedOrReset()
        Dim folder As String = NewFolder()
        Dim output As String = NewFolder()
        Dim form As MainForm = StartMainForm()
        ' The remembered folder is saved once here; each ConvertInANewSession starts a new form
        ' that reads this file.
        SetField(form, "OutputFolder", output)
        form.RememberOutputFolderToolStripMenuItem.Checked = True
        form.SaveSettings()
        ConvertInANewSession(WriteFile(folder, "a.srt", Srt))
        Assert.True(IO.File.Exists(Path.Combine(output, "a.vtt")))
        ' After the clear, output goes beside the source file instead of to the remembered folder.
        ConvertInANewSession(WriteFile(folder, "b.srt", Srt), clearOutputFolder:=True)
        Assert.True(IO.File.Exists(Path.Combine(folder, "b.vtt")))
        ConvertInANewSession(WriteFile(folder, "c.srt", Srt), resetSettings:=True)
        Assert.True(IO.File.Exists(Path.Combine(folder, "c.vtt")))
        ' The output folder holding only a.vtt shows neither later conversion wrote there.
        Assert.Equal({"a.vtt"}, Directory.GetFiles(output).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub AMadeUpKeyFileLeavesTheProgramLimited()
        ' The file has the pipe-separated shape the loader reads, but its signature fields are
        ' made up.
        Dim key As String = WriteFile(NewFolder(), "BatchSubtitlesConverter.lic", "Batch Subtitles Converter|John Doe|john@example.com|30303030|" & Convert.ToBase64String(New Byte(23) {}) & "|======|")
        Dim loader As New LicLoader(key)
        ' The user name is still parsed from the second field, yet VerifiedLic stays False, so
        ' parsing alone does not lift the limits.
        Assert.Equal("John Doe", loader.RegInfo.UserName)
        Assert.False(loader.VerifiedLic)
    End Sub

End Class
