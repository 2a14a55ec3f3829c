' Declares the main form's shared state: designer-created toolbar, menu and tooltip controls, file
' paths resolved beside the executable and under the user's roaming application data folder,
' per-subtitle conversion settings, option flags, counters and a thread handle. Field initializers
' run when the form is constructed, before the constructor body calls InitializeComponent. Dispose
' releases the designer component container and then always hands off to the base form.
Imports System.IO
Imports System.Text
Imports System.Threading

Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are WithEvents, so event handlers declared with Handles bind to whatever instance is
    ''' assigned here, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents BrowseFolderDialogNewStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripMenus As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BrowseSelectedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveSelectedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonDonate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorkerAddFiles As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripDropDownButtonFixes As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RemoveUneededSpacesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveEmptyLineBreaksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonPlugins As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ASSSSAStylesFontResizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipInfo As System.Windows.Forms.ToolTip

    Public AnotherScan As Boolean = False

    ''' <summary>
    ''' Each path is the executable's directory plus a fixed file name, so the files are expected
    ''' next to wherever the program is installed.
    ''' </summary>
    Public SettingsPath As String = Path.GetDirectoryName(Application.ExecutablePath) & Path.DirectorySeparatorChar & "BatchSubtitlesConverter.ini"
    Public ReadmePath As String = Path.GetDirectoryName(Application.ExecutablePath) & Path.DirectorySeparatorChar & "Readme.txt"
    Public LicensePath As String = Path.GetDirectoryName(Application.ExecutablePath) & Path.DirectorySeparatorChar & "License.txt"
    Public LicenseKeyPath As String = Path.GetDirectoryName(Application.ExecutablePath) & Path.DirectorySeparatorChar & "BatchSubtitlesConverter.lic"

    ' Batch Subtitles Converter User Profile
    Public BatchSubtitlesConverterEnvironmentDirPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & Path.DirectorySeparatorChar & "BatchSubtitlesConverter"
    ''' <summary>
    ''' Identical to the directory path above with a separator and "License" appended, so it names
    ''' an entry inside that per-user folder.
    ''' </summary>
    Public BatchSubtitlesConverterEnvironmentFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & Path.DirectorySeparatorChar & "BatchSubtitlesConverter" & Path.DirectorySeparatorChar & "License"

    Public Code As String = ""

    ''' <summary>
    ''' Created as a standalone control and not added to any container in this declaration.
    ''' </summary>
    Public ListBoxLogger As New ListBox
    Public IsUnlimitedItems As Boolean = True

    Private m_Cancel As Boolean = False
    Private m_SearchInsideFolders As New SearchInsideFolders

    ''' <summary>
    ''' Stays Nothing until assigned, so readers must check for Nothing before indexing or counting
    ''' it.
    ''' </summary>
    Private m_ListOfAddedFiles As String()

    Private _encodings As New List(Of EncodingInfo)
    ''' <summary>
    ''' The per-subtitle settings are kept as strings, so fps, offset and speed values must be
    ''' parsed wherever they are used numerically.
    ''' </summary>
    Private _sub_file As String
    Private _sub_format As String
    Private _sub_encoding As String
    Private _sub_inputfps As String
    Private _sub_outputfps As String
    Private _sub_offset As String
    Private _sub_offset_adjuster As String
    Private _sub_speedpercent As String
    Private _sub_outputfolder As String
    Private _sub_overwrite As String
    Private _sub_removeuneededspaces As String
    Private _sub_removeemptylinebreaks As String

    Private OverwriteFiles As Boolean
    Private SearchSubFolders As Boolean
    Private UseOutputFolder As Boolean
    Private RememberOutputFolder As Boolean
    Private OutputFolder As String
    Private NewStyleFolderBrowseDialog As Boolean
    Private ApplyFontStyle As Boolean
    Private RemoveUneededSpaces As Boolean
    Private RemoveEmptyLineBreaks As Boolean

    Private CurrentListViewIndex As Integer
    ''' <summary>
    ''' Both counters start at zero for each new form instance.
    ''' </summary>
    Private ConvertedFilesCount As Integer = 0
    Private RemovedFiles As Integer = 0
    Private _selfCheckPassed As Boolean = False

    ''' <summary>
    ''' Declared WithEvents and created with the form, so handlers on the command-line converter are
    ''' attached before the constructor runs.
    ''' </summary>
    Private WithEvents CLIConvert As New CommandLineConvert
    ''' <summary>
    ''' Nothing until a thread is assigned elsewhere.
    ''' </summary>
    Private _thread As Thread

    ''' <summary>
    ''' InitializeComponent runs after the field initializers above, so the path, list and converter
    ''' fields already hold values when the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and only when the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
