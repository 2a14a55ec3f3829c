Namespace Batch_Subtitles_Converter
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonConvert As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressBarValue As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelPercent As System.Windows.Forms.Label
    Friend WithEvents LabelProgress As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents ToolStripInfo As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButtonFile As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButtonTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButtonHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverwriteFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchSubfoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WhiteListfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RememberOutputFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelFormat As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents LabelEncoding As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInputFPS As System.Windows.Forms.ComboBox
    Friend WithEvents LabelInputFPS As System.Windows.Forms.Label
    Friend WithEvents ComboBoxOutputFPS As System.Windows.Forms.ComboBox
    Friend WithEvents LabelOutputFPS As System.Windows.Forms.Label
    Friend WithEvents ToolStripDropDownButtonFontStyle As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EditStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetOutputFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DonateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomepageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListViewFiles As System.Windows.Forms.ListView
    Friend WithEvents _ColumnFiles As System.Windows.Forms.ColumnHeader
    Friend WithEvents _ColumnStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents AddFilesFromFoldersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeUpDownAdjustTime As Batch_Subtitles_Converter.TimeUpDown
    Friend WithEvents LabelAdjustTime As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAdjustTime As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BrowseSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorkerConvert As ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
