' Handles the main window's events for a batch subtitle converter: it builds the file list, turns
' the option controls into switch strings, and starts or stops the background workers. On load the
' form runs its checks, reads the registration code to pick limited or unlimited mode, fills the
' encoding and frame-rate lists, restores saved settings and queues any command-line paths.
' AddFilesThread stores paths in m_ListOfAddedFiles and starts BackgroundWorkerAddFiles, while
' AddFiles walks a path array and adds list items whose Tag holds the full path. Each change to
' the format, encoding, frame-rate or offset controls calls SetSubArgs, which rewrites the shared
' _sub_* fields. m_Cancel is reset by AddFilesThread and Clear, set when the user aborts on
' closing, and checked inside every loop of AddFiles.
Imports System.IO
Imports System.Text
Imports Nikse.SubtitleEdit.Core
Imports Nikse.SubtitleEdit.Core.SubtitleFormats

Namespace Batch_Subtitles_Converter
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Save Settings"
    ''' <summary>
    ''' Writes the current options to an INI file in the application's own folder, under one
    ''' section, so LoadSettings can restore them at the next start.
    ''' </summary>
    Public Sub SaveSettings()
        On Error Resume Next
        ' The settings are written only when _selfCheckPassed is set. On Error Resume Next lets a
        ' failed write fall through to the next key, so one bad key does not stop the rest.
        If _selfCheckPassed Then
            Dim filename As String
            Dim section As String = "BatchSubtitlesConverter"
            ' The INI path is built from the executable's directory, so each copy of the program
            ' keeps its own settings next to itself.
            filename = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"

            INIModule.INIWrite_Ansi(filename, section, "Format", ComboBoxFormat.Text)
            INIModule.INIWrite_Ansi(filename, section, "Encoding", ComboBoxEncoding.Text)
            INIModule.INIWrite_Ansi(filename, section, "FPS", ComboBoxInputFPS.Text)
            INIModule.INIWrite_Ansi(filename, section, "ToFPS", ComboBoxOutputFPS.Text)
            ' The offset is stored as a plain number of milliseconds rather than the time box
            ' text; for example an offset of 2.5 seconds is saved as 2500.
            INIModule.INIWrite_Ansi(filename, section, "Time", TimeUpDownAdjustTime.TimeCode.TotalMilliseconds)
            INIModule.INIWrite_Ansi(filename, section, "TimeSet", ComboBoxAdjustTime.Text)

            ' The menu Checked flags are Booleans written through the same string-based writer, so
            ' they are stored in their text form.
            INIModule.INIWrite_Ansi(filename, section, "SearchSubFolders", SearchSubfoldersToolStripMenuItem.Checked)
            INIModule.INIWrite_Ansi(filename, section, "OverwriteSubs", OverwriteFilesToolStripMenuItem.Checked)
            INIModule.INIWrite_Ansi(filename, section, "AlwaysApplyEffects", ApplyStyleToolStripMenuItem.Checked)
            INIModule.INIWrite_Ansi(filename, section, "RememberOutputFolder", RememberOutputFolderToolStripMenuItem.Checked)
            INIModule.INIWrite_Ansi(filename, section, "RemoveUneededSpaces", RemoveUneededSpacesToolStripMenuItem.Checked)
            INIModule.INIWrite_Ansi(filename, section, "RemoveEmptyLineBreaks", RemoveEmptyLineBreaksToolStripMenuItem.Checked)

            ' Only the output folder and the whitelist go through the Unicode writer; these two
            ' can hold free text such as folder paths, while the other keys hold combo text,
            ' numbers and flags.
            INIModule.INIWrite_Unicode(filename, section, "OutputFolder", OutputFolder)
            INIModule.INIWrite_Unicode(filename, section, "Whitelist", WhitelistPattern)
        End If
    End Sub
#End Region

