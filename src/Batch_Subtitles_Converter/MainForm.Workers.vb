' Runs batch subtitle conversion and file adding on BackgroundWorker threads, and handles the
' menus and settings around them. For each list item, the convert worker builds an argument list
' from the _sub_* fields that SetSubArgs fills. It passes that list to a new CommandLineConvert
' and writes the outcome into the item's status column, advancing the progress bar 1000 steps per
' file. The worker and the menu handlers share three flags: m_Cancel, checked before each file;
' IsUnlimitedItems, which limits how many items are converted; and AnotherScan, which keeps
' controls disabled afterward. Menu handlers check BackgroundWorkerConvert.IsBusy to disable the
' remove, reset and clear entries during a run.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Nikse.SubtitleEdit.Core

Namespace Batch_Subtitles_Converter
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Background Worker"

    ' BackgroundWorkerConvert.DoWork
    Private Sub BackgroundWorkerConvert_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerConvert.DoWork

        ' With this check off, the worker thread sets control properties such as the progress bar
        ' and labels directly instead of going through ReportProgress.
        Control.CheckForIllegalCrossThreadCalls = False

        ' The flag is cleared for each run and only checked at the top of each loop pass, so a
        ' cancel takes effect between files, never in the middle of one.
        m_Cancel = False
        EnableControl(False)

        ProgressBarValue.Value = 0
        LabelPercent.Text = "0%"
        LabelStatus.Text = "Converting..."

        Dim i As Integer = 0

        ' Change all item states to waiting.
        ListViewFiles.BeginUpdate()
        For i = 0 To ListViewFiles.Items.Count - 1
            ListViewFiles.Items(i).SubItems(1).Text = "Waiting..."
        Next
        ListViewFiles.EndUpdate()

        ' SetSubArgs runs before the loop, so every file in this run uses the same option fields.
        SetSubArgs()

        Dim OutputSubtitleFormatIsPlainTextLineBreak As Boolean = False
        ' PlainText-LineBreak is not passed to the converter as a format. It becomes PlainText
        ' plus the PlainTextLineBreak flag set on each CommandLineConvert below.
        If _sub_format = "PlainText-LineBreak" Then
            _sub_format = "PlainText"
            OutputSubtitleFormatIsPlainTextLineBreak = True
        End If

        ' Each file is worth 1000 steps. With 4 files Maximum is 4000, and after the file at index
        ' 1 Value becomes 2000, shown as "50%".
        ProgressBarValue.Maximum = ListViewFiles.Items.Count * 1000

        ConvertedFilesCount = 0

        For i = 0 To ListViewFiles.Items.Count - 1
            If m_Cancel Then
                Exit For
            End If
            CurrentListViewIndex = i
            ' When IsUnlimitedItems is False, only indexes 0, 1 and 2 are converted; at index 3
            ' the loop exits.
            If IsUnlimitedItems = False Then
                If CurrentListViewIndex >= 3 Then
                    Exit For
                End If
            End If
            ' The item's Tag holds the input file path used as the first argument.
            _sub_file = CStr(ListViewFiles.Items(CurrentListViewIndex).Tag)
            LabelProgress.Text = String.Format("Progress ( {0} / {1} )", CurrentListViewIndex + 1, ListViewFiles.Items.Count)

            ' Arguments go in a fixed order: file, format, then each optional field only when it
            ' is non-empty. For example, with only an output folder set, the list is file, format,
            ' folder.
            Dim Args As New List(Of String)
            Args.Add(_sub_file)
            Args.Add(_sub_format)
            If _sub_encoding <> "" Then Args.Add(_sub_encoding)
            If _sub_inputfps <> "" Then Args.Add(_sub_inputfps)
            If _sub_outputfps <> "" Then Args.Add(_sub_outputfps)
            If _sub_offset <> "" Then Args.Add(_sub_offset)
            If _sub_speedpercent <> "" Then Args.Add(_sub_speedpercent)
            If _sub_outputfolder <> "" Then Args.Add(_sub_outputfolder)
            If _sub_overwrite <> "" Then Args.Add(_sub_overwrite)
            If _sub_removeuneededspaces <> "" Then Args.Add(_sub_removeuneededspaces)
            If _sub_removeemptylinebreaks <> "" Then Args.Add(_sub_removeemptylinebreaks)
            ' When style is applied, the style arguments from EditFont are appended after all
            ' other options.
            If ApplyStyleToolStripMenuItem.Checked Then Args.AddRange(EditFont.argListStyle)

            For Each a1 As String In Args
                Console.WriteLine(a1)
            Next

            Try
                CLIConvert = New CommandLineConvert()
                CLIConvert.PlainTextLineBreak = OutputSubtitleFormatIsPlainTextLineBreak
                CLIConvert.Convert(Args.ToArray)

                ' A file is counted only when Done is True. If Done is False, or ConvertedSubCount
                ' is 0, the status column keeps "Waiting...".
                If CLIConvert.Done Then
                    ConvertedFilesCount += 1

                    ' if the sub is split to 2 or more, output message.
                    If CLIConvert.ConvertedSubCount > 1 Then
                        ListViewFiles.Items(CurrentListViewIndex).SubItems(1).Text = String.Format("Done, Output {0} file(s).", CLIConvert.ConvertedSubCount)
                        ' else output the Done.
                    ElseIf CLIConvert.ConvertedSubCount = 1 Then
                        ListViewFiles.Items(CurrentListViewIndex).SubItems(1).Text = "Done."
                    End If
                End If

            Catch exp As Exception
                ' Any exception from one file is caught and its message shown for that item, and
                ' the loop moves on to the next file.
                ListViewFiles.Items(CurrentListViewIndex).SubItems(1).Text = exp.Message
            End Try

            ' Value counts the files finished so far, the one just done included.
            ProgressBarValue.Value = (CurrentListViewIndex + 1) * 1000
            LabelPercent.Text = Format(ProgressBarValue.Value / ProgressBarValue.Maximum, "#0%")
            ' Lets pending window messages run so the list and labels repaint between files.
            Application.DoEvents()
        Next

        ' The bar and percent are forced to full even when the loop ended early through cancel or
        ' the three-item limit.
        ProgressBarValue.Value = ProgressBarValue.Maximum
        LabelPercent.Text = "100%"
        LabelProgress.Text = String.Format("Progress ( {0} / {1} )", CurrentListViewIndex + 1, ListViewFiles.Items.Count)

        ' ConvertedFilesCount counts only files whose conversion reported Done, so it can be lower
        ' than the number of items processed.
        If m_Cancel Then
            LabelStatus.Text = String.Format("Operation is cancelled, {0} of {1} files were converted.", ConvertedFilesCount, ListViewFiles.Items.Count)
        Else
            LabelStatus.Text = String.Format("{0} of {1} files were converted.", ConvertedFilesCount, ListViewFiles.Items.Count)
        End If

        EnableControl(True)

    End Sub

    ' BackgroundWorkerConvert.RunWorkerCompleted
    Private Sub BackgroundWorkerConvert_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerConvert.RunWorkerCompleted
        ' Without unlimited items, a finished run disables conversion, the menus and
        ' drag-and-drop. It sets AnotherScan so ContextMenuStripMenus_Opening keeps them disabled,
        ' then shows GetaLic modally.
        If IsUnlimitedItems = False Then
            ButtonConvert.Enabled = False
            ToolStripDropDownButtonFile.Enabled = False
            ToolStripDropDownButtonPlugins.Enabled = False
            ToolStripDropDownButtonFixes.Enabled = False
            ToolStripDropDownButtonTools.Enabled = False
            ToolStripDropDownButtonFixes.Enabled = False
            ToolStripDropDownButtonFontStyle.Enabled = False
            ListViewFiles.AllowDrop = False
            Me.AllowDrop = False
            AnotherScan = True
            GetaLic.ShowDialog()
        End If
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Returns a new array and leaves the input unchanged; a Nothing input is treated as an empty
    ''' array. For example, {1, 2} plus 3 gives {1, 2, 3}.
    ''' </summary>
    Public Function AppendArray(Of T)(ByVal thisArray() As T, ByVal itemToAppend As T) As T()
        If thisArray Is Nothing Then
            ReDim thisArray(0 To -1)
        End If
        Dim newArray As List(Of T) = thisArray.ToList()
        newArray.Add(itemToAppend)
        Return newArray.ToArray()
    End Function

    Public Function ChangeToSystemDecimalSeparator(ByVal str As String) As String
        ' Uses the current culture with user overrides, and takes its currency decimal separator.
        Dim nfi As NumberFormatInfo = New CultureInfo(CultureInfo.CurrentCulture.Name, True).NumberFormat
        ' Every ".", ",", ";" and any "%" already in the text become that separator. For example,
        ' "23,976" under a culture whose separator is "." becomes "23.976".
        str = str.Replace(".", "%").Replace(",", "%").Replace(";", "%")
        str = str.Replace("%", nfi.CurrencyDecimalSeparator)
        Return str
    End Function

