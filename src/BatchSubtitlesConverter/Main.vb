' Drives a Windows Forms batch front end that converts many subtitle files by running an embedded
' converter executable once per file. Files reach ListView_Files through the open dialogs,
' drag-and-drop, command-line arguments and recursive folder scans; the last three go through the
' shared FilesList and BackgroundWorker_ADDFiles. Each row holds the file name, a status text, the
' full path and an error marker. Convert writes the executable to the temp folder, then
' BackgroundWorker_Convert builds one command line per row, runs the process hidden and waits,
' while fileProcessOutputDataReceived turns each output line into a row status. ItemsIndex and
' TerminateProc are the state shared by the worker, the output handler and the Cancel and close
' paths, and settings persist in an INI file beside the program.
Imports System.IO
Imports System.IO.Directory
Imports System.Threading
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Globalization

Namespace BatchSubtitlesConverter
Public Class Main

    ''' <summary>
    ''' Paths waiting to be added by BackgroundWorker_ADDFiles. The drop handler and the Shown
    ''' handler fill it before starting that worker, which then iterates it on its own thread, so it
    ''' must not change while the worker is busy.
    ''' </summary>
    Public Shared FilesList As New ArrayList
    ''' <summary>
    ''' The converter process for the row being converted. Cancel, form close and the completion
    ''' handler call Kill on it inside Try blocks, because it may be Nothing or may already have
    ''' exited.
    ''' </summary>
    Public Shared TerminateProc As Process
    ''' <summary>
    ''' Zero-based row of ListView_Files being converted. The worker loop sets it and the output
    ''' handler reads it from another thread to know which row's status to write.
    ''' </summary>
    Public Shared ItemsIndex As Integer
    ''' <summary>
    ''' Folder passed as /outputfolder. An empty string omits the switch, so converted files are
    ''' written beside their sources.
    ''' </summary>
    Public Shared OutputPath As String
    ''' <summary>
    ''' Semicolon-separated wildcard list used in two ways. It is the Add Files dialog filter, and
    ''' with each "*" removed it is a case-insensitive suffix test on paths, so "*.srt" becomes
    ''' ".srt". An entry without a dot, such as "*uld", becomes a bare suffix.
    ''' </summary>
    Public Shared SubtitleFilesPattern As String = "*.srt;*.wsrt;*.xml;*.txt;*.ass;*.aqt;*.stp;*.cac;*.crk;*.csv;*.STL;*.sub;*.rtf;*.fcpxml;*.ttxt;*.ats;*.itt;*.dfxp;*.json;*.lrc;*.mpl;*.caption;*.rt;*.smi;*.scc;*.html;*.ssa;*.sif;*.tek;*.subtitle;*.xsubtitle;*.trs;*.tmx;*.tts;*.usf;*.utx;*.vtt;*.sbv;*.zeg;*.titl;*.cip;*.C;*.asc;*.pst;*.pac;*.890;*.spt;*.WSB;*.cap;*.cin;*.ult;*uld;*.sst;*.mks;*.sup;*.dost;*.mkv;*.son"
    ''' <summary>
    ''' The converter is written here from the embedded resource before each run. It is deleted
    ''' after the run, on cancel and on close.
    ''' </summary>
    Public Shared SubtitleExe As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\SubtitleEdit.exe"
    ''' <summary>
    ''' Per-user folder under the roaming application data directory that holds the license
    ''' acceptance file read by loadLic.
    ''' </summary>
    Public Shared BatchSubtitlesConverterEnvironmentDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BatchSubtitlesConverter"

    ''' <summary>
    ''' Import of SHGetFileInfo with the default string marshalling, plus the SHGFI flag values.
    ''' GetIcons uses the Unicode variant instead.
    ''' </summary>
    Public Class Win32_Ansi
        Public Const SHGFI_ICON As UInteger = &H100
        Public Const SHGFI_LARGEICON As UInteger = &H0
        Public Const SHGFI_SMALLICON As UInteger = &H1
        <DllImport("shell32.dll")> _
        Public Shared Function SHGetFileInfo(ByVal pszPath As String, _
                                             ByVal dwFileAttributes As UInteger, _
                                             ByRef psfi As SHFILEINFO, _
                                             ByVal cbSizeFileInfo As UInteger, _
                                             ByVal uFlags As UInteger) As IntPtr
        End Function
    End Class

    ''' <summary>
    ''' Unicode import of SHGetFileInfoW with the same flags, plus DestroyIcon to release the icon
    ''' handle the shell returns. GetIcons pairs each lookup with one DestroyIcon call.
    ''' </summary>
    Public Class Win32_Unicode
        Public Const SHGFI_ICON As UInteger = &H100
        Public Const SHGFI_LARGEICON As UInteger = &H0
        Public Const SHGFI_SMALLICON As UInteger = &H1
        <DllImport("shell32.dll")> _
        Public Shared Function SHGetFileInfoW(<[In], MarshalAs(UnmanagedType.LPWStr)> ByVal pszPath As String, _
                                              ByVal dwFileAttributes As UInteger, _
                                              ByRef psfi As SHFILEINFO, _
                                              ByVal cbFileInfo As UInteger, _
                                              ByVal uFlags As UInteger) As UInteger
        End Function
        <DllImport("user32.dll")> _
        Public Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
        End Function
    End Class

    ''' <summary>
    ''' Managed layout of the shell's file-info record. The fixed-length inline string buffers of
    ''' 260 and 80 characters make Marshal.SizeOf return the size passed in cbFileInfo. GetIcons
    ''' reads only hIcon.
    ''' </summary>
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As IntPtr
        Public dwAttributes As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=80)> _
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Keyboard shortcuts for the form, handled only while no conversion runs. Ctrl+A selects every
    ''' row when the list has focus, Ctrl+F opens a multi-select file dialog and adds new files
    ''' directly through GetIcons, and Delete removes the selected rows. Returning True marks the
    ''' key as handled; other keys go to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                               ByVal keyData As System.Windows.Forms.Keys) As Boolean
        On Error Resume Next
        If Not (BackgroundWorker_Convert.IsBusy) Then
            If keyData = (Keys.A Or Keys.Control) Then
                If ListView_Files.Focused Then
                    For index = 0 To ListView_Files.Items.Count - 1
                        ListView_Files.Items(index).Selected = True
                    Next
                End If
                Return True
            ElseIf keyData = (Keys.F Or Keys.Control) Then 'press ctrl+f to activate Browse form
                Dim openfile As New OpenFileDialog
                With openfile
                    .FileName = ""
                    ' This filter lists fewer extensions than SubtitleFilesPattern, which the Add
                    ' Files dialog uses, and "All files" still allows any file.
                    .Filter = "Supported files|*.aqt;*.ass;*.ats;*.c;*.caption;*.cip;*.crk;*.csv;*.fcpxml;*.html;*.itt;" & _
                              "*.json;*.mks;*.mkv;*.mpl;*.rt;*.rtf;*.sbv;*.scc;*.smi;*.srt;*.ssa;*.stl;*.stp;*.sub;" & _
                              "*.subtitle;*.titl;*.trs;*.tts;*.ttxt;*.txt;*.utx;*.vtt;*.wsrt;*.xml;*.xsubtitle;*.zeg" & _
                              "|All files (*.*)|*.*"
                    .Multiselect = True
                    .CheckFileExists = True
                    If .ShowDialog() = DialogResult.OK Then
                        For Each str As String In .FileNames
                            If My.Computer.FileSystem.FileExists(str) Then
                                If FindMySpecificStringInListView(str, ListView_Files) = False Then
                                    Call GetIcons(str)
                                End If
                            End If
                        Next
                    End If
                End With
                Return True
            ElseIf keyData = (Keys.Delete) Then 'press del to activate delete form
                If ListView_Files.Focused Then
                    ' The upper bound is read once, so the loop runs once per originally selected
                    ' row. Each pass removes whichever row is now first in SelectedItems, because
                    ' each removal shifts the rest down. With 3 selected rows, the loop removes
                    ' them in 3 passes, each at position 0.
                    For a = 0 To ListView_Files.SelectedItems.Count - 1
                        ListView_Files.SelectedItems(0).Remove()
                        T_Status.Text = String.Format("Overall files ( {0} )", ListView_Files.Items.Count)
                    Next
                End If
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Private nIndex As Integer = -1
    ''' <summary>
    ''' Adds one row for filepath with its shell icon. The icon is fetched at the size that fits
    ''' ImageList_Icons and copied into the image list. The row's columns are the file name, status
    ''' "...", the full path and an empty error marker. Other code relies on these positions: column
    ''' 1 is the status, column 2 is the path used for conversion and lookups, and column 3 holds
    ''' "Error" when a file fails.
    ''' </summary>
    Public Sub GetIcons(ByVal filepath As String)
        On Error Resume Next
        Dim filepaths As String = filepath
        Dim handle1 As IntPtr
        Dim handle2 As IntPtr
        Dim fi As New SHFILEINFO
        ' With the 16x16 image list set in the designer, this branch always asks for the small
        ' icon; a larger list gets the large one.
        If ImageList_Icons.ImageSize.Height <= 16 Then
            handle2 = Win32_Unicode.SHGetFileInfoW(filepaths, 0, fi, Marshal.SizeOf(fi), Win32_Unicode.SHGFI_ICON Or Win32_Unicode.SHGFI_SMALLICON)
        Else
            handle1 = Win32_Unicode.SHGetFileInfoW(filepaths, 0, fi, Marshal.SizeOf(fi), Win32_Unicode.SHGFI_ICON Or Win32_Unicode.SHGFI_LARGEICON)
        End If
        ' The shell fills fi.hIcon by reference; that field, not the returned value, is the handle
        ' wrapped here.
        Dim myIcon As Icon = Icon.FromHandle(fi.hIcon)
        ImageList_Icons.Images.Add(myIcon)
        ' The image list keeps its own copy of the icon, so the shell's handle is released.
        Win32_Unicode.DestroyIcon(fi.hIcon)
        ' The image index given to the constructor is the incremented nIndex, because Math.Max of
        ' the new value and one less yields the new value. It is then replaced with Images.Count -
        ' 1, the icon just added, so each row shows its own icon.
        ListView_Files.Items.Add(New ListViewItem(New String() {System.IO.Path.GetFileName(filepaths), "...", filepaths, ""}, Math.Max(System.Threading.Interlocked.Increment(nIndex), nIndex - 1))).ImageIndex = ImageList_Icons.Images.Count - 1
        T_Status.Text = String.Format("Overall files ( {0} )", ListView_Files.Items.Count)
    End Sub

    ''' <summary>
    ''' Reports whether searchString already appears in the list. FindItemWithText searches from row
    ''' 0 through item text and subitems and matches text that begins with the search string, so a
    ''' full path is found through the path column. An empty search string returns False without
    ''' searching.
    ''' </summary>
    Public Function FindMySpecificStringInListView(ByVal searchString As String, ByVal ListViewControl As ListView) As Boolean
        On Error Resume Next
        Dim FindIT As Boolean = False
        If searchString <> String.Empty Then
            Dim LvItem As ListViewItem
            LvItem = ListViewControl.FindItemWithText(searchString, True, 0)
            If LvItem IsNot Nothing Then
                FindIT = True
            Else
                FindIT = False
            End If
        End If
        Return FindIT
    End Function

    ''' <summary>
    ''' Accepts only file-system drops and shows the copy cursor for them. For any other data the
    ''' effect stays unset, so the drop is refused.
    ''' </summary>
    Private Sub ListView_Files_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView_Files.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub ListView_Files_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView_Files.DragDrop
        ' A drop while the previous batch is still being added is ignored: the worker is reading
        ' FilesList and cannot be started twice.
        If BackgroundWorker_ADDFiles.IsBusy Then Exit Sub
        ' Convert stays disabled until BackgroundWorker_ADDFiles_RunWorkerCompleted re-enables it,
        ' so a conversion cannot start on a half-filled list.
        B_Convert.Enabled = False
        ' The dropped paths replace the previous queue. Files and folders both go in, and the
        ' worker decides what to do with each.
        FilesList.Clear()
        For Each item As String In e.Data.GetData(DataFormats.FileDrop)
            FilesList.Add(item)
        Next
        BackgroundWorker_ADDFiles.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The button acts as both start and stop, and its caption selects the branch. Starting resets
    ''' every row's status and error columns to "...", exports the converter, settles the FPS
    ''' fields, decides the output folder, locks the editing controls and starts
    ''' BackgroundWorker_Convert. Stopping requests cancellation, kills the running converter and
    ''' marks the current row cancelled.
    ''' </summary>
    Private Sub Button_Convert_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles B_Convert.Click
        If B_Convert.Text = "Convert" Then
            If ListView_Files.Items.Count > 0 Then
                ' Resetting column 3 matters because RunWorkerCompleted counts the rows whose
                ' column 3 reads "Error". Markers left from an earlier run would lower the new
                ' success count.
                For i As Integer = 0 To ListView_Files.Items.Count - 1
                    ListView_Files.Items(i).SubItems(1).Text = "..."
                    ListView_Files.Items(i).SubItems(3).Text = "..."
                Next
                Try
                    ' Overwrites any earlier copy, since append is False. If the write throws, the
                    ' form closes, because nothing can be converted without the executable.
                    Dim bytes() As Byte = My.Resources.SubtitleEdit
                    My.Computer.FileSystem.WriteAllBytes(SubtitleExe, bytes, False)
                Catch ex As Exception
                    MsgBox("Cannot export file!", MsgBoxStyle.Critical, "Error!")
                    Me.Close()
                    Exit Sub
                End Try
                ' A second existence check after the write; if the file is not there, the form
                ' closes.
                If My.Computer.FileSystem.FileExists(SubtitleExe) = False Then
                    MsgBox("file is not exits!" + vbCrLf + _
                           "Please download the Patch Subtitles Converter and try again.", _
                           MsgBoxStyle.Exclamation, "Confirmation")
                    Me.Close()
                    Exit Sub
                End If
                ' Only checked while To FPS is enabled, which the From FPS handler allows only
                ' when From FPS holds text.
                If ((C_ToFPS.Enabled = True) AndAlso (C_ToFPS.Text.Trim = "")) Then
                    ' Yes clears the From FPS field, which drops the /fps switch.
                    Dim MsgBoxResults As MsgBoxResult = MsgBox("Second FPS field is Empty!" + vbCrLf + _
                                                               "FPS Conversion is not Possible!" + vbCrLf + _
                                                               "Continue without using the FPS Conversion?", _
                                                               MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirmation")
                    If MsgBoxResults = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        C_FromFPS.Text = ""
                    End If
                End If
                ' Compares the trimmed texts, so "25" and "25 " count as the same rate. Converting
                ' between equal rates would change nothing.
                If ((C_ToFPS.Enabled = True) AndAlso (C_FromFPS.Text.Trim = C_ToFPS.Text.Trim)) Then
                    Dim MsgBoxResults As MsgBoxResult = MsgBox("Both FPS are Same!" + vbCrLf + _
                                                               "FPS Conversion is not Possible!" + vbCrLf + _
                                                               "Continue without using the FPS Conversion?", _
                                                               MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirmation")
                    If MsgBoxResults = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        C_FromFPS.Text = ""
                    End If
                End If
                ' Three routes end in the same control lockdown and worker start: an output folder
                ' already chosen, Yes to convert beside the sources, or No to pick a folder now.
                ' Dismissing the folder dialog starts nothing.
                If OutputPath <> "" Then
                    L_AddFiles.Enabled = False
                    L_New.Enabled = False
                    L_OutputFolder.Enabled = False
                    L_CleanOutputFolder.Enabled = False
                    ProgressBar1.Visible = True
                    B_Convert.Text = "Cancel"
                    toolStripMainMenu.Enabled = False
                    BackgroundWorker_Convert.RunWorkerAsync()
                Else
                    ' Choosing Cancel does nothing.
                    Dim MsgBoxResults As MsgBoxResult = MsgBox("The files will be converted to the same folder as the source files!" + vbCrLf + _
                                                                vbCrLf + _
                                                                "Click Yes to continue or No to choose the Output folder.", _
                                                                MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, "Confirmation")
                    If MsgBoxResults = MsgBoxResult.Yes Then
                        L_AddFiles.Enabled = False
                        L_New.Enabled = False
                        L_OutputFolder.Enabled = False
                        L_CleanOutputFolder.Enabled = False
                        ProgressBar1.Visible = True
                        B_Convert.Text = "Cancel"
                        toolStripMainMenu.Enabled = False
                        BackgroundWorker_Convert.RunWorkerAsync()
                    ElseIf MsgBoxResults = MsgBoxResult.No Then
                        Dim outputFolderDialog As New FolderBrowserDialog
                        With outputFolderDialog
                            .Description = "Select output folder for subtitle files:"
                            .ShowNewFolderButton = True
                            .RootFolder = Environment.SpecialFolder.Desktop 'select desktop
                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                ' The chosen folder stays set for later runs until Clean Output
                                ' Folder or New clears it.
                                OutputPath = .SelectedPath
                                T_Status.Text = String.Format("Output folder is ( {0} )", OutputPath)
                                L_AddFiles.Enabled = False
                                L_New.Enabled = False
                                L_OutputFolder.Enabled = False
                                L_CleanOutputFolder.Enabled = False
                                ProgressBar1.Visible = True
                                B_Convert.Text = "Cancel"
                                toolStripMainMenu.Enabled = False
                                BackgroundWorker_Convert.RunWorkerAsync()
                            End If
                        End With
                    End If
                End If
            Else
                B_Convert.Text = "Convert"
                MsgBox("Please add files first!", _
                       MsgBoxStyle.Exclamation, "Confirmation")
            End If
        ElseIf B_Convert.Text = "Cancel" Then
            Try
                ' The order matters. CancellationPending is set first, so once the kill makes
                ' WaitForExit return, the worker loop marks every later row "Cancelled!" instead
                ' of starting the next file. The short sleeps give the worker and the process time
                ' to react. Any failure in these steps, such as TerminateProc being Nothing, is
                ' ignored, and the caption returns to Convert anyway.
                BackgroundWorker_Convert.CancelAsync()
                Thread.Sleep(10)
                TerminateProc.Kill()
                Thread.Sleep(10)
                ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Cancelled!"
                File.Delete(SubtitleExe)
            Catch ex As Exception
            End Try
            B_Convert.Text = "Convert"
        End If
    End Sub

    Private Sub C_Format_SelectedIndexChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles C_Format.SelectedIndexChanged
    End Sub

    Private Sub C_Encoding_SelectedIndexChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles C_Encoding.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' To FPS can be used only when From FPS has a value. Clearing From FPS also blanks To FPS, so
    ''' this handler never leaves a half-filled range behind.
    ''' </summary>
    Private Sub C_FPS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_FromFPS.SelectedIndexChanged
        If C_FromFPS.Text <> "" Then
            C_ToFPS.Enabled = True
        Else
            C_ToFPS.Enabled = False
            C_ToFPS.Text = ""
        End If
    End Sub

    Private Sub C_Format_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Format.DropDownClosed
        B_Convert.Focus()
    End Sub

    Private Sub C_Encoding_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_Encoding.DropDownClosed
        B_Convert.Focus()
    End Sub

    Private Sub C_FPS_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C_FromFPS.DropDownClosed
        B_Convert.Focus()
    End Sub

    ''' <summary>
    ''' Converts each row in order on the worker thread. Cross-thread checks are switched off so the
    ''' loop and the output handler can read the combo boxes and write row text directly. For each
    ''' row it sets ItemsIndex, resets ExportedFiles, builds the converter's command line, starts
    ''' the process hidden with redirected output and blocks in WaitForExit. The output handler sets
    ''' the row's final status.
    ''' </summary>
    Private Sub BackgroundWorker_Convert_DoWork(ByVal sender As Object, _
                                                ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_Convert.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        Dim filename As String = ""
        ItemsIndex = 0
        Try
            For index = 0 To ListView_Files.Items.Count - 1
                If BackgroundWorker_Convert.CancellationPending = False Then
                    ItemsIndex = index
                    ' Counts output files for .mkv and .mks inputs. It is reset for each row, so
                    ' each row reports its own total.
                    ExportedFiles = 0
                    filename = ListView_Files.Items(index).SubItems(2).Text
                    If My.Computer.FileSystem.FileExists(filename) Then
                        SEngine.SE.SEconvert = "/convert "
                        ' The path is quoted so spaces stay within one argument; the trailing
                        ' space separates it from the format name.
                        SEngine.SE.Subtitlefile = """" + filename + """" + " "
                        ' Reduces the format caption to a bare name by removing the "(*.ext)" tail
                        ' and all whitespace. For example, "Advanced Sub Station Alpha (*.ass)"
                        ' becomes "AdvancedSubStationAlpha".
                        SEngine.SE.SEformat = System.Text.RegularExpressions.Regex.Replace(C_Format.Text, "[(](\*.+)$|\s+", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        ' An empty encoding omits the switch. Otherwise the " - Unicode" suffix is
                        ' stripped from the caption before it becomes the /encoding value.
                        SEngine.SE.SEencoding = If(C_Encoding.Text <> "", " /encoding:" & _
                                            C_Encoding.Text.Replace(" - Unicode", ""), "")
                        Try
                            ' Both FPS fields are rewritten with the current culture's separator
                            ' for every row. If this throws, the previous text is kept.
                            C_FromFPS.Text = changeToSystemDecimalSeparator(C_FromFPS.Text)
                            C_ToFPS.Text = changeToSystemDecimalSeparator(C_ToFPS.Text)
                        Catch ex As Exception
                        End Try
                        ' "25" and "23.976" give " /fps:25-23.976". If either field is empty, the
                        ' range starts or ends with "-" and the switch is left out.
                        Dim fpsRange As String = Me.C_FromFPS.Text + "-" + Me.C_ToFPS.Text
                        If fpsRange.StartsWith("-") = False AndAlso fpsRange.EndsWith("-") = False Then
                            SEngine.SE.SEfps = " /fps:" + fpsRange
                        Else
                            SEngine.SE.SEfps = ""
                        End If
                        SEngine.SE.SEoutputfolder = If(OutputPath <> "", " /outputfolder:" + """" + OutputPath + """", "")
                        SEngine.SE.SEoverwrite = If(Me.L_Overwrite.Checked, " /overwrite", "")
                        ' The switches follow a fixed order: /convert, the quoted file, the
                        ' format, then each optional switch. Each optional switch carries its own
                        ' leading space or is empty. The style fields come last, and they are
                        ' cleared whenever B_Fonts is unchecked.
                        SEngine.SE.SEcommandsfinal = SEngine.SE.SEconvert + SEngine.SE.Subtitlefile + SEngine.SE.SEformat + SEngine.SE.SEencoding + SEngine.SE.SEfps + _
                                             SEngine.SE.SEoutputfolder + SEngine.SE.SEoverwrite + SEngine.SE.SENormal + SEngine.SE.SEFont + SEngine.SE.SEColor + _
                                             SEngine.SE.SEBold + SEngine.SE.SEItalic + SEngine.SE.SEUnderLine + SEngine.SE.SEAlign + SEngine.SE.SESize + SEngine.SE.SEASSAStyle
                        ListView_Files.Items(ItemsIndex).SubItems(1).Text = "In Progress..."
                        ' ItemsIndex is zero-based here, so the first of three files reads "( 0 /
                        ' 3 ) In Progress...".
                        T_Status.Text = String.Format("Result is ( {0} / {1} ) In Progress...", ItemsIndex, ListView_Files.Items.Count)
                        ListView_Files.Items(index).EnsureVisible()
                        ' UseShellExecute must be False for output redirection. CreateNoWindow
                        ' keeps the converter invisible, and BeginOutputReadLine below starts the
                        ' asynchronous reads that raise OutputDataReceived.
                        Dim fileProcess As Process = New Process()
                        fileProcess.StartInfo.FileName = SubtitleExe
                        fileProcess.StartInfo.Arguments = SEngine.SE.SEcommandsfinal
                        fileProcess.StartInfo.WorkingDirectory = My.Application.Info.DirectoryPath
                        fileProcess.StartInfo.RedirectStandardOutput = True
                        fileProcess.StartInfo.UseShellExecute = False
                        fileProcess.StartInfo.CreateNoWindow = True
                        ' Stored before Start so that Cancel and form close can reach the process
                        ' while this thread is blocked in WaitForExit.
                        TerminateProc = fileProcess
                        ' The handler is attached before the start, so no early output line is lost.
                        AddHandler fileProcess.OutputDataReceived, AddressOf fileProcessOutputDataReceived
                        fileProcess.Start()
                        fileProcess.BeginOutputReadLine()
                        ' Blocks this worker thread until the converter exits. Meanwhile the
                        ' output handler updates the row from another thread.
                        fileProcess.WaitForExit()
                    Else
                        ' A missing file is marked as an error, and no process is started for it.
                        ListView_Files.Items(index).SubItems(3).Text = "Error"
                        ListView_Files.Items(index).SubItems(1).Text = "File not found!"
                    End If
                    Try
                        ' Kill on an exited process, or on Nothing, throws; the empty Catch
                        ' ignores that.
                        TerminateProc.Kill()
                    Catch ex As Exception
                    End Try
                Else
                    ' Rows reached after cancellation are marked without running the converter.
                    ListView_Files.Items(index).SubItems(3).Text = "Error"
                    ListView_Files.Items(index).SubItems(1).Text = "Cancelled!"
                End If
            Next
            ' Runs after the last row. An exception inside the loop skips this delete and puts its
            ' message in the status bar.
            File.Delete(SubtitleExe)
        Catch ex As Exception
            T_Status.Text = ex.Message
        End Try
    End Sub

    Public Shared ExportedFiles As Integer
    ''' <summary>
    ''' Counts progress lines across rows so that only every fifth one is written to the row.
    ''' </summary>
    Private LoopCounts As Integer = 0
    ''' <summary>
    ''' Called on a thread-pool thread for each line the converter prints. Lines are tested in a
    ''' fixed order and the first match wins: "done", unknown format, too large, "1:" with file not
    ''' found, unsupported path, and otherwise the progress and zero-converted checks. Empty lines
    ''' and lines that arrive after cancellation is requested are ignored.
    ''' </summary>
    Private Sub fileProcessOutputDataReceived(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
        Try
            If (Not String.IsNullOrEmpty(e.Data) AndAlso BackgroundWorker_Convert.CancellationPending = False) Then
                ' The test ignores case, and any line containing "done" counts as success, so it
                ' is tested before the error texts. For .mks and .mkv inputs each such line adds
                ' one to ExportedFiles, so three "done" lines give "Done - Output ( 3 ) file(s)".
                If e.Data.ToLower().Contains("done") Then
                    If ListView_Files.Items(ItemsIndex).Text.ToLower().EndsWith(".mks") Or ListView_Files.Items(ItemsIndex).Text.ToLower().EndsWith(".mkv") Then
                        ExportedFiles = ExportedFiles + 1
                        ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Done - Output ( " & ExportedFiles & " ) file(s)"
                    Else
                        ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Done"
                    End If
                ElseIf e.Data.ToLower().Contains("input file format unknown!") Then
                    ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Unknown format!"
                    ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                ElseIf e.Data.ToLower().Contains("input file too large!") Then
                    ' For Matroska inputs the same converter message is shown as no text subtitles
                    ' found.
                    If ListView_Files.Items(ItemsIndex).Text.ToLower().EndsWith(".mkv") Or ListView_Files.Items(ItemsIndex).Text.ToLower().EndsWith(".mks") Then
                        ListView_Files.Items(ItemsIndex).SubItems(1).Text = "No text subs were found!"
                        ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                    Else
                        ListView_Files.Items(ItemsIndex).SubItems(1).Text = "File size is too large!"
                        ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                    End If
                ElseIf e.Data.ToLower().Contains("1:") AndAlso e.Data.ToLower().Contains("file not found!") Then
                    ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Unrecognized filename!"
                    ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                ElseIf e.Data.Contains("Ups - an error occured: The given path's format is not supported.") Then
                    ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Unsupported path format!"
                    ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                Else
                    If e.Data.Contains("Please wait...,") AndAlso e.Data.Contains("%") Then
                        LoopCounts = LoopCounts + 1
                        If LoopCounts >= 5 Then
                            ListView_Files.Items(ItemsIndex).SubItems(1).Text = e.Data.Replace("Parsing Matroska file. Please wait..., ", "In Progress ")
                            LoopCounts = 0
                        End If
                    End If
                    ' A "0 file(s) converted" summary turns the row into an error only if no more
                    ' specific error was already recorded, so a message such as "Unknown format!"
                    ' stays visible.
                    If e.Data.ToLower().Contains("0 file(s) converted") Then
                        If ListView_Files.Items(ItemsIndex).SubItems(3).Text <> "Error" Then
                            ListView_Files.Items(ItemsIndex).SubItems(1).Text = "Error!"
                            ListView_Files.Items(ItemsIndex).SubItems(3).Text = "Error"
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is shown in the status bar instead of leaving the event thread.
            T_Status.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Kills every running process whose name equals Name, ignoring case, then deletes the exported
    ''' converter. Errors are skipped by On Error Resume Next.
    ''' </summary>
    Public Sub TerminateProcess(ByVal Name As String)
        On Error Resume Next
        For Each proc As Process In Process.GetProcesses
            If proc.ProcessName.ToLower = Name.ToLower Then
                proc.Kill()
            End If
        Next
        File.Delete(SubtitleExe)
    End Sub

    ''' <summary>
    ''' Runs after the worker finishes or is cancelled. The success count is the number of rows
    ''' minus the rows whose column 3 reads "Error", so 5 rows with 2 errors give "( 3 / 5 )
    ''' Successed". The editing controls are unlocked and the button caption is reset.
    ''' </summary>
    Private Sub BackgroundWorker_Convert_RunWorkerCompleted(ByVal sender As Object, _
                                                            ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_Convert.RunWorkerCompleted
        Dim error_counter As Integer = 0
        Try
            ' Kill is tried once more in case a converter is still running; failures are ignored.
            TerminateProc.Kill()
        Catch ex As Exception
        End Try
        For next_c = 0 To ListView_Files.Items.Count - 1
            If ListView_Files.Items(next_c).SubItems(3).Text = "Error" Then
                error_counter = error_counter + 1
            End If
        Next
        L_AddFiles.Enabled = True
        L_New.Enabled = True
        L_OutputFolder.Enabled = True
        L_CleanOutputFolder.Enabled = True
        toolStripMainMenu.Enabled = True
        B_Convert.Enabled = True
        T_Status.Text = String.Format("Result is ( {0} / {1} ) Successed", ListView_Files.Items.Count - error_counter, ListView_Files.Items.Count)
        ProgressBar1.Visible = False
        B_Convert.Text = "Convert"
        MsgBox("Converting is Done!", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "Confirmation")
    End Sub

    Public StoreSettingsPath As String = ""
    ''' <summary>
    ''' Shows the license dialog unless the acceptance file exists and contains exactly "Accepted".
    ''' The comparison is case-sensitive, and a trailing newline makes it fail. The dialog opens
    ''' through L_License.PerformClick, so it has the same text and buttons as the menu item. If
    ''' anything in the Try throws, the Catch only creates the settings directory.
    ''' </summary>
    Public Sub loadLic()
        StoreSettingsPath = BatchSubtitlesConverterEnvironmentDir + "\BatchSubtitlesConverter.lic"
        Try
            Dim ContentLic As String = ""
            If My.Computer.FileSystem.FileExists(BatchSubtitlesConverterEnvironmentDir + "\BatchSubtitlesConverter.lic") Then
                ContentLic = My.Computer.FileSystem.ReadAllText(StoreSettingsPath)
                If ContentLic <> "Accepted" Then
                    ReadmeLic.StartPosition = FormStartPosition.CenterScreen
                    Call L_License.PerformClick()
                End If
            Else
                ReadmeLic.StartPosition = FormStartPosition.CenterScreen
                Call L_License.PerformClick()
            End If
        Catch ex As Exception
            My.Computer.FileSystem.CreateDirectory(BatchSubtitlesConverterEnvironmentDir)
        End Try
    End Sub

    ''' <summary>
    ''' Creates or deletes a "BatchSubtitlesConverter.lnk" shortcut in the user's SendTo folder
    ''' through the late-bound WScript.Shell COM object. Creation is skipped when the program's
    ''' folder path contains "TEMP" in any letter case, because the path is upper-cased before the
    ''' test. Every error is swallowed.
    ''' </summary>
    Public Sub CreateSendToShortcut(Optional ByVal Create As Boolean = True)
        Try
            Dim SendToDir As String, obj As Object
            Dim WshShell As Object, Shortcut As Object
            If Create Then
                If My.Application.Info.DirectoryPath.ToUpper().Contains("TEMP") Then
                    Exit Sub
                Else
                    SendToDir = System.Environment.GetFolderPath(Environment.SpecialFolder.SendTo)
                    WshShell = CreateObject("WScript.Shell")
                    obj = CreateObject("WScript.Shell")
                    Shortcut = WshShell.CreateShortcut(SendToDir + "\BatchSubtitlesConverter.lnk")
                    ' ExpandEnvironmentStrings resolves any %VAR% text in the path before it is
                    ' stored in the shortcut.
                    Shortcut.TargetPath = obj.ExpandEnvironmentStrings(Application.ExecutablePath)
                    Shortcut.WorkingDirectory = obj.ExpandEnvironmentStrings(Path.GetDirectoryName(Application.ExecutablePath))
                    Shortcut.WindowStyle = 4
                    Shortcut.Save()
                End If
            Else
                System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.SendTo) + "\BatchSubtitlesConverter.lnk")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Function changeToSystemDecimalSeparator(ByVal str As String) As String
        ' Create new NumberFormatInfo for the current Culture.
        Dim info As NumberFormatInfo = New CultureInfo(CultureInfo.CurrentCulture.Name, _
                                         False).NumberFormat
        ' Replaces ".", "," and ";" with the culture's currency decimal separator, using "%" as an
        ' intermediate marker. Passing False above ignores user overrides of that separator. In a
        ' culture that uses a comma, "23.976" becomes "23,976"; in one that uses a dot, it is
        ' unchanged. A "%" already in the input is replaced too.
        str = str.Replace(".", "%").Replace(",", "%").Replace(";", "%")
        str = str.Replace("%", info.CurrencyDecimalSeparator)
        Return str
    End Function

    ''' <summary>
    ''' On load, the form calls HashExec.GetHash and closes if it returns -1; otherwise it starts
    ''' the fade-in and the title animation. Format index 9 is selected before LoadSettings, so a
    ''' saved format can replace it. Readme and license are exported and the SendTo shortcut is
    ''' created. The FPS list entries are rewritten with the local decimal separator, so they match
    ''' the text the worker produces.
    ''' </summary>
    Private Sub MultiSubtitlesConverter_Load(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles MyBase.Load
        If HashExec.GetHash() = -1 Then
            Me.Enabled = False
            MsgBox("Failed to start BatchSubtitlesConverter!" & vbCrLf & _
                   "Please re-download BatchSubtitlesConverter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
            Me.Close()
        Else
            Timer_FadeIn.Enabled = True
            Timer_Animate.Enabled = True
            Me.Enabled = True
        End If
        ListViewTheme.SetTheme(Me.ListView_Files)
        Try
            ' Wrapped in Try because index 9 does not exist if the format list is shorter.
            C_Format.SelectedIndex = 9
        Catch ex As Exception
        End Try
        LoadSettings()
        ExportFiles()
        CreateSendToShortcut()
        Try
            ' Items are rewritten in place, so the list, the typed text and the command line all
            ' use one separator.
            For i = 0 To Me.C_FromFPS.Items.Count - 1
                Me.C_FromFPS.Items(i) = Me.changeToSystemDecimalSeparator(Me.C_FromFPS.Items(i).ToString)
            Next
            For j = 0 To Me.C_ToFPS.Items.Count - 1
                Me.C_ToFPS.Items(j) = Me.changeToSystemDecimalSeparator(Me.C_ToFPS.Items(j).ToString)
            Next
        Catch ex As Exception
        End Try
        Try
            Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            About.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            Donate.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ends the whole program at once with End when the executable's file name is not exactly
    ''' "BatchSubtitlesConverter.exe" or when the check throws. The comparison is case-sensitive.
    ''' </summary>
    Private Sub CheckExecutableName()
        Try
            If System.IO.Path.GetFileName(Application.ExecutablePath) <> "BatchSubtitlesConverter.exe" Then
                MsgBox("Failed to start BatchSubtitlesConverter!" & vbCrLf & _
                       "Please Re-download BatchSubtitlesConverter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
                Me.Close()
                End
            End If
        Catch ex As Exception
            MsgBox("Failed to start BatchSubtitlesConverter!" & vbCrLf & _
                       "Please Re-download BatchSubtitlesConverter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
            Me.Close()
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form is visible: the license check, a second export of readme and license,
    ''' then each command-line argument is queued and handed to BackgroundWorker_ADDFiles. Files
    ''' passed through the SendTo shortcut arrive this way. The worker starts even when there are no
    ''' arguments.
    ''' </summary>
    Private Sub BatchSubtitlesConverter_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        loadLic()
        ExportFiles()
        For Each arg As String In My.Application.CommandLineArgs
            FilesList.Add(arg)
        Next
        BackgroundWorker_ADDFiles.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Writes the embedded readme and license texts next to the executable, overwriting older
    ''' copies. Failures, such as a folder that cannot be written, are ignored.
    ''' </summary>
    Private Sub ExportFiles()
        Try
            Dim ReadmeContent As String = My.Resources.Readme
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\Readme.txt", ReadmeContent, False)
            Dim LicenseContent As String = My.Resources.License
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\License.txt", LicenseContent, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to its defaults: format index 9, the first encoding and From FPS entries, an
    ''' empty list and icon list, no output folder, and empty FilesList and command-line parts.
    ''' Confirmation is asked only when rows exist, and both branches apply the same reset.
    ''' Unchecking B_Fonts when it was checked raises its CheckStateChanged handler, which clears
    ''' the style switches.
    ''' </summary>
    Private Sub NewToolStripMenuItem1_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles L_New.Click
        If ListView_Files.Items.Count > 0 Then
            Dim RequestRestart As MsgBoxResult = MsgBox("Clear List & Reset Changes?", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "Confirmation")
            If RequestRestart = MsgBoxResult.Ok Then
                C_Format.SelectedIndex = 9
                C_Encoding.SelectedIndex = 0
                C_FromFPS.SelectedIndex = 0
                ListView_Files.Items.Clear()
                ImageList_Icons.Images.Clear()
                OutputPath = ""
                T_Status.Text = "..."
                L_CleanOutputFolder.Enabled = False
                FilesList.Clear()
                SEngine.SE.SEconvert = ""
                SEngine.SE.Subtitlefile = ""
                SEngine.SE.SEformat = ""
                SEngine.SE.SEencoding = ""
                SEngine.SE.SEfps = ""
                SEngine.SE.SEoutputfolder = ""
                SEngine.SE.SEoverwrite = ""
                SEngine.SE.SEcommandsfinal = ""
                B_Fonts.Checked = False
            End If
        Else
            C_Format.SelectedIndex = 9
            C_Encoding.SelectedIndex = 0
            C_FromFPS.SelectedIndex = 0
            ListView_Files.Items.Clear()
            ImageList_Icons.Images.Clear()
            OutputPath = ""
            T_Status.Text = "..."
            L_CleanOutputFolder.Enabled = False
            FilesList.Clear()
            SEngine.SE.SEconvert = ""
            SEngine.SE.Subtitlefile = ""
            SEngine.SE.SEformat = ""
            SEngine.SE.SEencoding = ""
            SEngine.SE.SEfps = ""
            SEngine.SE.SEoutputfolder = ""
            SEngine.SE.SEoverwrite = ""
            SEngine.SE.SEcommandsfinal = ""
            B_Fonts.Checked = False
        End If
    End Sub

    Private Sub AddFilesToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles L_AddFiles.Click
        ' FilesList is cleared below, so nothing is added while the worker still reads it.
        If BackgroundWorker_ADDFiles.IsBusy Then Exit Sub
        ' Unlike dropped and command-line files, files picked here are added directly on the UI
        ' thread through GetIcons, and paths already listed are skipped.
        Dim OpenFileDialog As New OpenFileDialog
        With OpenFileDialog
            .FileName = ""
            .Filter = "Supported files|" + SubtitleFilesPattern + "|All files (*.*)|*.*"
            .Multiselect = True
            .CheckFileExists = True
            If .ShowDialog() = DialogResult.OK Then
                FilesList.Clear()
                For Each item As String In .FileNames
                    If My.Computer.FileSystem.FileExists(item) Then
                        If FindMySpecificStringInListView(item, ListView_Files) = False Then
                            Call GetIcons(item)
                        End If
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Choosing a folder enables Clean Output Folder, which is the way back to converting beside
    ''' the sources. Cancelling the dialog keeps the old path.
    ''' </summary>
    Private Sub OutputFolderToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) Handles L_OutputFolder.Click
        Dim outputFolderDialog As New FolderBrowserDialog
        With outputFolderDialog
            .Description = "Select the output folder for subtitle files:"
            .ShowNewFolderButton = True
            .RootFolder = Environment.SpecialFolder.Desktop 'select desktop
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                OutputPath = .SelectedPath
                T_Status.Text = String.Format("Output folder is ( {0} )", OutputPath)
                L_CleanOutputFolder.Enabled = True
            End If
        End With
    End Sub

    Private Sub DonateToolStripMenuItem_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles L_Donate.Click
        Donate.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles L_About.Click
        About.ShowDialog()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles L_Close.Click
        Me.Close()
    End Sub

    Private Sub Timer_FadeIn_Tick(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles Timer_FadeIn.Tick
        FadeInForm(Me)
    End Sub

    ''' <summary>
    ''' Raises opacity by 0.025 per tick, so starting from 0 it takes 40 ticks to reach 1, where the
    ''' timer is switched off.
    ''' </summary>
    Public Sub FadeInForm(ByVal frm As Form)
        frm.Opacity = frm.Opacity + 0.025
        If frm.Opacity = 1 Then Timer_FadeIn.Enabled = False
    End Sub

    ''' <summary>
    ''' Settings are saved first on every close attempt, even one that is then cancelled. When idle,
    ''' any leftover converter is killed, the executable is deleted, and the form fades from 90% to
    ''' 10% opacity in 9 steps of 10 ms. While converting, Yes cancels the worker and kills the
    ''' converter before the form closes.
    ''' </summary>
    Private Sub PatchSubtitlesConverter_FormClosing(ByVal sender As Object, _
                                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SaveSettings()
        If Not (BackgroundWorker_Convert.IsBusy) Then
            Try
                Try
                    TerminateProc.Kill()
                Catch ex As Exception
                End Try
                File.Delete(SubtitleExe)
            Catch ex As Exception
            End Try
            For i As Integer = 90 To 10 Step -10
                Me.Opacity = i / 100
                Me.Refresh()
                Thread.Sleep(10)
            Next
        Else
            Try
                Dim CancelBatchSubtitlesConverter As MsgBoxResult
                ' No cancels the close.
                CancelBatchSubtitlesConverter = MsgBox("Operation is active" & _
                                                       vbCrLf & "Do you want to stop it and close?", _
                                                       MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirmation")
                If CancelBatchSubtitlesConverter = MsgBoxResult.Yes Then
                    BackgroundWorker_Convert.CancelAsync()
                    TerminateProc.Kill()
                ElseIf CancelBatchSubtitlesConverter = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Timer_Animate_Tick(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles Timer_Animate.Tick
        Call AnimateThisText("Batch Subtitles Converter v1.21", Me)
    End Sub

    Private AnimatedLength As Integer = 1
    ''' <summary>
    ''' Typewriter effect on the form's title: each tick shows one more character of str. For the
    ''' 31-character title, tick 31 shows the full text and the next tick stops the timer. The
    ''' length guard keeps Substring from running past the end of the string.
    ''' </summary>
    Public Sub AnimateThisText(ByVal str As String, ByVal Ctrl As Control)
        If Ctrl.Text <> str Then
            If AnimatedLength <> str.Length + 1 Then
                Ctrl.Text = str.Substring(0, AnimatedLength)
                AnimatedLength += 1
            End If
        Else
            Me.Text = str
            Timer_Animate.Stop()
            Timer_Animate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the program's web page in the default browser through the shell. A failure is reported
    ''' in a message box.
    ''' </summary>
    Private Sub PictureBox_site_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles PictureBox_site.Click
        Try
            Process.Start("https://converter-site.example/")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
        End Try
    End Sub

    Private Sub CleanOutputFolderToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                          ByVal e As System.EventArgs) Handles L_CleanOutputFolder.Click
        ' An empty OutputPath makes the worker omit /outputfolder, so output is written beside
        ' each source.
        OutputPath = ""
        T_Status.Text = "Output folder path is Cleared! - Converted files will be in the same folder as the source files!"
        L_CleanOutputFolder.Enabled = False
    End Sub

    ''' <summary>
    ''' ProcessDirectory stops looping over further subdirectories once this is True.
    ''' </summary>
    Public IsCancel As Boolean = False
    ''' <summary>
    ''' While rows are selected, the status shows "( selected / total )", such as "( 2 / 7 )";
    ''' otherwise it shows the total alone.
    ''' </summary>
    Private Sub ListView_Files_SelectedIndexChanged(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles ListView_Files.SelectedIndexChanged
        If ListView_Files.SelectedItems.Count = 0 Then
            T_Status.Text = String.Format("Overall files ( {0} )", ListView_Files.Items.Count)
        Else
            T_Status.Text = String.Format("( {0} / {1} )", ListView_Files.SelectedItems.Count, ListView_Files.Items.Count)
        End If
    End Sub

    ''' <summary>
    ''' Blinks the support label between black and red on each tick. Any other color is left
    ''' unchanged, which stops the blinking.
    ''' </summary>
    Private Sub Timer_Color_Tick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles Timer_Color.Tick
        If (L_Support.ForeColor = Color.Black) Then
            L_Support.ForeColor = Color.Red
        ElseIf (L_Support.ForeColor = Color.Red) Then
            L_Support.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Opens the donation page through the shell. If that fails, the message box adds a note on
    ''' donating directly.
    ''' </summary>
    Private Sub L_Support_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles L_Support.Click
        Try
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + vbCrLf + _
                   "If you want to donate and this error appeared" + vbCrLf + _
                   "Please send the amount you like to donate@converter-site.example", MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the ReadmeLic dialog in read-only mode: Accept is hidden and disabled, and the other
    ''' button is labelled OK.
    ''' </summary>
    Private Sub L_Readme_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles L_Readme.Click
        Dim sbContent As New StringBuilder
        sbContent.Append(My.Resources.Readme)
        ReadmeLic.RichTextBoxInfos.Text = sbContent.ToString
        ReadmeLic.Button_Accept.Enabled = False
        ReadmeLic.Button_Accept.Visible = False
        ReadmeLic.Button_OK.Text = "OK"
        ReadmeLic.Text = "Readme"
        ReadmeLic.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills ReadmeLic with the license text, shows Accept and relabels the other button Decline.
    ''' loadLic opens this through PerformClick.
    ''' </summary>
    Private Sub L_License_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles L_License.Click
        Dim sbContent As New StringBuilder
        sbContent.AppendLine("Batch Subtitles Converter (BatchSubsConverter) Copyright (c) 2012-2014 EVNEFEN")
        sbContent.AppendLine("")
        sbContent.AppendLine("PLEASE READ THIS DOCUMENT CAREFULLY BEFORE USING THE SOFTWARE:")
        sbContent.AppendLine("")
        sbContent.AppendLine("This software is released as freeware. You can freely use and distribute")
        sbContent.AppendLine("exact copies of it, If you distribute this software, you must include all files")
        sbContent.AppendLine("in the distribution package without any modification! including the readme.txt")
        sbContent.AppendLine("")
        sbContent.AppendLine("This software is provided ""AS IS"" without any warranty, either expressed")
        sbContent.AppendLine("or implied, including, but not limited to, the implied warranties of")
        sbContent.AppendLine("merchantability and fitness for a particular purpose. The author will not")
        sbContent.AppendLine("be liable for any special, incidental, consequential or indirect damages")
        sbContent.AppendLine("due to loss of data or any other reason.")
        sbContent.AppendLine("")
        sbContent.AppendLine("This Software is licensed to you without charge for use only upon the terms")
        sbContent.AppendLine("of this licence, and EVNEFEN reserves all rights not expressly granted to you")
        sbContent.AppendLine("EVNEFEN retains ownership of all copies of the Software.")
        sbContent.AppendLine("")
        sbContent.AppendLine("THE INSTALLATION AND THE USAGE OF THIS SOFTWARE MEAN THE ACCEPTANCE OF THESE")
        sbContent.AppendLine("TERMS AND CONDITIONS OF THE LICENSE.")
        sbContent.AppendLine("")
        ReadmeLic.RichTextBoxInfos.Text = sbContent.ToString
        ReadmeLic.Button_Accept.Enabled = True
        ReadmeLic.Button_Accept.Visible = True
        ReadmeLic.Button_OK.Text = "Decline"
        ReadmeLic.Text = "License"
        ReadmeLic.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds the queued paths on the worker thread. Files already listed are skipped. Directories
    ''' are scanned recursively, including their top-level files, only when Include Subfolders is
    ''' checked. Anything else, such as a path that no longer exists, is ignored.
    ''' </summary>
    Private Sub BackgroundWorker_ADDFiles_DoWork(ByVal sender As Object, _
                                                 ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_ADDFiles.DoWork
        Control.CheckForIllegalCrossThreadCalls = False
        For Each i As String In FilesList
            If My.Computer.FileSystem.FileExists(i) Then
                If FindMySpecificStringInListView(i, ListView_Files) = False Then
                    ' A file is added once for each SubtitleFilesPattern extension that its
                    ' lower-cased path ends with, the extension lower-cased too.
                    For Each str As String In SubtitleFilesPattern.Split(";")
                        If i.ToLower.EndsWith(str.Replace("*", "").ToLower) Then
                            Call GetIcons(i)
                        End If
                    Next
                End If
            ElseIf My.Computer.FileSystem.DirectoryExists(i) Then
                If Me.L_IncludeSubfolders.Checked = True Then
                    Call ProcessDirectory(i)
                Else
                    Continue For
                End If
            Else
                Continue For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Re-enables Convert after adding and fits the columns; the name column is set to the form
    ''' width minus 280 pixels, as in the resize handler.
    ''' </summary>
    Private Sub BackgroundWorker_ADDFiles_RunWorkerCompleted(ByVal sender As Object, _
                                                             ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_ADDFiles.RunWorkerCompleted
        B_Convert.Enabled = True
        ListView_Files.Columns(0).Width = Me.Width - 280
        ListView_Files.Columns(1).Width = -2
    End Sub

    ''' <summary>
    ''' Depth-first scan: the files of targetDirectory first, then each subdirectory recursively. An
    ''' exception in a subdirectory, such as access denied, skips only that branch. An exception
    ''' from GetFiles or GetDirectories on the top-level directory reaches the caller.
    ''' </summary>
    Public Sub ProcessDirectory(ByVal targetDirectory As String)
        Dim fileEntries As String() = Directory.GetFiles(targetDirectory)
        For Each fileName In fileEntries
            ProcessFile(fileName)
        Next
        Dim subdirectoryEntries As String() = Directory.GetDirectories(targetDirectory)
        For Each subdirectory In subdirectoryEntries
            Try
                ProcessDirectory(subdirectory)
                If IsCancel Then
                    Exit For
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Adds path when its lower-cased form ends with any pattern suffix. The list lookup is
    ''' repeated after each match, so a path that matches two suffixes is still added only once,
    ''' unlike the single check in the add worker.
    ''' </summary>
    Public Sub ProcessFile(ByVal path As String)
        For Each str As String In SubtitleFilesPattern.Split(";")
            If path.ToLower.EndsWith(str.Replace("*", "").ToLower) AndAlso Not FindMySpecificStringInListView(path, ListView_Files) Then
                Call GetIcons(path)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the current output folder as a tooltip 1.5 cursor heights below the pointer. Nothing
    ''' is shown when no folder is set.
    ''' </summary>
    Private Sub L_OutputFolder_MouseHover(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles L_OutputFolder.MouseHover
        Dim path As String = OutputPath
        If path <> "" Then
            Dim aPoint As Point = Cursor.Position
            aPoint.Y += Cursor.Size.Height * 1.5
            ToolTip_Infos.ToolTipTitle = "Output Location:"
            ToolTip_Infos.Show(OutputPath, Me, Me.PointToClient(aPoint))
        End If
    End Sub

    Private Sub L_OutputFolder_MouseLeave(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles L_OutputFolder.MouseLeave
        ToolTip_Infos.ToolTipTitle = ""
        ToolTip_Infos.Hide(Me)
    End Sub

    ''' <summary>
    ''' Reads format, encoding, both FPS fields and the two check boxes from
    ''' "BatchSubtitlesConverter.ini" beside the executable, in section "BatchSubtitlesConverter".
    ''' Without that file the current values stay. An empty Format falls back to the ASS caption,
    ''' and each check box is checked only when its stored text is "true" in any letter case.
    ''' </summary>
    Public Sub LoadSettings()
        On Error Resume Next
        Dim settingsFile As String
        Dim SectionStr As String = "BatchSubtitlesConverter"
        settingsFile = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"
        If Not File.Exists(settingsFile) Then
            Exit Sub
        End If
        Dim Output_Format As String = INIModule.INIRead(settingsFile, SectionStr, "Format")
        Dim Output_Encoding As String = INIModule.INIRead(settingsFile, SectionStr, "Encoding")
        Dim SetFPS As String = INIModule.INIRead(settingsFile, SectionStr, "FPS")
        Dim SetToFPS As String = INIModule.INIRead(settingsFile, SectionStr, "ToFPS")
        Dim SearchSubFolders As String = INIModule.INIRead(settingsFile, SectionStr, "SearchSubFolders")
        Dim Overwrite As String = INIModule.INIRead(settingsFile, SectionStr, "OverwriteSubs")
        C_Format.Text = If(Output_Format <> "", Output_Format, "Advanced Sub Station Alpha (*.ass)")
        C_Encoding.Text = If(Output_Encoding <> "", Output_Encoding, "")
        C_FromFPS.Text = If(SetFPS <> "", SetFPS, "")
        C_ToFPS.Text = If(SetToFPS <> "", SetToFPS, "")
        ' The If yields 1 or 0, which converts to True or False for Checked.
        L_IncludeSubfolders.Checked = (If(SearchSubFolders.ToLower.ToString = "true", 1, 0))
        L_Overwrite.Checked = (If(Overwrite.ToLower.ToString = "true", 1, 0))
    End Sub

    ''' <summary>
    ''' Writes the same six keys that LoadSettings reads. The check boxes are written from their
    ''' Boolean values, which LoadSettings lower-cases and compares with "true".
    ''' </summary>
    Public Sub SaveSettings()
        On Error Resume Next
        Dim settingsFile As String, SectionStr As String = "BatchSubtitlesConverter"
        settingsFile = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "Format", C_Format.Text)
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "Encoding", C_Encoding.Text)
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "FPS", C_FromFPS.Text)
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "ToFPS", C_ToFPS.Text)
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "SearchSubFolders", L_IncludeSubfolders.Checked)
        INIModule.INIWrite_Ansi(settingsFile, SectionStr, "OverwriteSubs", L_Overwrite.Checked)
    End Sub

    ''' <summary>
    ''' True when the cursor, in screen coordinates, lies outside the form's rectangle. A point
    ''' exactly on the right or bottom edge still counts as inside.
    ''' </summary>
    Public Function MousePositionOutsideOfForm() As Boolean
        If Control.MousePosition.X < Me.Location.X _
        OrElse Control.MousePosition.X > Me.Location.X + Me.Width _
        OrElse Control.MousePosition.Y < Me.Location.Y _
        OrElse Control.MousePosition.Y > Me.Location.Y + Me.Height Then
            Return True
        End If
        Return False
    End Function

    Private Sub ListView_Files_MouseUp(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_Files.MouseUp
        ' The context menu opens only for a right-click on a row, at the click position.
        If e.Button = MouseButtons.Right AndAlso ListView_Files.GetItemAt(e.X, e.Y) IsNot Nothing Then
            ContextMenuStrip_Menu.Show(ListView_Files, e.Location.X, e.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' For each selected row, opens Explorer with the file selected. If the file is gone but its
    ''' folder exists, Explorer selects that folder inside its parent. Each row opens its own
    ''' window.
    ''' </summary>
    Private Sub OpenFileLocationToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) Handles OpenFileLocationToolStripMenuItem.Click
        On Error Resume Next
        For index As Integer = 0 To ListView_Files.SelectedItems.Count - 1
            If My.Computer.FileSystem.FileExists(ListView_Files.SelectedItems.Item(index).SubItems(2).Text) Then
                Shell("explorer /select," & """" & ListView_Files.SelectedItems.Item(index).SubItems(2).Text & """", AppWinStyle.MaximizedFocus)
            ElseIf My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(ListView_Files.SelectedItems.Item(index).SubItems(2).Text)) Then
                Shell("explorer /select," & """" & Path.GetDirectoryName(ListView_Files.SelectedItems.Item(index).SubItems(2).Text) + """", AppWinStyle.MaximizedFocus)
            End If
        Next
    End Sub

    Private Sub RemoveFromListToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles RemoveFromListToolStripMenuItem.Click
        ' Refused while either worker is running, since both walk the rows. Afterwards the status
        ' shows the new total, or "..." once the list is empty.
        If Not (BackgroundWorker_ADDFiles.IsBusy) AndAlso Not (BackgroundWorker_Convert.IsBusy) Then
            For Each itm As ListViewItem In ListView_Files.SelectedItems
                ListView_Files.Items.Remove(itm)
                T_Status.Text = String.Format("Overall files ( {0} )", ListView_Files.Items.Count)
            Next
            If ListView_Files.Items.Count = 0 Then
                T_Status.Text = "..."
            End If
        End If
    End Sub

    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        ' As with Remove, the list is not cleared while a worker indexes into it.
        If ListView_Files.Items.Count > 0 AndAlso Not (BackgroundWorker_ADDFiles.IsBusy) AndAlso Not (BackgroundWorker_Convert.IsBusy) Then
            Dim ClearIt As MsgBoxResult
            ClearIt = MsgBox("Clear all files?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirmation")
            If ClearIt = MsgBoxResult.Yes Then
                ListView_Files.Items.Clear()
                T_Status.Text = "..."
            End If
        End If
    End Sub

    Private Sub B_Fonts_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles B_Fonts.Click
        EditFont.ShowDialog()
    End Sub

    ''' <summary>
    ''' Keeps the name column as wide as the form minus 280 pixels on every resize.
    ''' </summary>
    Private Sub BatchSubtitlesConverter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ListView_Files.Columns(0).Width = Me.Width - 280
        ListView_Files.Columns(1).Width = -2
    End Sub

    ''' <summary>
    ''' Leaving either FPS box hides the FPS tooltip and moves focus to Convert.
    ''' </summary>
    Private Sub C_FromFPS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_FromFPS.MouseLeave
        ToolTip_Infos.ToolTipTitle = ""
        ToolTip_Infos.Hide(Me)
        B_Convert.Focus()
    End Sub

    Private Sub C_ToFPS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_ToFPS.MouseLeave
        ToolTip_Infos.ToolTipTitle = ""
        ToolTip_Infos.Hide(Me)
        B_Convert.Focus()
    End Sub

    ''' <summary>
    ''' When the box gets focus, shows the tooltip for the From FPS field 1.5 cursor heights below
    ''' the pointer.
    ''' </summary>
    Private Sub C_FromFPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_FromFPS.Enter
        Dim aPoint As Point = Cursor.Position
        aPoint.Y += Cursor.Size.Height * 1.5
        ToolTip_Infos.ToolTipIcon = ToolTipIcon.Info
        ToolTip_Infos.ToolTipTitle = "FPS Conversion"
        ToolTip_Infos.Show("Convert from this fps", Me, Me.PointToClient(aPoint))
    End Sub

    Private Sub C_ToFPS_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_ToFPS.Enter
        Dim aPoint As Point = Cursor.Position
        aPoint.Y += Cursor.Size.Height * 1.5
        ToolTip_Infos.ToolTipIcon = ToolTipIcon.Info
        ToolTip_Infos.ToolTipTitle = "FPS Conversion"
        ToolTip_Infos.Show("Convert to this fps", Me, Me.PointToClient(aPoint))
    End Sub

    Private Sub C_FromFPS_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_FromFPS.DropDownClosed
        ToolTip_Infos.ToolTipTitle = ""
        ToolTip_Infos.Hide(Me)
        B_Convert.Focus()
    End Sub

    Private Sub C_ToFPS_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles C_ToFPS.DropDownClosed
        ToolTip_Infos.ToolTipTitle = ""
        ToolTip_Infos.Hide(Me)
        B_Convert.Focus()
    End Sub

    ''' <summary>
    ''' Unchecking the style option clears every style switch appended to the command line, along
    ''' with the color and alignment strings kept by EditFont, so the next conversion uses no
    ''' styling.
    ''' </summary>
    Private Sub B_Fonts_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Fonts.CheckStateChanged
        If B_Fonts.Checked = False Then
            SEngine.SE.SENormal = "" : SEngine.SE.SEFont = "" : SEngine.SE.SEColor = "" : SEngine.SE.SEBold = ""
            SEngine.SE.SEItalic = "" : SEngine.SE.SEUnderLine = "" : SEngine.SE.SEAlign = "" : SEngine.SE.SESize = "" : SEngine.SE.SEASSAStyle = ""
            EditFont.colorStr = "" : EditFont.alignStr = ""
        End If
    End Sub

End Class
End Namespace