#Region "Form"
    ''' <summary>
    ''' The order of steps matters here: the checks run first, the license decides the mode and
    ''' title, the combo lists are filled, and only then are settings loaded and command-line files
    ''' queued.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font

        ' Reset the Unlimited flag.
        IsUnlimitedItems = False

        ' These three checks run before any window state is set up, so everything after them can
        ' assume they have already done their work.
        CheckExecutableName()

        CheckLibrary()

        CheckSelfHash()

        ' Extract the readme to the readme path if it's missing
        If Not File.Exists(ReadmePath) Or Not File.Exists(LicensePath) Then
            ' If either file is missing, both are rewritten from the embedded resources,
            ' overwriting the one that still exists.
            My.Computer.FileSystem.WriteAllText(ReadmePath, My.Resources.Readme, False)
            My.Computer.FileSystem.WriteAllText(LicensePath, My.Resources.License, False)
        End If

        ' Load the registration code.
        Dim Loader As New LicLoader(LicenseKeyPath)
        ' A portable license uses its own code and is shown with a marker in the unlock dialog, so
        ' the user can tell it apart from the code tied to this system.
        If Loader.IsPortable Then
            Code = Loader.PorCode
            Unlock.TextBox_RegistrationCode.Text = Code & " < Portable Code >"
        Else
            Code = Loader.SysCode
            Unlock.TextBox_RegistrationCode.Text = Code
        End If

        ' Registration & Title.
        If Not Loader.VerifiedLic Then
            ' In limited mode the unlock dialog shows the limited-version text in place of a name
            ' and email; in unlimited mode the registered details are shown and the code box and
            ' unlock button are disabled so a verified license cannot be re-entered.
            IsUnlimitedItems = False
            Unlock.Text = "Unlock"
            Me.Text = "Batch Subtitles Converter v2.1 - Limited Version!"
            Unlock.TextBox_UserName.Text = "Batch Subtitles Converter v2.1 - Limited Version!"
            Unlock.TextBox_EmailAddress.Text = "Batch Subtitles Converter v2.1 - Limited Version!"
        Else
            IsUnlimitedItems = True
            Unlock.Text = "Unlocked - Thank you for your support"
            Me.Text = "Batch Subtitles Converter v2.1 - Unlimited Version"
            Unlock.TextBox_UserName.Text = Loader.RegInfo.UserName
            Unlock.TextBox_EmailAddress.Text = Loader.RegInfo.Email
            Unlock.TextBox_RegistrationCode.Enabled = False
            Unlock.Button_UnlockIt.Enabled = False
        End If

        ' Set the ListView theme.
        ListViewTheme.SetTheme(ListViewFiles)

        ' Reset the time,format,encoding..
        TimeUpDownAdjustTime.TimeCode = TimeCode.FromSeconds(0)
        ' SubRip is the starting format; LoadSettings runs later and may replace it with the saved
        ' format.
        ComboBoxFormat.Text = "SubRip"

        ' Add all encodings.
        Dim encodingItem As EncodingInfo
        ' Each encoding is added both to _encodings and to the combo box, and the Try skips any
        ' entry that fails without stopping the loop.
        For Each encodingItem In Encoding.GetEncodings()
            Try
                _encodings.Add(encodingItem)
                ComboBoxEncoding.Items.Add(encodingItem.DisplayName)
            Catch
            End Try
        Next
        ' The combo list is sorted by display name and _encodings is sorted on the same key, so
        ' SetSubArgs can map a combo index back to an entry in _encodings.
        ComboBoxEncoding.Sorted = True
        _encodings.Sort(Function(enc) enc.DisplayName)

        ' Now add well know FPS values
        ComboBoxInputFPS.Items.Clear()
        ComboBoxOutputFPS.Items.Clear()
        ' The leading empty entry lets the user choose no frame rate, which SetSubArgs turns into
        ' no /fps or /targetfps switch.
        Dim Values() As String = { _
        "", _
        "10", _
        "12", _
        "15", _
        "20", _
        "23.976", _
        "24", _
        "25", _
        "29.97", _
        "30", _
        "60"}
        For Each s As String In Values
            ' Each value goes through ChangeToSystemDecimalSeparator so a rate such as 23.976 is
            ' shown with the local decimal separator.
            ComboBoxInputFPS.Items.Add(ChangeToSystemDecimalSeparator(s))
            ComboBoxOutputFPS.Items.Add(ChangeToSystemDecimalSeparator(s))
        Next

        ' Load Settings.
        LoadSettings()

        ' Check if any command-line args have been passed.
        ' and add them.
        Dim cmdList As String() = My.Application.CommandLineArgs.ToArray
        ' An empty argument list starts nothing, because AddFilesThread only starts the worker
        ' when the array has at least one entry.
        AddFilesThread(cmdList)
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The license is loaded in Shown, not Load, so it runs only once the main window is
        ' already visible.
        LoadLicense()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved only after the license has been accepted, and they are written before
        ' the busy check, so they are saved even if the user then chooses to keep the window open.
        If LicenseForm.Accepted Then
            ' Save Settings.
            SaveSettings()
        End If

        ' If either worker is running, the user must confirm; answering No cancels the close, and
        ' No is the default button.
        If BackgroundWorkerConvert.IsBusy Or BackgroundWorkerAddFiles.IsBusy Then
            Dim result As DialogResult
            result = MessageBox.Show("Operation is active, do you want to abort it and exit?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                e.Cancel = True
            Else
                ' Stop the current process..
                m_Cancel = True
                CLIConvert.Cancel()
                If Not m_SearchInsideFolders Is Nothing Then
                    m_SearchInsideFolders.Cancel = True
                End If
                If BackgroundWorkerConvert.IsBusy Then
                    BackgroundWorkerConvert.CancelAsync()
                End If
                If BackgroundWorkerAddFiles.IsBusy Then
                    BackgroundWorkerAddFiles.CancelAsync()
                End If
            End If
        End If
    End Sub
#End Region

#Region "Drag & Drop"
    Private Sub _DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, ListViewFiles.DragEnter
        ' Only file-system drops are accepted; any other data leaves the drop effect unset, so the
        ' cursor shows that a drop is not allowed.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub _DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, ListViewFiles.DragDrop
        ' Drops are ignored while converting or adding, because starting BackgroundWorkerAddFiles
        ' again while it is busy would throw.
        If Not BackgroundWorkerConvert.IsBusy AndAlso Not BackgroundWorkerAddFiles.IsBusy Then
            ' Start adding files..
            AddFilesThread(e.Data.GetData(DataFormats.FileDrop))
        End If
    End Sub
#End Region

#Region "Convert"
    Private Sub ButtonConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonConvert.Click
        ' In limited mode a second click returns at once as long as AnotherScan is still True, so
        ' only one conversion can start; unlimited mode skips this check.
        If Not IsUnlimitedItems Then
            If AnotherScan Then
                Exit Sub
            End If
        End If
        AnotherScan = True

        BackgroundWorkerConvert.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Selection, typing and closing the dropdown all call SetSubArgs for each of the five option
    ''' combos, so the _sub_* strings follow the controls however their values change.
    ''' </summary>
    Private Sub ComboBoxFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxFormat.SelectedIndexChanged
        SetSubArgs()
    End Sub

    Private Sub ComboBoxEncoding_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxEncoding.SelectedIndexChanged
        SetSubArgs()
    End Sub

    Private Sub ComboBoxInputFPS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxInputFPS.SelectedIndexChanged
        SetSubArgs()
    End Sub

    Private Sub ComboBoxOutputFPS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOutputFPS.SelectedIndexChanged
        SetSubArgs()
    End Sub

    Private Sub ComboBoxAdjustTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxAdjustTime.SelectedIndexChanged
        SetSubArgs()
    End Sub

    Private Sub ComboBoxFormat_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxFormat.TextUpdate
        SetSubArgs()
    End Sub

    Private Sub ComboBoxEncoding_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxEncoding.TextUpdate
        SetSubArgs()
    End Sub

    Private Sub ComboBoxInputFPS_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxInputFPS.TextUpdate
        SetSubArgs()
    End Sub

    Private Sub ComboBoxOutputFPS_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOutputFPS.TextUpdate
        SetSubArgs()
    End Sub

    Private Sub ComboBoxAdjustTime_TextUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxAdjustTime.TextUpdate
        SetSubArgs()
    End Sub

    Private Sub ComboBoxFormat_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxFormat.DropDownClosed
        SetSubArgs()
    End Sub

    Private Sub ComboBoxEncoding_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxEncoding.DropDownClosed
        SetSubArgs()
    End Sub

    Private Sub ComboBoxInputFPS_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxInputFPS.DropDownClosed
        SetSubArgs()
    End Sub

    Private Sub ComboBoxOutputFPS_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxOutputFPS.DropDownClosed
        SetSubArgs()
    End Sub

    Private Sub ComboBoxAdjustTime_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxAdjustTime.DropDownClosed
        SetSubArgs()
    End Sub
#End Region

#Region "General Functions"
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Keeps the first list column sized to the new window width.
        ResizeListView()
    End Sub

    ''' <summary>
    ''' Rebuilds each switch string from the current control state, and an option left unset becomes
    ''' an empty string, so the strings can be joined without gaps or extra checks.
    ''' </summary>
    Private Sub SetSubArgs()
        ' Temporary Values:
        _sub_format = ComboBoxFormat.Text
        ' SelectedIndex 0 and -1 (no selection) give no switch; otherwise the entry at
        ' SelectedIndex - 1 in _encodings supplies the name, so SelectedIndex 3 reads
        ' _encodings(2).Name and gives "/encoding:" followed by that name.
        _sub_encoding = If(ComboBoxEncoding.SelectedIndex > 0, "/encoding:" + _encodings(ComboBoxEncoding.SelectedIndex - 1).Name, "")
        ' Frame rates are passed as typed; for example input 25 and output 23.976 give "/fps:25"
        ' and "/targetfps:23.976".
        _sub_inputfps = If(ComboBoxInputFPS.Text <> "", "/fps:" + ComboBoxInputFPS.Text, "")
        _sub_outputfps = If(ComboBoxOutputFPS.Text <> "", "/targetfps:" + ComboBoxOutputFPS.Text, "")
        ' With the time box text T, choosing "Show Earlier" gives "/offset:-T" and any other
        ' non-empty choice gives "/offset:+T"; an empty combo gives no offset switch at all.
        _sub_offset_adjuster = If(ComboBoxAdjustTime.Text <> "", If(ComboBoxAdjustTime.Text = "Show Earlier", "-", "+"), "")
        _sub_offset = If(ComboBoxAdjustTime.Text <> "", "/offset:" + _sub_offset_adjuster & TimeUpDownAdjustTime.MaskedTextBox.Text, "")
        ' The three switches below depend only on menu check states, so they are rebuilt here
        ' along with the combo values.
        _sub_removeuneededspaces = If(RemoveUneededSpacesToolStripMenuItem.Checked, "/removeuneededspaces", "")
        _sub_removeemptylinebreaks = If(RemoveEmptyLineBreaksToolStripMenuItem.Checked, "/removeemptylinebreaks", "")
        _sub_overwrite = If(OverwriteFilesToolStripMenuItem.Checked, "/overwrite", "")
    End Sub

    ''' <summary>
    ''' Builds an Encoding object for each code page the system lists, leaving out any code page
    ''' that GetEncoding cannot create, and returns them as an array.
    ''' </summary>
    Private Shared Function GetAvailableEncodings() As IEnumerable(Of Encoding)
        Dim result As New List(Of Encoding)()
        For Each item As EncodingInfo In Encoding.GetEncodings()
            Try
                result.Add(Encoding.GetEncoding(item.CodePage))
            Catch
            End Try
        Next
        Return result.ToArray
    End Function
#End Region

#Region "Listview Functions"
    Private Sub AddFilesThread(ByVal files As String())
        ' m_Cancel is cleared before a new run, so a cancel left over from an earlier run cannot
        ' stop this one at once.
        m_Cancel = False
        ' The paths are stored in a shared field rather than passed to the worker, so only one
        ' batch can be pending at a time.
        m_ListOfAddedFiles = files
        ' An empty array starts nothing; files must not be Nothing, since its Length is read here.
        If files.Length > 0 Then
            BackgroundWorkerAddFiles.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Walks each path in order: an existing file is listed once if its name matches a whitelist
    ''' entry, and an existing folder is searched and all its matches are listed. Paths that are
    ''' neither are skipped. The icon for each extension is extracted only once and cached in
    ''' ImageListIcons.
    ''' </summary>
    Private Sub AddFiles(ByVal files As String())
        Dim count_added As Integer = 0
        Dim _extension As String
        Dim whitelistExtension As String

        ' The status text depends on SearchSubFolders, which decides whether folder searches also
        ' look inside sub-folders.
        LabelStatus.Text = If(SearchSubFolders, _
            "Searching and adding files from folders\sub-folders...", _
            "Searching and adding files...")
        For Each item In files
            ' m_Cancel is checked before each path, each whitelist entry and each folder result,
            ' so a cancel stops adding within one item.
            If m_Cancel Then
                Exit For
            End If

            If System.IO.File.Exists(item) Then
                ' Add one file - make sure to check for duplicate items.
                If Not FindExactStringInListViewTag(item, ListViewFiles) Then
                    ' The whitelist is split on semicolons with empty parts dropped, so
                    ' "*.srt;;*.ass" gives two entries.
                    For Each whitelistExtension In WhitelistPattern.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                        If m_Cancel Then
                            Exit For
                        End If
                        ' The star is removed and both sides are lowercased before the suffix
                        ' test, so entry "*.SRT" becomes ".srt" and matches "Movie.srt" as well as
                        ' "MOVIE.SRT".
                        If item.ToLower.EndsWith(whitelistExtension.ToLower.Replace("*", "")) Then
                            ' Add lvi to listview
                            Dim lvi = New ListViewItem(FileIO.FileSystem.GetName(item))
                            lvi.SubItems.Add("Waiting...")
                            ' The full path is kept in Tag because the visible text is only the
                            ' file name; the duplicate check, browse and remove all work on Tag.
                            lvi.Tag = item

                            ' Add file icon.
                            _extension = Path.GetExtension(item).ToLower()
                            ' Icons are keyed by lowercase extension, so "a.SRT" and "b.srt" share
                            ' one cached icon and the icon is extracted once per extension.
                            If Not ImageListIcons.Images.ContainsKey(_extension) Then
                                Dim resultImage As Image
                                Dim bm = ExtractIcon.GetIcon(item, True, True).ToBitmap()
                                Dim newDimension As New Size(ImageListIcons.ImageSize.Width, _
                                                             ImageListIcons.ImageSize.Height)
                                ' The extracted icon is fitted onto a bitmap of the image list's
                                ' size before being added, so all icons share one size.
                                resultImage = ImageUtils.SetBitmapBackgroundSize(bm, newDimension)
                                ImageListIcons.Images.Add(_extension, resultImage)
                            End If
                            lvi.ImageKey = _extension
                            ListViewFiles.Items.Add(lvi)

                            ' Add count..
                            count_added += 1

                            ' The progress label shows the current convert position over the list
                            ' size; with CurrentListViewIndex 0 and five items it reads "Progress
                            ' ( 0 / 5 )".
                            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", _
                                                               CurrentListViewIndex, _
                                                               ListViewFiles.Items.Count)
                            ' One matching entry is enough; the file is listed once.
                            Exit For
                        End If
                    Next
                End If
            ElseIf System.IO.Directory.Exists(item) Then
                ' Search inside folders for files..
                m_SearchInsideFolders = New SearchInsideFolders(item, SearchSubFolders)
                ' A folder search uses SubtitleExtensions, not the whitelist.
                m_SearchInsideFolders.SearchFor = SubtitleExtensions
                m_SearchInsideFolders.Search()
                ' Files returned by the folder search are listed without the whitelist test, and
                ' only the Key (the path) is used; the Long value is ignored here.
                For Each sub_item As KeyValuePair(Of String, Long) In m_SearchInsideFolders.Files
                    If m_Cancel Then
                        Exit For
                    End If

                    ' Add lvi to listview
                    Dim lvi = New ListViewItem(FileIO.FileSystem.GetName(sub_item.Key))
                    lvi.SubItems.Add("Waiting...")
                    lvi.Tag = sub_item.Key

                    ' Add file icon.
                    _extension = Path.GetExtension(sub_item.Key).ToLower()
                    If Not ImageListIcons.Images.ContainsKey(_extension) Then
                        Dim resultImage As Image
                        Dim bm = ExtractIcon.GetIcon(sub_item.Key, True, True).ToBitmap()
                        Dim newDimension As New Size(ImageListIcons.ImageSize.Width, _
                                                     ImageListIcons.ImageSize.Height)
                        resultImage = ImageUtils.SetBitmapBackgroundSize(bm, newDimension)
                        ImageListIcons.Images.Add(_extension, resultImage)
                    End If
                    lvi.ImageKey = _extension
                    ListViewFiles.Items.Add(lvi)

                    ' Add count..
                    count_added += 1

                    LabelProgress.Text = String.Format("Progress ( {0} / {1} )", _
                                                       CurrentListViewIndex, _
                                                       ListViewFiles.Items.Count)
                Next
            End If
        Next

        ' Show in the label status how many files has been added.
        If m_Cancel Then
            ' The "#" placeholder is replaced by the count, so 12 added files read "Adding
            ' complete, 12 files has been added.".
            LabelStatus.Text = "Operation is cancelled, # files has been added.".Replace("#", count_added)
        Else
            LabelStatus.Text = "Adding complete, # files has been added.".Replace("#", count_added)
        End If

        ' Resize the listview.
        ResizeListView()
    End Sub

    Private Sub ResizeListView()
        Try
            ' The first column takes the window width minus 280, so an 800-pixel-wide window gives
            ' it 520; width -2 on the second column lets WinForms size it to fit. Any error, such
            ' as missing columns, is swallowed.
            ListViewFiles.Columns(0).Width = Me.Width - 280
            ListViewFiles.Columns(1).Width = -2
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' While a worker is busy every control follows enabled. When idle, the option controls and add
    ''' items are always enabled, while Convert, browse and remove follow enabled only if the list
    ''' has items and are disabled when it is empty.
    ''' </summary>
    Private Sub EnableControl(ByVal enabled As Boolean)
        If BackgroundWorkerConvert.IsBusy Or BackgroundWorkerAddFiles.IsBusy Then
            ButtonConvert.Enabled = enabled
            BrowseSelectedToolStripMenuItem.Enabled = enabled
            RemoveSelectedToolStripMenuItem.Enabled = enabled

            ComboBoxFormat.Enabled = enabled
            ComboBoxEncoding.Enabled = enabled
            ComboBoxInputFPS.Enabled = enabled
            ComboBoxOutputFPS.Enabled = enabled
            TimeUpDownAdjustTime.Enabled = enabled
            ComboBoxAdjustTime.Enabled = enabled

            ToolStripDropDownButtonTools.Enabled = enabled
            ToolStripDropDownButtonFontStyle.Enabled = enabled
            ToolStripDropDownButtonPlugins.Enabled = enabled
            ToolStripDropDownButtonFixes.Enabled = enabled
            AddToolStripMenuItem.Enabled = enabled
            AddFilesFromFoldersToolStripMenuItem.Enabled = enabled
        Else
            ComboBoxFormat.Enabled = True
            ComboBoxEncoding.Enabled = True
            ComboBoxInputFPS.Enabled = True
            ComboBoxOutputFPS.Enabled = True
            TimeUpDownAdjustTime.Enabled = True
            ComboBoxAdjustTime.Enabled = True

            ToolStripDropDownButtonTools.Enabled = True
            ToolStripDropDownButtonPlugins.Enabled = True
            ToolStripDropDownButtonFixes.Enabled = True
            ToolStripDropDownButtonFontStyle.Enabled = True
            AddToolStripMenuItem.Enabled = True
            AddFilesFromFoldersToolStripMenuItem.Enabled = True

            If ListViewFiles.Items.Count > 0 Then
                ButtonConvert.Enabled = enabled
                ' Focus moves to Convert so that pressing Enter after adding files starts the
                ' conversion.
                ButtonConvert.Select()
                BrowseSelectedToolStripMenuItem.Enabled = enabled
                RemoveSelectedToolStripMenuItem.Enabled = enabled
            Else
                ButtonConvert.Enabled = False
                BrowseSelectedToolStripMenuItem.Enabled = False
                RemoveSelectedToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one item's Tag equals str; an empty str returns False without
    ''' scanning the list.
    ''' </summary>
    Private Function FindExactStringInListViewTag(ByVal str As String, ByVal ListViewControl As ListView) As Boolean
        Dim RetVal As Boolean = False
        If str <> String.Empty Then
            For Each lvi As ListViewItem In ListViewControl.Items
                If lvi.Tag = str Then
                    RetVal = True
                    Exit For
                End If
            Next
        End If
        Return RetVal
    End Function
#End Region

#Region "File Menu"
    Private Sub AddToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToolStripMenuItem.Click
        Dim ofd As New OpenFileDialog
        With ofd
            .FileName = ""

            .FilterIndex = 1
            ' The whitelist is used as the filter pattern, with an "All files" choice as a second
            ' entry.
            .Filter = "Supported files|" & WhitelistPattern & "|All files (*.*)|*.*"
            .Multiselect = True
            .CheckFileExists = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Start adding files..
                AddFilesThread(.FileNames)
            End If
        End With
    End Sub

    Private Sub AddFilesFromFoldersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddFilesFromFoldersToolStripMenuItem.Click
        ' The folder is passed as a one-entry array, so AddFiles takes its folder path and
        ' searches it using the current SearchSubFolders setting.
        Dim fbd As New FolderBrowserDialogEx
        With fbd
            .Description = "Add sub files from folder\sub-folders:"
            .ShowNewFolderButton = False
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .ShowEditBox = True
            .ShowFullPathInEditBox = True
            .NewStyle = NewStyleFolderBrowseDialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Start adding files..
                AddFilesThread(New String() {.SelectedPath})
            End If
        End With
    End Sub

    Private Sub BrowseSelectedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseSelectedToolStripMenuItem.Click
        'Browse the selected file..
        Dim lv = ListViewFiles

        ' On Error Resume Next lets one failing item be skipped while the rest of the selection is
        ' still opened.
        On Error Resume Next
        For idx = 0 To lv.SelectedItems.Count - 1
            ' For an existing file, Explorer opens with that file selected; if the file is gone
            ' but its folder exists, Explorer opens with the folder selected instead.
            If My.Computer.FileSystem.FileExists(lv.SelectedItems(idx).Tag) Then
                Shell("explorer /select,""" & lv.SelectedItems(idx).Tag & """", AppWinStyle.MaximizedFocus)
            ElseIf My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(lv.SelectedItems(idx).Tag)) Then
                Shell("explorer /select,""" & Path.GetDirectoryName(lv.SelectedItems(idx).Tag) & """", AppWinStyle.MaximizedFocus)
            End If
        Next
    End Sub

    Private Sub RemoveSelectedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveSelectedToolStripMenuItem.Click
        ' None to remove..
        If BackgroundWorkerConvert.IsBusy Then
            Exit Sub
        End If
        If Not ListViewFiles.Focused Then
            Exit Sub
        End If

        ' Remove files!
        RemovedFiles = 0
        ' BeginUpdate and EndUpdate batch the removals into one redraw.
        ListViewFiles.BeginUpdate()
        For Each lvi As ListViewItem In ListViewFiles.SelectedItems
            RemovedFiles += 1
            ListViewFiles.Items.Remove(lvi)
            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", _
                                               CurrentListViewIndex, _
                                               ListViewFiles.Items.Count)
            LabelStatus.Text = String.Format("{0} files were removed.", _
                                             RemovedFiles)
        Next
        ListViewFiles.EndUpdate()

        ' Reset the progress bar
        If ListViewFiles.Items.Count <= 0 Then
            EnableControl(False)
            CurrentListViewIndex = 0
            ProgressBarValue.Value = 0
            LabelPercent.Text = "0%"
            LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", _
                                               0, _
                                               0)
        End If
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearToolStripMenuItem.Click
        ' Clears both the list and the icon cache, so icons are extracted again for files added
        ' later, and resets every progress counter and label.
        m_Cancel = False
        m_ListOfAddedFiles = Nothing
        ListViewFiles.Items.Clear()
        ImageListIcons.Images.Clear()
        RemovedFiles = 0
        CurrentListViewIndex = 0
        ProgressBarValue.Value = 0
        LabelProgress.Text = "Progress ( 0 / 0 )"
        LabelPercent.Text = "0%"
        LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
        EnableControl(False)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub
#End Region

#Region "Tools Menu"
    Private Sub OverwriteFilesToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OverwriteFilesToolStripMenuItem.CheckedChanged
        ' OverwriteFiles is updated and SetSubArgs rebuilds _sub_overwrite, so the next conversion
        ' sees the new choice at once.
        OverwriteFiles = OverwriteFilesToolStripMenuItem.Checked
        SetSubArgs()
    End Sub

    Private Sub SearchSubfoldersToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SearchSubfoldersToolStripMenuItem.CheckedChanged
        ' Only the flag is updated here; it takes effect at the next folder search in AddFiles.
        SearchSubFolders = SearchSubfoldersToolStripMenuItem.Checked
    End Sub

    Private Sub WhiteListfilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WhiteListfilesToolStripMenuItem.Click
        EditWhiteList.ShowDialog()
    End Sub

    Private Sub SetOutputFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetOutputFolderToolStripMenuItem.Click
        Dim fbd As New FolderBrowserDialogEx
        With fbd
            .Description = "Select the output folder for subtitle files:"
            .ShowNewFolderButton = True
            .ShowEditBox = True
            .ShowFullPathInEditBox = True
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .NewStyle = NewStyleFolderBrowseDialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                OutputFolder = .SelectedPath
                ' The tooltip shows the chosen folder in quotes, and Remember is enabled only when
                ' a non-empty folder was picked.
                SetOutputFolderToolStripMenuItem.ToolTipText = "Output folder: (Right mouse click to clear it)" & vbNewLine & """" & OutputFolder & """"
                RememberOutputFolderToolStripMenuItem.Enabled = OutputFolder <> ""
            End If
        End With
    End Sub

    Private Sub RememberOutputFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RememberOutputFolderToolStripMenuItem.Click
        ' The switch takes OutputFolder as it is at click time; for example D:\Subs gives
        ' "/outputfolder:D:\Subs". Changing the folder later does not update it until this item is
        ' clicked again.
        If RememberOutputFolderToolStripMenuItem.Checked Then
            _sub_outputfolder = "/outputfolder:" & OutputFolder
        Else
            _sub_outputfolder = ""
        End If
    End Sub

    Private Sub EditStyleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditStyleToolStripMenuItem.Click
        EditFont.ShowDialog()
    End Sub

    Private Sub ApplyStyleToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyStyleToolStripMenuItem.CheckedChanged
        ' Checking this runs EditFont's load, settings and closing routines without showing the
        ' dialog, so its stored style is applied; unchecking does nothing here.
        If ApplyStyleToolStripMenuItem.Checked Then
            EditFont.useStyle = True
            EditFont.LoadFonts()
            EditFont.LoadSettings()
            EditFont.AtClosing()
        End If
    End Sub
#End Region

#Region "Help Menu"
    Private Sub ReadmeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadmeToolStripMenuItem.Click
        ReadmeForm.ShowDialog()
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LicenseToolStripMenuItem.Click
        LicenseForm.ShowDialog()
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DonateToolStripMenuItem.Click
        Unlock.ShowDialog()
    End Sub

    Private Sub HomepageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HomepageToolStripMenuItem.Click
        Try
            ' Any failure to open the page, such as no program being registered for links, is
            ' shown in a message box instead of being thrown.
            Diagnostics.Process.Start("https://homepage.example/")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Confirmation!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutForm.ShowDialog()
    End Sub
#End Region

End Class
End Namespace
