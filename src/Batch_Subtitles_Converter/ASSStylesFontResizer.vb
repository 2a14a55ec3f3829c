' Collects .ass/.ssa subtitle files in a list view and shifts the font size in their Style lines
' by a fixed amount, using a BackgroundWorker. Files come in through an open dialog (the Add
' button or Ctrl+F) or by drag and drop. Each row's Tag holds the file's full path, which is used
' both to reject duplicates and to build the path array handed to the worker. The Resize button
' captures the current choices and paths, disables the editing buttons and starts the worker. The
' worker rewrites each file in place and reports each row's status by row index; when it
' completes, the buttons are enabled again.
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace Batch_Subtitles_Converter
Public Class ASSStylesFontResizer

    ''' <summary>
    ''' Count of rows removed by the last Delete key press, shown in the status label.
    ''' </summary>
    Private RemovedFiles As Integer
    ''' <summary>
    ''' Reset to 0 when the list becomes empty; only ever read when building a status message.
    ''' </summary>
    Private CurrentListViewIndex As Integer

    ''' <summary>
    ''' Returns True as soon as a row's Tag equals the given full path, so a file already listed is
    ''' not added a second time.
    ''' </summary>
    Private Function FindExactStringInListViewTag(ByVal str As String, ByVal ListViewControl As ListView) As Boolean

        ' An empty path is never treated as already listed.
        If str = String.Empty Then Return False

        Dim Result As Boolean = False

        For Each CurrentRow As ListViewItem In ListViewControl.Items
            If CurrentRow.Tag = str Then
                Result = True
                Exit For
            End If
        Next

        Return Result

    End Function

    ''' <summary>
    ''' Handles Ctrl+A, Ctrl+F and Delete before the focused control sees them. While the worker is
    ''' busy, the function exits with its default value False, so none of these shortcuts act during
    ''' a run.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        On Error Resume Next

        If BackgroundWorkerResize.IsBusy Then Exit Function

        ' Ctrl+A selects every row, but only when the list itself has focus, so the shortcut still
        ' works normally in other controls.
        If keyData = (Keys.Control Or Keys.A) Then

            If Not Me.ListViewFiles.Focused Then Exit Function

            Me.ListViewFiles.BeginUpdate()

            For e As Integer = 0 To Me.ListViewFiles.Items.Count - 1
                Me.ListViewFiles.Items.Item(e).Selected = True
            Next

            Me.ListViewFiles.EndUpdate()

        ElseIf keyData = (Keys.Control Or Keys.F) Then

            If BackgroundWorkerResize.IsBusy Then Exit Function

            Dim openfiledialog1 As New OpenFileDialog

            With openfiledialog1
                .CheckFileExists = True
                .RestoreDirectory = True
                .Multiselect = True
                .Filter = "ASS\SSA files (*.ass;*.ssa)|*.ass;*.ssa"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    For Each FileName As String In .FileNames
                        If FindExactStringInListViewTag(FileName, Me.ListViewFiles) = False Then

                            ' The row shows the file name, a status column starting at
                            ' "Waiting..." and the full path in Tag, which is what the worker
                            ' later receives.
                            Dim ListViewItem As New ListViewItem(Path.GetFileName(FileName))
                            ListViewItem.SubItems.Add("Waiting...")
                            ListViewItem.Tag = FileName

                            Dim FileExtension As String = Path.GetExtension(FileName).ToLower

                            ' The image list is keyed by lowercase extension, so the icon is taken
                            ' from the first file of each extension and reused for later ones. For
                            ' example, ".ASS" and ".ass" share one 22x22 image.
                            If Me.ImageListIcons.Images.ContainsKey(FileExtension) = False Then
                                Dim FileIcon As Bitmap = ExtractIcon.GetIcon(FileName, True, True).ToBitmap
                                Dim iconsize As New Size(22, 22)
                                Dim smallImage As Image = ImageUtils.SetBitmapBackgroundSize(FileIcon, iconsize)
                                Me.ImageListIcons.Images.Add(FileExtension, smallImage)
                            End If

                            ListViewItem.ImageKey = FileExtension

                            Me.ListViewFiles.Items.Add(ListViewItem)

                        End If
                    Next
                    ' The Resize button is enabled only while at least one row exists.
                    Me.ButtonResize.Enabled = Me.ListViewFiles.Items.Count > 0
                End If
            End With

        ElseIf keyData = Keys.Delete Then

            If BackgroundWorkerResize.IsBusy Then Exit Function
            If Not Me.ListViewFiles.Focused Then Exit Function

            Me.RemovedFiles = 0

            Me.ListViewFiles.BeginUpdate()
            ' Every selected row is removed and counted, and the status label ends up showing the
            ' removed count.
            For Each Item As ListViewItem In Me.ListViewFiles.SelectedItems
                Me.RemovedFiles += 1
                Me.ListViewFiles.Items.Remove(Item)
                Me.LabelStatus.Text = String.Format("Progress ( {0} / {1} )", Me.CurrentListViewIndex, Me.ListViewFiles.Items.Count)
                Me.LabelStatus.Text = String.Format("{0} files were removed.", Me.RemovedFiles)
            Next
            Me.ListViewFiles.EndUpdate()

            ' When the list becomes empty, Resize is disabled, the index is reset and the add hint
            ' is shown again.
            If Me.ListViewFiles.Items.Count <= 0 Then
                Me.ButtonResize.Enabled = False
                Me.CurrentListViewIndex = 0
                Me.LabelStatus.Text = "( CTRL+F to add ASS\SSA Files )"
            Else
                Me.ButtonResize.Enabled = True
            End If

        Else

            ' Any other key returns False without the base call, so it is not handled as a command
            ' key here and goes on to normal key processing.
            Return False

        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub ASSStylesFontResizer_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font

        ListViewTheme.SetTheme(Me.ListViewFiles)

        ' Index 0 of both combo boxes makes the defaults "apply to all styles" and "increase", as
        ' the worker reads them.
        Me.ComboBoxStylesFontSizeApplyTo.SelectedIndex = 0
        Me.ComboBoxStylesFontSize.SelectedIndex = 0

        Me.ListViewFiles.Items.Clear()

    End Sub

    Private Sub ButtonResize_Click(sender As Object, e As EventArgs) Handles ButtonResize.Click

        ' With no rows there is nothing to process, so the buttons stay as they are.
        If Me.ListViewFiles.Items.Count < 1 Then Exit Sub

        ' Disabling Add, Clear and Resize keeps the list from being edited through these buttons
        ' while the worker reports statuses by row position.
        Me.ButtonAdd.Enabled = False
        Me.ButtonClear.Enabled = False
        Me.ButtonResize.Enabled = False

        ' The worker gets the choices and the listed paths as they are now, and reports each row's
        ' status back to this thread, so it touches no control.
        Me.BackgroundWorkerResize.RunWorkerAsync(New Object() {Me.ComboBoxStylesFontSizeApplyTo.SelectedIndex = 0, Me.ComboBoxStylesFontSize.SelectedIndex = 0, CInt(Me.NumericUpDownStylesFontSize.Value), Me.ListViewFiles.Items.Cast(Of ListViewItem).Select(Function(row) CStr(row.Tag)).ToArray})

    End Sub

    Private Sub MyBase_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ResizeListView()

    End Sub

    Private Sub ResizeListView()
        Try
            ' The first column takes the form width minus 220, so an 800-pixel form gives 580. The
            ' -2 width on the second column lets ListView size it automatically. Any error raised
            ' while setting the widths is ignored.
            Me.ListViewFiles.Columns(0).Width = Me.Width - 220
            Me.ListViewFiles.Columns(1).Width = -2
        Catch
        End Try
    End Sub

    Private Sub ListViewFiles_DragDrop(sender As Object, e As DragEventArgs) Handles ListViewFiles.DragDrop

        ' A dropped path is added only if it is an existing file, ends in .ass or .ssa (compared
        ' in lowercase) and is not already listed. Folders fail the File.Exists check and are
        ' skipped.
        For Each File As String In e.Data.GetData(DataFormats.FileDrop)
            If IO.File.Exists(File) Then
                If File.ToLower.EndsWith(".ass") Or File.ToLower.EndsWith(".ssa") Then
                    If Not FindExactStringInListViewTag(File, Me.ListViewFiles) Then

                        Dim ListViewItem As New ListViewItem(Path.GetFileName(File))
                        ListViewItem.SubItems.Add("Waiting...")
                        ListViewItem.Tag = File

                        Dim FileExtension As String = Path.GetExtension(File).ToLower

                        If Me.ImageListIcons.Images.ContainsKey(FileExtension) = False Then
                            Dim FileIcon As Bitmap = ExtractIcon.GetIcon(File, True, True).ToBitmap
                            Dim iconsize As New Size(22, 22)
                            Dim smallImage As Image = ImageUtils.SetBitmapBackgroundSize(FileIcon, iconsize)
                            Me.ImageListIcons.Images.Add(FileExtension, smallImage)
                        End If

                        ListViewItem.ImageKey = FileExtension

                        Me.ListViewFiles.Items.Add(ListViewItem)
                    End If
                End If
            End If
        Next

        Me.ButtonResize.Enabled = Me.ListViewFiles.Items.Count > 0

    End Sub

    Private Sub ListViewFiles_DragEnter(sender As Object, e As DragEventArgs) Handles ListViewFiles.DragEnter

        ' Only file drops get the Copy effect; any other data keeps the default effect, so it
        ' cannot be dropped.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub BackgroundWorkerResize_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorkerResize.DoWork

        ' The argument array holds four values: whether to apply to all styles (apply-to combo at
        ' index 0), whether to increase, the amount, and the paths.
        Dim ApplyToAllStyles As Boolean = CBool(e.Argument(0))
        ' IncreaseFontSize is True for index 0, "Increase Size By :", and adds FontSize below;
        ' index 1 subtracts it.
        Dim IncreaseFontSize As Boolean = CBool(e.Argument(1))
        Dim FontSize As Integer = CInt(e.Argument(2))
        Dim Files As String() = e.Argument(3)
        Dim CurrentFile As String = ""

        Try

            'Set Default Status For All Files
            For i As Integer = 0 To Files.Length - 1
                ' The ProgressPercentage field carries the row index, not a percentage, so the
                ' rows must keep the same order as the path array for the whole run.
                BackgroundWorkerResize.ReportProgress(i, "Waiting...")
            Next

            'Start Processing
            For i As Integer = 0 To Files.Length - 1

                ' Cancellation is checked before each file, so a file that has already been
                ' written stays changed.
                If BackgroundWorkerResize.CancellationPending Then Exit Sub

                BackgroundWorkerResize.ReportProgress(i, "InProgress...")

                CurrentFile = Files(i)

                Dim strBuilder As New StringBuilder

                ' A file that is not valid UTF-8 is read, and written back, in the system's ANSI
                ' code page, so its accented letters are kept.
                Dim FileEncoding As Encoding = New UTF8Encoding(False, True)
                Dim styleslines As String()
                Try
                    styleslines = IO.File.ReadAllLines(CurrentFile, FileEncoding)
                Catch ex As DecoderFallbackException
                    FileEncoding = Encoding.GetEncoding(Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)
                    styleslines = IO.File.ReadAllLines(CurrentFile, FileEncoding)
                End Try

                For Each styleline As String In styleslines
                    If BackgroundWorkerResize.CancellationPending Then Exit For
                    ' Style lines are matched case-insensitively. After splitting on commas, index
                    ' 2 is the third field, which holds Fontsize in the standard ASS style layout.
                    ' For example, "Style: Default,Arial,20,..." increased by 4 becomes "Style:
                    ' Default,Arial,24,...".
                    If styleline.ToLower.StartsWith("style:") Then
                        If ApplyToAllStyles Then
                            Dim StyleFields As String() = styleline.Split(","c)
                            Dim OldFontSize As Integer = Val(StyleFields(2))
                            Dim NewFontSize As Integer = If(IncreaseFontSize, OldFontSize + FontSize, OldFontSize - FontSize)
                            StyleFields(2) = CStr(NewFontSize)
                            strBuilder.AppendLine(String.Join(",", StyleFields))
                        Else
                            ' This is a prefix test, so a style whose name only begins with
                            ' Default, such as "Default2", is resized as well.
                            If styleline.ToLower.StartsWith("style: default") Then
                                Dim StyleFields As String() = styleline.Split(","c)
                                ' Val reads the leading number of the field, and the result is
                                ' converted to Integer, so a fractional size is rounded.
                                Dim OldFontSize As Integer = Val(StyleFields(2))
                                Dim NewFontSize As Integer = If(IncreaseFontSize, OldFontSize + FontSize, OldFontSize - FontSize)
                                StyleFields(2) = CStr(NewFontSize)
                                strBuilder.AppendLine(String.Join(",", StyleFields))
                            Else
                                strBuilder.AppendLine(styleline)
                            End If
                        End If
                    Else
                        strBuilder.AppendLine(styleline)
                    End If
                Next

                ' Cancelling partway through a file discards the buffered text without writing, so
                ' that file is left as it was.
                If BackgroundWorkerResize.CancellationPending Then
                    BackgroundWorkerResize.ReportProgress(i, "Cancelled.")
                    Exit Sub
                End If

                ' AppendLine uses Environment.NewLine, so line endings become CRLF and a trailing
                ' newline is added; UTF-8 is written without a byte order mark.
                IO.File.WriteAllText(CurrentFile, strBuilder.ToString, FileEncoding)

                BackgroundWorkerResize.ReportProgress(i, "Done.")

            Next

        Catch ex As Exception
            ' Any failure ends the whole loop: the remaining files are not processed and the
            ' failing row stays at "InProgress...".
            MessageBox.Show(ex.Message, "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub BackgroundWorkerResize_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BackgroundWorkerResize.ProgressChanged
        ' Runs on the UI thread and writes the reported status text into the second column of the
        ' row at that index.
        Me.ListViewFiles.Items.Item(e.ProgressPercentage).SubItems(1).Text = CStr(e.UserState)
    End Sub

    Private Sub BackgroundWorkerResize_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorkerResize.RunWorkerCompleted
        ' Re-enables the buttons however the run ended: finished, cancelled or stopped by an
        ' error.
        Me.ButtonAdd.Enabled = True
        Me.ButtonClear.Enabled = True
        Me.ButtonResize.Enabled = True
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click

        ' Adding files is refused while a run is in progress, matching the Ctrl+F path.
        If BackgroundWorkerResize.IsBusy Then Exit Sub

        Dim openfiledialog1 As New OpenFileDialog

        With openfiledialog1
            .CheckFileExists = True
            .RestoreDirectory = True
            .Multiselect = True
            .Filter = "ASS\SSA files (*.ass;*.ssa)|*.ass;*.ssa"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each FileName As String In .FileNames
                    If FindExactStringInListViewTag(FileName, Me.ListViewFiles) = False Then

                        Dim ListViewItem As New ListViewItem(Path.GetFileName(FileName))
                        ListViewItem.SubItems.Add("Waiting...")
                        ListViewItem.Tag = FileName

                        Dim FileExtension As String = Path.GetExtension(FileName).ToLower

                        If Me.ImageListIcons.Images.ContainsKey(FileExtension) = False Then
                            Dim FileIcon As Bitmap = ExtractIcon.GetIcon(FileName, True, True).ToBitmap
                            Dim iconsize As New Size(22, 22)
                            Dim smallImage As Image = ImageUtils.SetBitmapBackgroundSize(FileIcon, iconsize)
                            Me.ImageListIcons.Images.Add(FileExtension, smallImage)
                        End If

                        ListViewItem.ImageKey = FileExtension

                        Me.ListViewFiles.Items.Add(ListViewItem)

                    End If
                Next
                Me.ButtonResize.Enabled = Me.ListViewFiles.Items.Count > 0
            End If
        End With


    End Sub

    Private Sub ASSStylesFontResizer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' If the user answers No, the close is cancelled. If the user answers Yes, cancellation is
        ' requested and the form keeps closing; the worker notices the request between files or
        ' between lines.
        If Me.BackgroundWorkerResize.IsBusy Then
            Dim dr As DialogResult = MessageBox.Show("Operation is active, do you want to abort it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If dr = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                If Me.BackgroundWorkerResize.IsBusy Then Me.BackgroundWorkerResize.CancelAsync()
            End If
        End If
    End Sub

    Private Sub ButtonClear_Click(sender As Object, e As EventArgs) Handles ButtonClear.Click
        ' Removes every row, and with it every path the next run would receive.
        Me.ListViewFiles.Items.Clear()
    End Sub


End Class
End Namespace