#End Region

#Region "Context Menu Strip"

    Private Sub BrowseFolderDialogNewStyleToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseFolderDialogNewStyleToolStripMenuItem.CheckedChanged
        NewStyleFolderBrowseDialog = BrowseFolderDialogNewStyleToolStripMenuItem.Checked
    End Sub

    Private Sub ToolStripDropDownButtonFile_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButtonFile.DropDownOpening
        ' Removing needs an idle converter and a selection; browsing needs only a selection.
        RemoveSelectedToolStripMenuItem.Enabled = BackgroundWorkerConvert.IsBusy = False AndAlso ListViewFiles.SelectedItems.Count > 0
        BrowseSelectedToolStripMenuItem.Enabled = ListViewFiles.SelectedItems.Count > 0
    End Sub

    Private Sub ListView_Files_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListViewFiles.MouseUp
        ' The context menu opens only when the right click lands on an item, not on empty list
        ' space.
        If e.Button = MouseButtons.Right AndAlso ListViewFiles.GetItemAt(e.X, e.Y) IsNot Nothing Then
            ContextMenuStripMenus.Show(ListViewFiles, e.Location.X, e.Location.Y)
        End If
    End Sub

    Private Sub BrowseSelectedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BrowseSelectedToolStripMenuItem1.Click
        ' Errors, for example from a bad path or a failed Shell call, are skipped, and the loop
        ' continues with the next selected item.
        On Error Resume Next
        For i As Integer = 0 To ListViewFiles.SelectedItems.Count - 1
            ' If the file exists, Explorer opens with it selected. Otherwise, if its folder
            ' exists, Explorer opens with that folder selected.
            If My.Computer.FileSystem.FileExists(ListViewFiles.SelectedItems(i).Tag) Then
                Shell("explorer /select,""" & ListViewFiles.SelectedItems(i).Tag & """", AppWinStyle.MaximizedFocus)
            ElseIf My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(ListViewFiles.SelectedItems(i).Tag)) Then
                Shell("explorer /select,""" & IO.Path.GetDirectoryName(ListViewFiles.SelectedItems(i).Tag) & """", AppWinStyle.MaximizedFocus)
            End If
        Next
    End Sub

    Private Sub RemoveSelectedToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RemoveSelectedToolStripMenuItem1.Click
        ' Removal runs only while no conversion is running and the list has focus.
        If BackgroundWorkerConvert.IsBusy = False AndAlso ListViewFiles.Focused Then
            RemovedFiles = 0
            ListViewFiles.BeginUpdate()
            For Each item As ListViewItem In ListViewFiles.SelectedItems
                RemovedFiles += 1
                ListViewFiles.Items.Remove(item)
                ' The labels are rewritten after each removal, so they end with the final count
                ' and remaining total.
                LabelProgress.Text = String.Format("Progress ( {0} / {1} )", CurrentListViewIndex, ListViewFiles.Items.Count)
                LabelStatus.Text = String.Format("{0} files were removed.", RemovedFiles)
            Next
            ListViewFiles.EndUpdate()
            ' When the last item is gone, the form returns to its empty starting state with
            ' controls disabled.
            If ListViewFiles.Items.Count <= 0 Then
                EnableControl(False)
                CurrentListViewIndex = 0
                ProgressBarValue.Value = 0
                LabelPercent.Text = "0%"
                LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
                LabelProgress.Text = String.Format("Progress ( {0} / {1} )", 0, 0)
            End If
        End If
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click
        ListViewFiles.Items.Clear()
        ' Item icons are dropped along with the items.
        ImageListIcons.Images.Clear()
        RemovedFiles = 0
        CurrentListViewIndex = 0
        ProgressBarValue.Value = 0
        LabelProgress.Text = "Progress ( 0 / 0 )"
        LabelPercent.Text = "0%"
        LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
        EnableControl(False)
    End Sub

    Private Sub ResetStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetStatusToolStripMenuItem.Click
        LabelStatus.Text = "Resetting states..."

        Dim i As Integer = 0

        ' Change all item states to waiting.
        ListViewFiles.BeginUpdate()
        For i = 0 To ListViewFiles.Items.Count - 1
            ListViewFiles.Items(i).SubItems(1).Text = "Waiting..."
        Next
        ListViewFiles.EndUpdate()
        LabelStatus.Text = "Resetting complete."

        RemovedFiles = 0
        CurrentListViewIndex = 0
        ProgressBarValue.Value = 0
        ' The "#" placeholder is replaced with the current item count, so five items give
        ' "Progress ( 0 / 5 )".
        LabelProgress.Text = "Progress ( 0 / # )".Replace("#", ListViewFiles.Items.Count)
        LabelPercent.Text = "0%"
        LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
    End Sub

    Private Sub ContextMenuStripMenus_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripMenus.Opening
        ' Entries are re-enabled on every opening from the current busy and selection state.
        RemoveSelectedToolStripMenuItem.Enabled = BackgroundWorkerConvert.IsBusy = False AndAlso ListViewFiles.SelectedItems.Count > 0
        BrowseSelectedToolStripMenuItem.Enabled = ListViewFiles.SelectedItems.Count > 0
        ResetStatusToolStripMenuItem.Enabled = BackgroundWorkerConvert.IsBusy = False AndAlso ListViewFiles.SelectedItems.Count > 0
        ClearAllToolStripMenuItem.Enabled = BackgroundWorkerConvert.IsBusy = False AndAlso ListViewFiles.Items.Count > 0

        ' The lock set after a limited run is applied again on each opening, overriding the
        ' enabling done just above.
        If Not IsUnlimitedItems AndAlso AnotherScan = True Then
            ButtonConvert.Enabled = False
            ToolStripDropDownButtonFile.Enabled = False
            ToolStripDropDownButtonPlugins.Enabled = False
            ToolStripDropDownButtonTools.Enabled = False
            ToolStripDropDownButtonFixes.Enabled = False
            ToolStripDropDownButtonFontStyle.Enabled = False
            RemoveSelectedToolStripMenuItem1.Enabled = False
            ResetStatusToolStripMenuItem.Enabled = False
            ClearAllToolStripMenuItem.Enabled = False
            ListViewFiles.AllowDrop = False
            Me.AllowDrop = False
        End If
    End Sub

#End Region

#Region "Font Style Menu"

    Private Sub ToolStripDropDownButtonFontStyle_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButtonFontStyle.DropDownOpening
        ' The font style menu and its apply entry are disabled while a conversion is running.
        ToolStripDropDownButtonFontStyle.Enabled = (BackgroundWorkerConvert.IsBusy = False)
        ApplyStyleToolStripMenuItem.Enabled = (BackgroundWorkerConvert.IsBusy = False)
    End Sub

    Private Sub NumericUpDownSpeed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Recomputes the argument fields each time the speed value changes.
        SetSubArgs()
    End Sub

    Private Sub NumericUpDownSpeed_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Also recomputes on key release, so typed values are picked up.
        SetSubArgs()
    End Sub

#End Region

#Region "Reset Settings"

    Private Sub ResetSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetSettingsToolStripMenuItem.Click

        ComboBoxFormat.Text = "AdvancedSubStationAlpha"
        ComboBoxEncoding.Text = ""
        ComboBoxInputFPS.Text = ""
        ComboBoxOutputFPS.Text = ""
        TimeUpDownAdjustTime.TimeCode = TimeCode.FromSeconds(0)
        ComboBoxAdjustTime.Text = ""
        OverwriteFilesToolStripMenuItem.Checked = False
        RememberOutputFolderToolStripMenuItem.Checked = False
        ' Setting Checked from code does not raise Click, so the handler is called directly to
        ' apply the unchecked state.
        RememberOutputFolderToolStripMenuItem_Click(sender, e)
        BrowseFolderDialogNewStyleToolStripMenuItem.Checked = True
    End Sub

#End Region

#Region "Background Worker - Add Files"

    ' BackgroundWorkerAddFiles.DoWork
    Private Sub BackgroundWorkerAddFiles_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerAddFiles.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        ' Controls stay disabled while files are being added. m_ListOfAddedFiles must be filled
        ' before this worker starts.
        EnableControl(False)
        AddFiles(m_ListOfAddedFiles)
    End Sub

    ' BackgroundWorkerAddFiles.RunWorkerCompleted
    Private Sub BackgroundWorkerAddFiles_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerAddFiles.RunWorkerCompleted
        ' The pending list is released once adding ends, and only then are controls re-enabled.
        m_ListOfAddedFiles = Nothing
        EnableControl(True)
    End Sub

#End Region

#Region "Fixes"

    Private Sub RemoveUneededSpacesToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles RemoveUneededSpacesToolStripMenuItem.CheckedChanged
        ' Each fix option is mirrored into its field, then SetSubArgs rebuilds the arguments so
        ' the next run uses it.
        RemoveUneededSpaces = RemoveUneededSpacesToolStripMenuItem.Checked
        SetSubArgs()
    End Sub

    Private Sub RemoveEmptyLineBreaksToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles RemoveEmptyLineBreaksToolStripMenuItem.CheckedChanged
        RemoveEmptyLineBreaks = RemoveEmptyLineBreaksToolStripMenuItem.Checked
        SetSubArgs()
    End Sub

#End Region

#Region "Plugins Menu"

    Private Sub ASSSSAStylesFontResizerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ASSSSAStylesFontResizerToolStripMenuItem.Click
        ' The main form is made invisible while the resizer dialog is open, then shown again when
        ' the dialog closes.
        Me.Opacity = 0
        ASSStylesFontResizer.ShowDialog()
        Me.Opacity = 1
    End Sub

#End Region

#Region "Output Folder"

    Private Sub SetOutputFolderToolStripMenuItem_MouseDown(sender As Object, e As MouseEventArgs) Handles SetOutputFolderToolStripMenuItem.MouseDown
        ' A right click clears the output folder instead of choosing one. It turns off and
        ' disables the remember option, runs the remember handler for the unchecked state, and
        ' closes the Tools menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            OutputFolder = ""
            SetOutputFolderToolStripMenuItem.ToolTipText = "Output folder is cleared."
            RememberOutputFolderToolStripMenuItem.Enabled = False
            RememberOutputFolderToolStripMenuItem.Checked = False
            RememberOutputFolderToolStripMenuItem_Click(sender, e)
            ToolStripDropDownButtonTools.DropDown.Close()
        End If
    End Sub

#End Region

    Private Sub UnlockToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
End Class
End Namespace
