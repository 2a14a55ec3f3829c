''' <summary>
''' Checks the readme, licence, unlock and about dialogs, and the main window's close-time and
''' file-manager actions. Each dialog is made fresh by clearing its My.Forms default instance, and
''' its Load handler is run through CallPrivate. Changes to XDG_CONFIG_HOME and PATH are undone in
''' Finally blocks, so later tests see the process environment as it was.
''' </summary>
Public Class HelpTests

    ''' <summary>Runs the dialog's Load, which also writes its text beside the running exe; that copy is removed.</summary>
    Private Shared Sub Load(ByVal dialog As Form, ByVal handler As String, ByVal written As String)
        Dim file As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), written)
        Dim existed As Boolean = IO.File.Exists(file)
        CallPrivate(dialog, handler, Nothing, EventArgs.Empty)
        ' Only a copy that this Load created is deleted; a file that was there before is kept.
        If Not existed Then IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ReadmeShowsItsTextWithWordWrap()
        My.MyProject.Forms.ReadmeForm = Nothing
        Dim readme As ReadmeForm = My.MyProject.Forms.ReadmeForm
        Load(readme, "Readme_Load", "Readme.txt")
        Assert.StartsWith("Batch Subtitles Converter v2.1", readme.RichBoxReadme.Text)
        Assert.Contains("three files", readme.RichBoxReadme.Text)
        readme.CheckBoxWordwrap.Checked = False
        Assert.False(readme.RichBoxReadme.WordWrap)
        readme.CheckBoxWordwrap.Checked = True
        Assert.True(readme.RichBoxReadme.WordWrap)
    End Sub

    <Fact>
    Public Sub TheAgreedLicenseIsKeptForTheNextStart()
        ' XDG_CONFIG_HOME points at a new folder, so the environment file this test writes is
        ' expected under it and not in an existing one.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewFolder())
        Try
            Dim form As MainForm = StartMainForm()
            My.MyProject.Forms.LicenseForm = Nothing
            Dim license As LicenseForm = My.MyProject.Forms.LicenseForm
            Load(license, "LicenseForm_Load", "License.txt")
            Assert.Contains("three files", license.RichBoxLicense.Text)
            ' The click handler is given the button reading Agree, the state in which it records
            ' acceptance.
            license.ButtonAgree.Text = "Agree"
            CallPrivate(license, "ButtonAgree_Click", Nothing, EventArgs.Empty)
            Assert.Equal("Accepted", IO.File.ReadAllText(form.BatchSubtitlesConverterEnvironmentFilePath))
            My.MyProject.Forms.LicenseForm = Nothing
            ' A new start reads the saved file back: the licence counts as accepted, and the
            ' button then offers Disagree.
            StartMainForm().LoadLicense()
            Assert.True(My.MyProject.Forms.LicenseForm.Accepted)
            Assert.Equal("Disagree", My.MyProject.Forms.LicenseForm.ButtonAgree.Text)
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockTellsTheTwoWaysToUnlockAndAboutShowsItsText()
        My.MyProject.Forms.Unlock = Nothing
        Dim unlock As Unlock = My.MyProject.Forms.Unlock
        Assert.Equal("Registration Code :", unlock.Label_RegistrationCode.Text)
        ' DialogCloser closes GetaLic from a timer as soon as it is visible, so the click returns;
        ' a count of one means the dialog showed once.
        Using closer As New DialogCloser(Of GetaLic)
            CallPrivate(unlock, "Button_2WaystoUnlockHow_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, closer.Shown)
        End Using
        Assert.Contains("Unlimited version", My.MyProject.Forms.GetaLic.RichTextBoxInfo.Text)
        Assert.Contains("subtitle files", My.MyProject.Forms.AboutForm.LabelInfo.Text)
    End Sub

    <Fact>
    Public Sub BrowseSelectedAsksTheFileManagerToSelectTheFile()
        Dim bin As String = NewFolder()
        Dim asked As String = Path.Combine(bin, "asked")
        ' A shell script named explorer, put first on PATH, writes the arguments it receives to
        ' the file asked, catching the call meant for the file manager.
        IO.File.WriteAllText(Path.Combine(bin, "explorer"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & asked & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "explorer")).WaitForExit()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & searchPath)
        Try
            Dim file As String = WriteFile(NewFolder(), "a.srt", Srt)
            Dim form As MainForm = StartMainForm()
            AddFiles(form, file)
            ' Under Mono the list keeps a selection once its window is made.
            Dim listWindow As IntPtr = form.ListViewFiles.Handle
            form.ListViewFiles.Items(0).Selected = True
            form.BrowseSelectedToolStripMenuItem.PerformClick()
            Dim limit As DateTime = DateTime.Now.AddSeconds(10)
            ' The script runs apart from the test, so the test waits up to 10 s for the file to
            ' appear, then 100 ms more so the write has finished.
            Do While Not IO.File.Exists(asked) AndAlso DateTime.Now < limit
                Threading.Thread.Sleep(50)
            Loop
            Threading.Thread.Sleep(100)
            ' The menu item must pass "/select," joined to the selected file's full path.
            Assert.Equal("/select," & file, IO.File.ReadAllText(asked).Trim())
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsAreSavedOnCloseOnceTheLicenseIsAgreed()
        IO.File.Delete(SettingsFile())
        Dim form As MainForm = StartMainForm()
        My.MyProject.Forms.LicenseForm = Nothing
        CallPrivate(form, "MainForm_FormClosing", form, New FormClosingEventArgs(CloseReason.UserClosing, False))
        ' Closing before the licence is accepted must not write the settings file.
        Assert.False(IO.File.Exists(SettingsFile()))
        ' Once Accepted is set, closing writes the chosen Format into the BatchSubtitlesConverter
        ' section.
        My.MyProject.Forms.LicenseForm.Accepted = True
        form.ComboBoxFormat.Text = "PlainText"
        CallPrivate(form, "MainForm_FormClosing", form, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Assert.Equal("PlainText", INIModule.INIRead(SettingsFile(), "BatchSubtitlesConverter", "Format"))
        ' The file is removed so other tests start without saved settings.
        IO.File.Delete(SettingsFile())
    End Sub

End Class
