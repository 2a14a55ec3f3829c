' Handles start-up and keyboard input for the main form. It keeps the list of supported subtitle
' extensions and the file-dialog filter built from them. Start-up checks end the process when the
' executable name is wrong, when the companion dll is missing or its CRC differs from a fixed
' value, or when the self-check reports corruption. The form answers Ctrl+A, Ctrl+F, Ctrl+D and
' Delete on the file list, shows the license dialog until it is accepted, and restores settings
' from an ini file beside the executable. LoadSettings may replace WhitelistPattern, which the
' Ctrl+F dialog then uses as its filter.
Imports System.IO, System.Runtime.InteropServices, Nikse.SubtitleEdit.Core, System.Text.RegularExpressions

Namespace Batch_Subtitles_Converter
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "File Types and Start-up Checks"

    ''' <summary>
    ''' Filter pattern for the file dialog. It must list the same extensions as SubtitleExtensions,
    ''' so add or remove a format in both.
    ''' </summary>
    Public Shared SubtitleFilesPattern As String = "*.c;*.890;*.aqt;*.asc;*.ass;*.ats;*.cac;*.cap;*.caption;*.cin;*.cip;*.crk;*.csv;*.detx;*.dfxp;*.dost;*.edl;*.fcpxml;*.flc;*.gst;*.html;*.imtpro;*.itt;*.json;*.lrc;*.mks;*.mkv;*.mpl;*.pac;*.pjs;*.pst;*.rt;*.rtf;*.sbv;*.scc;*.sif;*.smi;*.son;*.spt;*.srt;*.ssa;*.sst;*.stl;*.stp;*.sub;*.subtitle;*.sup;*.tek;*.titl;*.tmx;*.trs;*.tts;*.ttxt;*.txt;*.ult;*.uld;*.usf;*.utx;*.vtt;*.wsb;*.wsrt;*.xif;*.xml;*.xsubtitle;*.zeg"
    ''' <summary>
    ''' Holds the same formats, in the same order, as SubtitleFilesPattern, each with a leading dot
    ''' and no wildcard, so "*.srt" there is ".srt" here.
    ''' </summary>
    Public Shared SubtitleExtensions() As String = {".c", ".890", ".aqt", ".asc", ".ass", ".ats", ".cac", ".cap", ".caption", ".cin", ".cip", ".crk", ".csv", ".detx", ".dfxp", ".dost", ".edl", ".fcpxml", ".flc", ".gst", ".html", ".imtpro", ".itt", ".json", ".lrc", ".mks", ".mkv", ".mpl", ".pac", ".pjs", ".pst", ".rt", ".rtf", ".sbv", ".scc", ".sif", ".smi", ".son", ".spt", ".srt", ".ssa", ".sst", ".stl", ".stp", ".sub", ".subtitle", ".sup", ".tek", ".titl", ".tmx", ".trs", ".tts", ".ttxt", ".txt", ".ult", ".uld", ".usf", ".utx", ".vtt", ".wsb", ".wsrt", ".xif", ".xml", ".xsubtitle", ".zeg"}
    ''' <summary>
    ''' Starts as the full format list. LoadSettings swaps in the ini's Whitelist value when that
    ''' value has any non-space character.
    ''' </summary>
    Public Shared WhitelistPattern As String = SubtitleFilesPattern
    ''' <summary>
    ''' Compares only the file name, not the folder. A renamed copy such as "Converter.exe" fails
    ''' the check wherever it runs from.
    ''' </summary>
    Private Sub CheckExecutableName()
        Try
            If Path.GetFileName(Application.ExecutablePath) <> "BatchSubtitlesConverter.exe" Then
                ListBoxLogger.Items.Add("Failed to Start BatchSubtitlesConverter!")
                MessageBox.Show("Failed to Start BatchSubtitlesConverter!" & vbNewLine & "Please try to Re-download BatchSubtitlesConverter!", "Fatal Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ' Close alone would let start-up go on, so the following End stops the process at
                ' once and no later check runs.
                Close()
                End
            End If
        Catch ex As Exception
            ListBoxLogger.Items.Add("Failed to Start BatchSubtitlesConverter!")
            MessageBox.Show("Failed to Start BatchSubtitlesConverter," & vbNewLine & "Please try to Re-download BatchSubtitlesConverter!", "Fatal Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Close()
            End
        End Try
    End Sub
    Private Sub CheckLibrary()
        Try
            ' The dll name comes from the executable name, so BatchSubtitlesConverter.exe looks
            ' for BatchSubtitlesConverter.dll in the executable's folder, whatever the working
            ' directory is.
            If Not File.Exists(IO.Path.ChangeExtension(Application.ExecutablePath, ".dll")) Then
                ListBoxLogger.Items.Add("Failed to start BatchSubtitlesConverter!")
                MessageBox.Show("Failed to Start BatchSubtitlesConverter!" & vbNewLine & "Please try to Re-download BatchSubtitlesConverter!", "Fatal Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Close()
                End
            End If
            ' Hashes every byte of the dll. The result is lowercased before the compare, so the
            ' hex case of the string does not matter. Any changed byte gives a different checksum
            ' and ends the process.
            Dim CRCChecksum As New Crc32Checksum()
            If CRCChecksum.ComputeChecksumStr(File.ReadAllBytes(IO.Path.ChangeExtension(Application.ExecutablePath, ".dll"))).ToLower() <> "ab7156a5" Then
                ListBoxLogger.Items.Add("Failed to Start BatchSubtitlesConverter!")
                MessageBox.Show("Failed to Start BatchSubtitlesConverter!" & vbNewLine & "Please try to Re-download BatchSubtitlesConverter!", "Fatal Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Close()
                End
            End If
        Catch ex As Exception
            ListBoxLogger.Items.Add("Failed to Start BatchSubtitlesConverter!")
            MessageBox.Show("Failed to Start BatchSubtitlesConverter!" & vbNewLine & "Please try to Re-download BatchSubtitlesConverter!", "Fatal Error!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Close()
            End
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the other checks, this one writes nothing to ListBoxLogger and does not call Close;
    ''' End alone ends the process.
    ''' </summary>
    Private Sub CheckSelfHash()
        Dim s As New SelfCheck
        ' _selfCheckPassed is True only when IsCorrupted reports no corruption.
        _selfCheckPassed = Not s.IsCorrupted()
        If Not _selfCheckPassed Then
            ' The literal "\n" is not a line break in VB, so Replace turns it into vbNewLine and
            ' the message shows on two lines.
            MessageBox.Show("Application is Corrupted!\nPlease Re-download BatchSubtitlesConverter!".Replace("\n", vbNewLine), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End
        End If
    End Sub
    Private Function IsAdmin() As Boolean
        ' The policy makes the thread's principal a WindowsPrincipal, which the DirectCast below
        ' needs.
        System.AppDomain.CurrentDomain.SetPrincipalPolicy(System.Security.Principal.PrincipalPolicy.WindowsPrincipal)
        Dim prin As System.Security.Principal.WindowsPrincipal = DirectCast(System.Threading.Thread.CurrentPrincipal, System.Security.Principal.WindowsPrincipal)
        Return prin.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

#End Region


    ''' <summary>
    ''' Writes the converter's status text into the second column of the row being converted, found
    ''' by CurrentListViewIndex. DoEvents lets the list repaint while the conversion runs.
    ''' </summary>
    Private Sub CLIConvert_UpdateText(ByVal str As String) Handles CLIConvert.UpdateText
        ListViewFiles.Items(CurrentListViewIndex).SubItems(1).Text = str
        Application.DoEvents()
    End Sub


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        ' With On Error Resume Next, a failing step is skipped and the next line runs, so a
        ' shortcut never raises an error out of key handling.
        On Error Resume Next
        ' When IsUnlimitedItems is not True and AnotherScan is True, every shortcut is ignored and
        ' the key goes on to normal handling.
        If Not IsUnlimitedItems = True AndAlso AnotherScan = True Then Return False
        ' No shortcut acts while a conversion runs, so the list cannot change under the worker.
        If BackgroundWorkerConvert.IsBusy = False Then
            If keyData = (Keys.A Or Keys.Control) Then

                If ListViewFiles.Focused = True Then
                    ' BeginUpdate and EndUpdate hold repainting until every row is selected,
                    ' instead of redrawing once per row.
                    ListViewFiles.BeginUpdate()
                    For I = 0 To ListViewFiles.Items.Count - 1
                        ListViewFiles.Items(I).Selected = True
                    Next I
                    ListViewFiles.EndUpdate()
                End If

            ElseIf keyData = (Keys.F Or Keys.Control) Then

                If BackgroundWorkerConvert.IsBusy = False Then

                    Dim OpenFileDialog1 As New OpenFileDialog
                    With OpenFileDialog1

                        .FileName = ""
                        ' Index 1 is the first filter entry, "Supported files", which is built
                        ' from WhitelistPattern and may be the narrowed list from the ini.
                        .FilterIndex = 1
                        .Filter = "Supported files|" + WhitelistPattern + "|" + "All files (*.*)|*.*"
                        .Multiselect = True
                        .CheckFileExists = True

                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            AddFilesThread(.FileNames)
                        End If

                    End With
                End If

            ElseIf keyData = (Keys.D Or Keys.Control) Then
                If BackgroundWorkerConvert.IsBusy = False Then
                    Dim Fbd As New FolderBrowserDialogEx
                    With Fbd
                        .Description = "Add sub files from folder\sub-folders:"
                        .ShowNewFolderButton = False
                        .RootFolder = System.Environment.SpecialFolder.Desktop
                        .ShowEditBox = True
                        .ShowFullPathInEditBox = True
                        .NewStyle = NewStyleFolderBrowseDialog
                        If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' The folder goes into the same AddFilesThread as picked files, as a
                            ' one-element array.
                            AddFilesThread(New String() {.SelectedPath})
                        End If
                    End With
                End If

            ElseIf keyData = Keys.Delete Then
                If BackgroundWorkerConvert.IsBusy = False Then
                    If ListViewFiles.Focused = True Then
                        ' Counts only this key press, so the status shows how many rows this
                        ' Delete removed.
                        RemovedFiles = 0
                        ListViewFiles.BeginUpdate()
                        For Each itm As ListViewItem In ListViewFiles.SelectedItems
                            RemovedFiles += 1
                            ListViewFiles.Items.Remove(itm)
                            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", CurrentListViewIndex, ListViewFiles.Items.Count)
                            LabelStatus.Text = String.Format("{0} files were removed.", RemovedFiles)
                        Next
                        ListViewFiles.EndUpdate()
                        ' When the list is empty, the controls are disabled and the progress
                        ' display goes back to zero, with the hint that shows how to add files.
                        If ListViewFiles.Items.Count <= 0 Then
                            EnableControl(False)
                            CurrentListViewIndex = 0
                            ProgressBarValue.Value = 0
                            LabelPercent.Text = "0%"
                            LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
                            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", 0, 0)
                        End If
                    End If
                End If
            Else
                ' Keys that are not shortcuts return False without being marked handled.
                Return False
            End If
            ' Handled shortcuts still pass to the base class, which decides the final return
            ' value.
            Return MyBase.ProcessCmdKey(msg, keyData)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The environment file must contain exactly "Accepted". Anything else, including a trailing
    ''' line break, shows the dialog again with the button set to "Agree".
    ''' </summary>
    Public Sub LoadLicense()
        Try

            If My.Computer.FileSystem.FileExists(BatchSubtitlesConverterEnvironmentFilePath) Then
                Dim LicenseMode As String = My.Computer.FileSystem.ReadAllText(BatchSubtitlesConverterEnvironmentFilePath)
                If LicenseMode <> "Accepted" Then
                    LicenseForm.Accepted = False
                    LicenseForm.StartPosition = FormStartPosition.CenterScreen
                    LicenseForm.ButtonAgree.Text = "Agree"
                    LicenseForm.ShowDialog()
                Else
                    LicenseForm.Accepted = True
                    ' Once accepted, the same button reads "Disagree", so the dialog can withdraw
                    ' the acceptance.
                    LicenseForm.ButtonAgree.Text = "Disagree"
                End If
            Else
                LicenseForm.Accepted = False
                LicenseForm.StartPosition = FormStartPosition.CenterScreen
                LicenseForm.ButtonAgree.Text = "Agree"
                LicenseForm.ShowDialog()
            End If
        Catch ex As Exception
            ' On an error reading the file, the only step taken is to create the environment
            ' folder. No dialog is shown in that case.
            My.Computer.FileSystem.CreateDirectory(BatchSubtitlesConverterEnvironmentDirPath)
        End Try

    End Sub
    Public Sub LoadSettings()
        ' Each failing line is skipped and the rest still load, so one bad ini value does not stop
        ' the other settings.
        On Error Resume Next
        Dim BatchSubtitlesConverter As String = "BatchSubtitlesConverter"
        Dim BatchSubtitlesConverterSettingsFile As String = String.Concat(My.Application.Info.DirectoryPath, "\BatchSubtitlesConverter.ini")
        ' Without an ini the designer defaults stay and WhitelistPattern keeps the full format
        ' list.
        If Not System.IO.File.Exists(BatchSubtitlesConverterSettingsFile) Then
            Return
        End If
        ' Every key is read from the "BatchSubtitlesConverter" section of the ini next to the
        ' executable.
        Dim outputFolder1 As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "OutputFolder")
        Dim rememberOutputFolder As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "RememberOutputFolder")
        Dim overwriteSubs As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "OverwriteSubs")
        Dim alwaysApplyEffects As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "AlwaysApplyEffects")
        Dim removeUneededSpaces As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "RemoveUneededSpaces")
        Dim removeEmptyLineBreaks As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "RemoveEmptyLineBreaks")
        Dim inputTextEncoding As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "Encoding")
        Dim outputFileType As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "Format")
        Dim inputFps As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "FPS")
        Dim outputFps As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "ToFPS")
        Dim timeShift As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "Time")
        Dim timeShiftDirection As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "TimeSet")
        Dim speedPercent As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "Speed")
        Dim searchSubFolders As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "SearchSubFolders")
        Dim whitelist As String = INIModule.INIRead(BatchSubtitlesConverterSettingsFile, BatchSubtitlesConverter, "Whitelist")
        ' An empty Format value falls back to ASS output. Encoding and the FPS boxes take the raw
        ' text, even when it is empty.
        ComboBoxFormat.Text = If(outputFileType <> "", outputFileType, "Advanced Sub Station Alpha (*.ass)")
        ComboBoxEncoding.Text = inputTextEncoding
        ComboBoxInputFPS.Text = inputFps
        ComboBoxOutputFPS.Text = outputFps
        ' The ini stores milliseconds. "2500" gives Val 2500, which is 2.5 seconds. Empty or
        ' non-numeric text gives Val 0, which is no shift.
        TimeUpDownAdjustTime.TimeCode = TimeCode.FromSeconds(Val(timeShift) / 1000.0)
        ComboBoxAdjustTime.Text = timeShiftDirection
        ' A menu item is checked only for "true" in any letter case. Any other value, including
        ' "1" or "yes", leaves it unchecked.
        Me.SearchSubfoldersToolStripMenuItem.Checked = (searchSubFolders.ToLower = "true")
        Me.OverwriteFilesToolStripMenuItem.Checked = (overwriteSubs.ToLower = "true")
        Me.ApplyStyleToolStripMenuItem.Checked = (alwaysApplyEffects.ToLower = "true")
        Me.RemoveUneededSpacesToolStripMenuItem.Checked = (removeUneededSpaces.ToLower = "true")
        Me.RemoveEmptyLineBreaksToolStripMenuItem.Checked = (removeEmptyLineBreaks.ToLower = "true")
        Me.RememberOutputFolderToolStripMenuItem.Checked = (rememberOutputFolder.ToLower = "true")
        OutputFolder = outputFolder1
        ' A Whitelist of only spaces is treated as missing, so WhitelistPattern keeps its current
        ' value.
        If whitelist.Replace(" ", "") <> "" Then WhitelistPattern = whitelist
        ' Without an output folder, remembering one makes no sense, so that item is disabled and
        ' unchecked.
        If OutputFolder = "" Then
            SetOutputFolderToolStripMenuItem.ToolTipText = "No output folder is selected."
            RememberOutputFolderToolStripMenuItem.Enabled = False
            RememberOutputFolderToolStripMenuItem.Checked = False
        Else
            SetOutputFolderToolStripMenuItem.ToolTipText = "Output folder: (Right mouse click to clear it)" & vbNewLine & """" & OutputFolder & """"
        End If
        ' The converter's output folder switch follows the item as loaded.
        RememberOutputFolderToolStripMenuItem_Click(Nothing, EventArgs.Empty)
    End Sub

End Class
End Namespace
