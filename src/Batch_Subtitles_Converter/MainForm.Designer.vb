Namespace Batch_Subtitles_Converter
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim TimeCode1 As Nikse.SubtitleEdit.Core.TimeCode = New Nikse.SubtitleEdit.Core.TimeCode()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBarValue = New System.Windows.Forms.ProgressBar()
        Me.LabelPercent = New System.Windows.Forms.Label()
        Me.LabelProgress = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ToolStripInfo = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButtonFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFilesFromFoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BrowseSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonPlugins = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ASSSSAStylesFontResizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OverwriteFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchSubfoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.WhiteListfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetOutputFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RememberOutputFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BrowseFolderDialogNewStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonFixes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RemoveUneededSpacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveEmptyLineBreaksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonFontStyle = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EditStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButtonHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonDonate = New System.Windows.Forms.ToolStripButton()
        Me.LabelFormat = New System.Windows.Forms.Label()
        Me.ComboBoxFormat = New System.Windows.Forms.ComboBox()
        Me.ComboBoxEncoding = New System.Windows.Forms.ComboBox()
        Me.LabelEncoding = New System.Windows.Forms.Label()
        Me.ComboBoxInputFPS = New System.Windows.Forms.ComboBox()
        Me.LabelInputFPS = New System.Windows.Forms.Label()
        Me.ComboBoxOutputFPS = New System.Windows.Forms.ComboBox()
        Me.LabelOutputFPS = New System.Windows.Forms.Label()
        Me.ListViewFiles = New System.Windows.Forms.ListView()
        Me._ColumnFiles = New System.Windows.Forms.ColumnHeader()
        Me._ColumnStatus = New System.Windows.Forms.ColumnHeader()
        Me.ImageListIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelAdjustTime = New System.Windows.Forms.Label()
        Me.ComboBoxAdjustTime = New System.Windows.Forms.ComboBox()
        Me.BackgroundWorkerConvert = New System.ComponentModel.BackgroundWorker()
        Me.ButtonConvert = New System.Windows.Forms.Button()
        Me.ContextMenuStripMenus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BrowseSelectedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveSelectedToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorkerAddFiles = New System.ComponentModel.BackgroundWorker()
        Me.ToolTipInfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimeUpDownAdjustTime = New Batch_Subtitles_Converter.TimeUpDown()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStripInfo.SuspendLayout()
        Me.ContextMenuStripMenus.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.45874!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.08253!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.45874!))
        Me.TableLayoutPanel2.Controls.Add(Me.ProgressBarValue, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelPercent, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelProgress, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 440)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(909, 26)
        Me.TableLayoutPanel2.TabIndex = 25
        '
        'ProgressBarValue
        '
        Me.ProgressBarValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarValue.Location = New System.Drawing.Point(198, 5)
        Me.ProgressBarValue.MarqueeAnimationSpeed = 25
        Me.ProgressBarValue.Maximum = 1000
        Me.ProgressBarValue.Name = "ProgressBarValue"
        Me.ProgressBarValue.Size = New System.Drawing.Size(512, 16)
        Me.ProgressBarValue.Step = 1
        Me.ProgressBarValue.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBarValue.TabIndex = 21
        '
        'LabelPercent
        '
        Me.LabelPercent.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPercent.AutoSize = True
        Me.LabelPercent.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPercent.Location = New System.Drawing.Point(716, 6)
        Me.LabelPercent.Name = "LabelPercent"
        Me.LabelPercent.Size = New System.Drawing.Size(190, 13)
        Me.LabelPercent.TabIndex = 18
        Me.LabelPercent.Text = "0%"
        Me.LabelPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelProgress
        '
        Me.LabelProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProgress.AutoSize = True
        Me.LabelProgress.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgress.Location = New System.Drawing.Point(3, 6)
        Me.LabelProgress.Name = "LabelProgress"
        Me.LabelProgress.Size = New System.Drawing.Size(189, 13)
        Me.LabelProgress.TabIndex = 19
        Me.LabelProgress.Text = "Progress ( 0 / 0 )"
        Me.LabelProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LabelStatus, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 466)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(909, 20)
        Me.TableLayoutPanel3.TabIndex = 27
        '
        'LabelStatus
        '
        Me.LabelStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(3, 0)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Padding = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me.LabelStatus.Size = New System.Drawing.Size(903, 20)
        Me.LabelStatus.TabIndex = 20
        Me.LabelStatus.Text = "( CTRL+F to add Files - CTRL+D to add Files from Folders )"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStripInfo
        '
        Me.ToolStripInfo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButtonFile, Me.ToolStripDropDownButtonPlugins, Me.ToolStripDropDownButtonTools, Me.ToolStripDropDownButtonFixes, Me.ToolStripDropDownButtonFontStyle, Me.ToolStripDropDownButtonHelp, Me.ToolStripButtonDonate})
        Me.ToolStripInfo.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripInfo.Name = "ToolStripInfo"
        Me.ToolStripInfo.Padding = New System.Windows.Forms.Padding(5, 4, 5, 3)
        Me.ToolStripInfo.ShowItemToolTips = False
        Me.ToolStripInfo.Size = New System.Drawing.Size(909, 30)
        Me.ToolStripInfo.TabIndex = 28
        Me.ToolStripInfo.Text = "ToolStripInfo"
        '
        'ToolStripDropDownButtonFile
        '
        Me.ToolStripDropDownButtonFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.AddFilesFromFoldersToolStripMenuItem, Me.ToolStripSeparator2, Me.BrowseSelectedToolStripMenuItem, Me.ToolStripSeparator5, Me.RemoveSelectedToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.ToolStripDropDownButtonFile.Image = My.Resources.Resources.subfile
        Me.ToolStripDropDownButtonFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonFile.Name = "ToolStripDropDownButtonFile"
        Me.ToolStripDropDownButtonFile.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonFile.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripDropDownButtonFile.Text = "File"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Image = My.Resources.Resources.fileadd
        Me.AddToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AddToolStripMenuItem.Text = "Add Files"
        '
        'AddFilesFromFoldersToolStripMenuItem
        '
        Me.AddFilesFromFoldersToolStripMenuItem.Image = My.Resources.Resources.folder_add
        Me.AddFilesFromFoldersToolStripMenuItem.Name = "AddFilesFromFoldersToolStripMenuItem"
        Me.AddFilesFromFoldersToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AddFilesFromFoldersToolStripMenuItem.Text = "Add Files From Folders"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(191, 6)
        '
        'BrowseSelectedToolStripMenuItem
        '
        Me.BrowseSelectedToolStripMenuItem.Image = My.Resources.Resources.browse
        Me.BrowseSelectedToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BrowseSelectedToolStripMenuItem.Name = "BrowseSelectedToolStripMenuItem"
        Me.BrowseSelectedToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.BrowseSelectedToolStripMenuItem.Text = "Browse Selected"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(191, 6)
        '
        'RemoveSelectedToolStripMenuItem
        '
        Me.RemoveSelectedToolStripMenuItem.Image = My.Resources.Resources.clear
        Me.RemoveSelectedToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveSelectedToolStripMenuItem.Name = "RemoveSelectedToolStripMenuItem"
        Me.RemoveSelectedToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RemoveSelectedToolStripMenuItem.Text = "Remove Selected"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Image = My.Resources.Resources.clear1
        Me.ClearToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ClearToolStripMenuItem.Text = "Clear All"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(191, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.Logout
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolStripDropDownButtonPlugins
        '
        Me.ToolStripDropDownButtonPlugins.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ASSSSAStylesFontResizerToolStripMenuItem})
        Me.ToolStripDropDownButtonPlugins.Image = My.Resources.Resources.Maintenance
        Me.ToolStripDropDownButtonPlugins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonPlugins.Name = "ToolStripDropDownButtonPlugins"
        Me.ToolStripDropDownButtonPlugins.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonPlugins.Size = New System.Drawing.Size(71, 20)
        Me.ToolStripDropDownButtonPlugins.Text = "Tools"
        '
        'ASSSSAStylesFontResizerToolStripMenuItem
        '
        Me.ASSSSAStylesFontResizerToolStripMenuItem.Image = My.Resources.Resources.Letters
        Me.ASSSSAStylesFontResizerToolStripMenuItem.Name = "ASSSSAStylesFontResizerToolStripMenuItem"
        Me.ASSSSAStylesFontResizerToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ASSSSAStylesFontResizerToolStripMenuItem.Text = "ASS\SSA Styles Font Resizer"
        '
        'ToolStripDropDownButtonTools
        '
        Me.ToolStripDropDownButtonTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverwriteFilesToolStripMenuItem, Me.ToolStripSeparator6, Me.SearchSubfoldersToolStripMenuItem, Me.ToolStripSeparator4, Me.WhiteListfilesToolStripMenuItem, Me.ToolStripSeparator7, Me.SetOutputFolderToolStripMenuItem, Me.RememberOutputFolderToolStripMenuItem, Me.ToolStripSeparator8, Me.BrowseFolderDialogNewStyleToolStripMenuItem, Me.ToolStripSeparator12, Me.ResetSettingsToolStripMenuItem})
        Me.ToolStripDropDownButtonTools.Image = My.Resources.Resources.settings
        Me.ToolStripDropDownButtonTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonTools.Name = "ToolStripDropDownButtonTools"
        Me.ToolStripDropDownButtonTools.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonTools.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripDropDownButtonTools.Text = "Misc"
        '
        'OverwriteFilesToolStripMenuItem
        '
        Me.OverwriteFilesToolStripMenuItem.CheckOnClick = True
        Me.OverwriteFilesToolStripMenuItem.Image = My.Resources.Resources.replace
        Me.OverwriteFilesToolStripMenuItem.Name = "OverwriteFilesToolStripMenuItem"
        Me.OverwriteFilesToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.OverwriteFilesToolStripMenuItem.Text = "Overwrite Files"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(251, 6)
        '
        'SearchSubfoldersToolStripMenuItem
        '
        Me.SearchSubfoldersToolStripMenuItem.CheckOnClick = True
        Me.SearchSubfoldersToolStripMenuItem.Image = My.Resources.Resources.search
        Me.SearchSubfoldersToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SearchSubfoldersToolStripMenuItem.Name = "SearchSubfoldersToolStripMenuItem"
        Me.SearchSubfoldersToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.SearchSubfoldersToolStripMenuItem.Text = "Search Sub-folders"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(251, 6)
        '
        'WhiteListfilesToolStripMenuItem
        '
        Me.WhiteListfilesToolStripMenuItem.Image = My.Resources.Resources.list
        Me.WhiteListfilesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WhiteListfilesToolStripMenuItem.Name = "WhiteListfilesToolStripMenuItem"
        Me.WhiteListfilesToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.WhiteListfilesToolStripMenuItem.Text = "Edit White-list Files"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(251, 6)
        '
        'SetOutputFolderToolStripMenuItem
        '
        Me.SetOutputFolderToolStripMenuItem.Image = My.Resources.Resources.open
        Me.SetOutputFolderToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SetOutputFolderToolStripMenuItem.Name = "SetOutputFolderToolStripMenuItem"
        Me.SetOutputFolderToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.SetOutputFolderToolStripMenuItem.Text = "Set Output Folder"
        '
        'RememberOutputFolderToolStripMenuItem
        '
        Me.RememberOutputFolderToolStripMenuItem.CheckOnClick = True
        Me.RememberOutputFolderToolStripMenuItem.Image = My.Resources.Resources.remember
        Me.RememberOutputFolderToolStripMenuItem.Name = "RememberOutputFolderToolStripMenuItem"
        Me.RememberOutputFolderToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RememberOutputFolderToolStripMenuItem.Text = "Use and Remember Output Folder"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(251, 6)
        '
        'BrowseFolderDialogNewStyleToolStripMenuItem
        '
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.Checked = True
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.CheckOnClick = True
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.Image = My.Resources.Resources.folderbrowsedialog_newstyle
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.Name = "BrowseFolderDialogNewStyleToolStripMenuItem"
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.BrowseFolderDialogNewStyleToolStripMenuItem.Text = "New-Style Folder Browse Dialog"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(251, 6)
        '
        'ResetSettingsToolStripMenuItem
        '
        Me.ResetSettingsToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.ResetSettingsToolStripMenuItem.Name = "ResetSettingsToolStripMenuItem"
        Me.ResetSettingsToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ResetSettingsToolStripMenuItem.Text = "Reset Settings"
        '
        'ToolStripDropDownButtonFixes
        '
        Me.ToolStripDropDownButtonFixes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveUneededSpacesToolStripMenuItem, Me.RemoveEmptyLineBreaksToolStripMenuItem})
        Me.ToolStripDropDownButtonFixes.Image = My.Resources.Resources.fix
        Me.ToolStripDropDownButtonFixes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonFixes.Name = "ToolStripDropDownButtonFixes"
        Me.ToolStripDropDownButtonFixes.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonFixes.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripDropDownButtonFixes.Text = "Fixes"
        '
        'RemoveUneededSpacesToolStripMenuItem
        '
        Me.RemoveUneededSpacesToolStripMenuItem.CheckOnClick = True
        Me.RemoveUneededSpacesToolStripMenuItem.Image = CType(resources.GetObject("RemoveUneededSpacesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveUneededSpacesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveUneededSpacesToolStripMenuItem.Name = "RemoveUneededSpacesToolStripMenuItem"
        Me.RemoveUneededSpacesToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.RemoveUneededSpacesToolStripMenuItem.Text = "Remove Uneeded Spaces"
        '
        'RemoveEmptyLineBreaksToolStripMenuItem
        '
        Me.RemoveEmptyLineBreaksToolStripMenuItem.CheckOnClick = True
        Me.RemoveEmptyLineBreaksToolStripMenuItem.Image = CType(resources.GetObject("RemoveEmptyLineBreaksToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveEmptyLineBreaksToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoveEmptyLineBreaksToolStripMenuItem.Name = "RemoveEmptyLineBreaksToolStripMenuItem"
        Me.RemoveEmptyLineBreaksToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.RemoveEmptyLineBreaksToolStripMenuItem.Text = "Remove Empty Line Breaks"
        '
        'ToolStripDropDownButtonFontStyle
        '
        Me.ToolStripDropDownButtonFontStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditStyleToolStripMenuItem, Me.ApplyStyleToolStripMenuItem})
        Me.ToolStripDropDownButtonFontStyle.Image = My.Resources.Resources.font
        Me.ToolStripDropDownButtonFontStyle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonFontStyle.Name = "ToolStripDropDownButtonFontStyle"
        Me.ToolStripDropDownButtonFontStyle.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonFontStyle.Size = New System.Drawing.Size(66, 20)
        Me.ToolStripDropDownButtonFontStyle.Text = "Font"
        '
        'EditStyleToolStripMenuItem
        '
        Me.EditStyleToolStripMenuItem.Image = My.Resources.Resources.font_edit
        Me.EditStyleToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EditStyleToolStripMenuItem.Name = "EditStyleToolStripMenuItem"
        Me.EditStyleToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EditStyleToolStripMenuItem.Text = "Edit Style"
        '
        'ApplyStyleToolStripMenuItem
        '
        Me.ApplyStyleToolStripMenuItem.CheckOnClick = True
        Me.ApplyStyleToolStripMenuItem.Image = My.Resources.Resources.remember
        Me.ApplyStyleToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ApplyStyleToolStripMenuItem.Name = "ApplyStyleToolStripMenuItem"
        Me.ApplyStyleToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ApplyStyleToolStripMenuItem.Text = "Apply Style"
        '
        'ToolStripDropDownButtonHelp
        '
        Me.ToolStripDropDownButtonHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.LicenseToolStripMenuItem, Me.DonateToolStripMenuItem, Me.HomepageToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolStripDropDownButtonHelp.Image = My.Resources.Resources.tip
        Me.ToolStripDropDownButtonHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonHelp.Name = "ToolStripDropDownButtonHelp"
        Me.ToolStripDropDownButtonHelp.Padding = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me.ToolStripDropDownButtonHelp.Size = New System.Drawing.Size(67, 20)
        Me.ToolStripDropDownButtonHelp.Text = "Help"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Image = My.Resources.Resources.readme_icon
        Me.ReadmeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ReadmeToolStripMenuItem.Text = "Readme"
        '
        'LicenseToolStripMenuItem
        '
        Me.LicenseToolStripMenuItem.Image = My.Resources.Resources.txt
        Me.LicenseToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LicenseToolStripMenuItem.Name = "LicenseToolStripMenuItem"
        Me.LicenseToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.LicenseToolStripMenuItem.Text = "License"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Image = My.Resources.Resources.Unlock
        Me.DonateToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DonateToolStripMenuItem.Text = "Unlock"
        '
        'HomepageToolStripMenuItem
        '
        Me.HomepageToolStripMenuItem.Image = My.Resources.Resources.house
        Me.HomepageToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HomepageToolStripMenuItem.Name = "HomepageToolStripMenuItem"
        Me.HomepageToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.HomepageToolStripMenuItem.Text = "Homepage"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.iconv2_16x16
        Me.AboutToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripButtonDonate
        '
        Me.ToolStripButtonDonate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonDonate.Enabled = False
        Me.ToolStripButtonDonate.Image = My.Resources.Resources.Unlock
        Me.ToolStripButtonDonate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonDonate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDonate.Name = "ToolStripButtonDonate"
        Me.ToolStripButtonDonate.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripButtonDonate.Text = "Unlock"
        Me.ToolStripButtonDonate.Visible = False
        '
        'LabelFormat
        '
        Me.LabelFormat.AutoSize = True
        Me.LabelFormat.Location = New System.Drawing.Point(10, 40)
        Me.LabelFormat.Name = "LabelFormat"
        Me.LabelFormat.Size = New System.Drawing.Size(48, 13)
        Me.LabelFormat.TabIndex = 29
        Me.LabelFormat.Text = "Format :"
        '
        'ComboBoxFormat
        '
        Me.ComboBoxFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFormat.FormattingEnabled = True
        Me.ComboBoxFormat.Items.AddRange(New Object() {"ABCiView", "AQTitle", "ATSISS", "AdobeAfterEffectsft-MarkerExporter", "AdobeEncore", "AdobeEncore(line#/tabs/n)", "AdobeEncore(tabs)", "AdobeEncoreNTSC", "AdobeEncorew.line#", "AdvancedSubStationAlpha", "AvidCaption", "AvidDVD", "BelleNuitSubtitler", "Cappella", "CaptionAssistant", "Captionate", "CaptionateMS", "CaraokeXml", "Csv", "Csv2", "Csv3", "Csv4", "D-CinemaSMPTE2007", "D-CinemaSMPTE2010", "D-Cinemainterop", "DVDStudioPro", "DVDStudioProwithonespace", "DVDStudioProwithspace", "DVDSubtitle", "DVDSubtitleSystem", "DigiBeta", "EBUSTL", "EDL", "EEG708", "F4RichTextFormat", "F4Text", "F4Xml", "FABSubtitler", "FLVCoreCuePoints", "FilmEditxml", "FinalCutProTest2Xml", "FinalCutProTestXml", "FinalCutProXChapterMarker", "FinalCutProXXml", "FinalCutProXml", "FinalCutProXml1.3", "FinalCutProXml1.4", "FinalCutProXml1.4Text", "FinalCutXmlGap", "FlashXml", "Footage", "GPACTTXT", "Gremotsjson", "ImageLogicAutocaption", "JSON", "JSONType2", "JSONType3", "JSONType4", "JSONType5", "JSONType6", "JSONType7", "JSONType8", "JSONType9", "LRCLyrics", "MPlayer2", "MacSub", "MediaTransData", "MicroDVD", "MidwayInscriberCG-X", "NCITimedRollUpCaptions", "NetflixTimedText", "OpenDVT", "Oresme", "OresmeDocxdocument", "PE2", "PlainText", "PlainText-LineBreak", "PListCaptionxml", "PhoenixSubtitle", "PinnacleImpression", "QubeMasterProImport", "QuickTimetext", "RealTime", "RhozetHarmonic", "SAMI", "SAMIAVDicPlayer", "SAMIYouTube", "SAMImodern", "SMILTimesheet", "Scenarist", "ScenaristClosedCaptions", "ScenaristClosedCaptionsDropFrame", "SoftNicolonsub", "SoftNisub", "SonyDVDArchitect", "SonyDVDArchitectExplicitduration", "SonyDVDArchitectTabs", "SonyDVDArchitectline/dur/length", "SonyDVDArchitectline/duration", "SonyDVDArchitectw.line#", "SpruceSubtitleFile", "SpruceSubtitleWithSpace", "Structuredtitles", "SubRip", "SubStationAlpha", "SubUrbia", "SubViewer1.0", "SubViewer2.0", "SubtitleEditorProject", "SwiftInterchangeFileV2", "Swifttext", "Swifttextline#", "Swifttextline#+dur", "TEK", "TMPGEncAW5", "TMPGEncVME", "TMPlayer", "TimedText1.0", "TimedTextdraft2006-04", "TimedTextdraft2006-04CDATA", "TimedTextdraft2006-10", "TitleExchangePro", "Titra", "TmpegEncoderText", "TranscriberXml", "TranslationMemoryxml", "TurboTitler", "UTSubtitlexml", "UTX", "UTX(frames)", "Uleadsubtitleformat", "UniversalSubtitleFormat", "VocapiaSplit", "WebVTT", "WebVTTFilewith#", "XIF", "Xml", "Xml2", "YouTubeAnnotations", "YouTubeTranscript", "YouTubeTranscriptoneline", "YouTubesbv", "ZeroG", "iTunesTimedText"})
        Me.ComboBoxFormat.Location = New System.Drawing.Point(12, 58)
        Me.ComboBoxFormat.Name = "ComboBoxFormat"
        Me.ComboBoxFormat.Size = New System.Drawing.Size(180, 21)
        Me.ComboBoxFormat.TabIndex = 30
        '
        'ComboBoxEncoding
        '
        Me.ComboBoxEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEncoding.FormattingEnabled = True
        Me.ComboBoxEncoding.Items.AddRange(New Object() {""})
        Me.ComboBoxEncoding.Location = New System.Drawing.Point(199, 58)
        Me.ComboBoxEncoding.Name = "ComboBoxEncoding"
        Me.ComboBoxEncoding.Size = New System.Drawing.Size(180, 21)
        Me.ComboBoxEncoding.TabIndex = 32
        '
        'LabelEncoding
        '
        Me.LabelEncoding.AutoSize = True
        Me.LabelEncoding.Location = New System.Drawing.Point(197, 40)
        Me.LabelEncoding.Name = "LabelEncoding"
        Me.LabelEncoding.Size = New System.Drawing.Size(57, 13)
        Me.LabelEncoding.TabIndex = 31
        Me.LabelEncoding.Text = "Encoding :"
        '
        'ComboBoxInputFPS
        '
        Me.ComboBoxInputFPS.FormattingEnabled = True
        Me.ComboBoxInputFPS.Items.AddRange(New Object() {"", "10", "12", "15", "20", "23.976", "24", "25", "29.97", "30", "60"})
        Me.ComboBoxInputFPS.Location = New System.Drawing.Point(386, 58)
        Me.ComboBoxInputFPS.Name = "ComboBoxInputFPS"
        Me.ComboBoxInputFPS.Size = New System.Drawing.Size(60, 21)
        Me.ComboBoxInputFPS.TabIndex = 34
        '
        'LabelInputFPS
        '
        Me.LabelInputFPS.AutoSize = True
        Me.LabelInputFPS.Location = New System.Drawing.Point(384, 40)
        Me.LabelInputFPS.Name = "LabelInputFPS"
        Me.LabelInputFPS.Size = New System.Drawing.Size(57, 13)
        Me.LabelInputFPS.TabIndex = 33
        Me.LabelInputFPS.Text = "FPS from :"
        '
        'ComboBoxOutputFPS
        '
        Me.ComboBoxOutputFPS.FormattingEnabled = True
        Me.ComboBoxOutputFPS.Items.AddRange(New Object() {"", "10", "12", "15", "20", "23.976", "24", "25", "29.97", "30", "60"})
        Me.ComboBoxOutputFPS.Location = New System.Drawing.Point(452, 58)
        Me.ComboBoxOutputFPS.Name = "ComboBoxOutputFPS"
        Me.ComboBoxOutputFPS.Size = New System.Drawing.Size(60, 21)
        Me.ComboBoxOutputFPS.TabIndex = 36
        '
        'LabelOutputFPS
        '
        Me.LabelOutputFPS.AutoSize = True
        Me.LabelOutputFPS.Location = New System.Drawing.Point(450, 40)
        Me.LabelOutputFPS.Name = "LabelOutputFPS"
        Me.LabelOutputFPS.Size = New System.Drawing.Size(45, 13)
        Me.LabelOutputFPS.TabIndex = 35
        Me.LabelOutputFPS.Text = "FPS to :"
        '
        'ListViewFiles
        '
        Me.ListViewFiles.AllowDrop = True
        Me.ListViewFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ListViewFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ColumnFiles, Me._ColumnStatus})
        Me.ListViewFiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewFiles.ForeColor = System.Drawing.Color.Black
        Me.ListViewFiles.FullRowSelect = True
        Me.ListViewFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewFiles.HideSelection = False
        Me.ListViewFiles.LabelWrap = False
        Me.ListViewFiles.LargeImageList = Me.ImageListIcons
        Me.ListViewFiles.Location = New System.Drawing.Point(12, 88)
        Me.ListViewFiles.Name = "ListViewFiles"
        Me.ListViewFiles.Size = New System.Drawing.Size(885, 341)
        Me.ListViewFiles.SmallImageList = Me.ImageListIcons
        Me.ListViewFiles.TabIndex = 37
        Me.ListViewFiles.UseCompatibleStateImageBehavior = False
        Me.ListViewFiles.View = System.Windows.Forms.View.Details
        '
        '_ColumnFiles
        '
        Me._ColumnFiles.Text = "Files"
        Me._ColumnFiles.Width = 650
        '
        '_ColumnStatus
        '
        Me._ColumnStatus.Text = "Status"
        Me._ColumnStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ColumnStatus.Width = 180
        '
        'ImageListIcons
        '
        Me.ImageListIcons.ImageStream = CType(resources.GetObject("ImageListIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListIcons.Images.SetKeyName(0, "empty_16x16.png")
        '
        'LabelAdjustTime
        '
        Me.LabelAdjustTime.AutoSize = True
        Me.LabelAdjustTime.Location = New System.Drawing.Point(517, 39)
        Me.LabelAdjustTime.Name = "LabelAdjustTime"
        Me.LabelAdjustTime.Size = New System.Drawing.Size(187, 13)
        Me.LabelAdjustTime.TabIndex = 39
        Me.LabelAdjustTime.Text = "Adjust Time ( Show Earlier or Later ) :"
        '
        'ComboBoxAdjustTime
        '
        Me.ComboBoxAdjustTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdjustTime.FormattingEnabled = True
        Me.ComboBoxAdjustTime.Items.AddRange(New Object() {"", "Show Earlier", "Show Later"})
        Me.ComboBoxAdjustTime.Location = New System.Drawing.Point(619, 58)
        Me.ComboBoxAdjustTime.Name = "ComboBoxAdjustTime"
        Me.ComboBoxAdjustTime.Size = New System.Drawing.Size(84, 21)
        Me.ComboBoxAdjustTime.TabIndex = 44
        '
        'BackgroundWorkerConvert
        '
        Me.BackgroundWorkerConvert.WorkerReportsProgress = True
        Me.BackgroundWorkerConvert.WorkerSupportsCancellation = True
        '
        'ButtonConvert
        '
        Me.ButtonConvert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConvert.Enabled = False
        Me.ButtonConvert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConvert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonConvert.Image = My.Resources.Resources.convert_14x14
        Me.ButtonConvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonConvert.Location = New System.Drawing.Point(709, 57)
        Me.ButtonConvert.Name = "ButtonConvert"
        Me.ButtonConvert.Size = New System.Drawing.Size(188, 23)
        Me.ButtonConvert.TabIndex = 0
        Me.ButtonConvert.Text = "Convert"
        Me.ButtonConvert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonConvert.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ButtonConvert.UseVisualStyleBackColor = True
        '
        'ContextMenuStripMenus
        '
        Me.ContextMenuStripMenus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrowseSelectedToolStripMenuItem1, Me.ToolStripSeparator9, Me.RemoveSelectedToolStripMenuItem1, Me.ToolStripSeparator10, Me.ResetStatusToolStripMenuItem, Me.ToolStripSeparator11, Me.ClearAllToolStripMenuItem})
        Me.ContextMenuStripMenus.Name = "ContextMenuStripMenus"
        Me.ContextMenuStripMenus.Size = New System.Drawing.Size(165, 110)
        '
        'BrowseSelectedToolStripMenuItem1
        '
        Me.BrowseSelectedToolStripMenuItem1.Image = My.Resources.Resources.browse
        Me.BrowseSelectedToolStripMenuItem1.Name = "BrowseSelectedToolStripMenuItem1"
        Me.BrowseSelectedToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.BrowseSelectedToolStripMenuItem1.Text = "Browse Selected"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(161, 6)
        '
        'RemoveSelectedToolStripMenuItem1
        '
        Me.RemoveSelectedToolStripMenuItem1.Image = My.Resources.Resources.clear
        Me.RemoveSelectedToolStripMenuItem1.Name = "RemoveSelectedToolStripMenuItem1"
        Me.RemoveSelectedToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.RemoveSelectedToolStripMenuItem1.Text = "Remove Selected"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(161, 6)
        '
        'ResetStatusToolStripMenuItem
        '
        Me.ResetStatusToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.ResetStatusToolStripMenuItem.Name = "ResetStatusToolStripMenuItem"
        Me.ResetStatusToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ResetStatusToolStripMenuItem.Text = "Reset All Status"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(161, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Image = My.Resources.Resources.clear1
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'BackgroundWorkerAddFiles
        '
        Me.BackgroundWorkerAddFiles.WorkerReportsProgress = True
        Me.BackgroundWorkerAddFiles.WorkerSupportsCancellation = True
        '
        'ToolTipInfo
        '
        Me.ToolTipInfo.AutoPopDelay = 5000
        Me.ToolTipInfo.InitialDelay = 50
        Me.ToolTipInfo.ReshowDelay = 100
        '
        'TimeUpDownAdjustTime
        '
        Me.TimeUpDownAdjustTime.AutoSize = True
        Me.TimeUpDownAdjustTime.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TimeUpDownAdjustTime.Location = New System.Drawing.Point(517, 57)
        Me.TimeUpDownAdjustTime.Name = "TimeUpDownAdjustTime"
        Me.TimeUpDownAdjustTime.Size = New System.Drawing.Size(96, 24)
        Me.TimeUpDownAdjustTime.TabIndex = 38
        TimeCode1.Hours = 99
        TimeCode1.Milliseconds = 999
        TimeCode1.Minutes = 59
        TimeCode1.Seconds = 59
        TimeCode1.TimeSpan = System.TimeSpan.Parse("4.03:59:59.9990000")
        TimeCode1.TotalMilliseconds = 359999999.0R
        TimeCode1.TotalSeconds = 359999.999R
        Me.TimeUpDownAdjustTime.TimeCode = TimeCode1
        Me.TimeUpDownAdjustTime.UseVideoOffset = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(909, 486)
        Me.Controls.Add(Me.ComboBoxAdjustTime)
        Me.Controls.Add(Me.LabelAdjustTime)
        Me.Controls.Add(Me.TimeUpDownAdjustTime)
        Me.Controls.Add(Me.ListViewFiles)
        Me.Controls.Add(Me.ComboBoxOutputFPS)
        Me.Controls.Add(Me.LabelOutputFPS)
        Me.Controls.Add(Me.ComboBoxInputFPS)
        Me.Controls.Add(Me.LabelInputFPS)
        Me.Controls.Add(Me.ComboBoxEncoding)
        Me.Controls.Add(Me.LabelEncoding)
        Me.Controls.Add(Me.ComboBoxFormat)
        Me.Controls.Add(Me.LabelFormat)
        Me.Controls.Add(Me.ToolStripInfo)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.ButtonConvert)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(925, 525)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Subtitles Converter v2.1 - Limited Version"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ToolStripInfo.ResumeLayout(False)
        Me.ToolStripInfo.PerformLayout()
        Me.ContextMenuStripMenus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
