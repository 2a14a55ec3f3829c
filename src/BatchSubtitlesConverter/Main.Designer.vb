Namespace BatchSubtitlesConverter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.B_Convert = New System.Windows.Forms.Button()
        Me.T_Status = New System.Windows.Forms.TextBox()
        Me.toolStripMainMenu = New System.Windows.Forms.ToolStrip()
        Me.L_File = New System.Windows.Forms.ToolStripDropDownButton()
        Me.L_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_AddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.L_IncludeSubfolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_OutputFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.L_CleanOutputFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Overwrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Readme = New System.Windows.Forms.ToolStripMenuItem()
        Me.L_License = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Format = New System.Windows.Forms.ToolStripLabel()
        Me.C_Format = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_Encoding = New System.Windows.Forms.ToolStripLabel()
        Me.C_Encoding = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.L_FPS = New System.Windows.Forms.ToolStripLabel()
        Me.C_FromFPS = New System.Windows.Forms.ToolStripComboBox()
        Me.B_Fonts = New System.Windows.Forms.ToolStripButton()
        Me.C_ToFPS = New System.Windows.Forms.ToolStripComboBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker_Convert = New System.ComponentModel.BackgroundWorker()
        Me.ListView_Files = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer_FadeIn = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Animate = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Color = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_site = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker_ADDFiles = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip_Infos = New System.Windows.Forms.ToolTip(Me.components)
        Me.L_Support = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFileLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMainMenu.SuspendLayout()
        CType(Me.PictureBox_site, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'B_Convert
        '
        Me.B_Convert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Convert.Location = New System.Drawing.Point(553, 274)
        Me.B_Convert.Name = "B_Convert"
        Me.B_Convert.Size = New System.Drawing.Size(127, 23)
        Me.B_Convert.TabIndex = 1
        Me.B_Convert.Text = "Convert"
        Me.B_Convert.UseVisualStyleBackColor = True
        '
        'T_Status
        '
        Me.T_Status.BackColor = System.Drawing.Color.White
        Me.T_Status.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.T_Status.Enabled = False
        Me.T_Status.ForeColor = System.Drawing.Color.Black
        Me.T_Status.Location = New System.Drawing.Point(0, 306)
        Me.T_Status.Name = "T_Status"
        Me.T_Status.Size = New System.Drawing.Size(719, 20)
        Me.T_Status.TabIndex = 9
        Me.T_Status.Text = "..."
        Me.T_Status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'toolStripMainMenu
        '
        Me.toolStripMainMenu.BackColor = System.Drawing.Color.White
        Me.toolStripMainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStripMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.L_File, Me.ToolStripSeparator1, Me.L_Format, Me.C_Format, Me.ToolStripSeparator2, Me.L_Encoding, Me.C_Encoding, Me.ToolStripSeparator3, Me.L_FPS, Me.C_FromFPS, Me.B_Fonts, Me.C_ToFPS})
        Me.toolStripMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.toolStripMainMenu.Name = "toolStripMainMenu"
        Me.toolStripMainMenu.Padding = New System.Windows.Forms.Padding(5, 8, 1, 10)
        Me.toolStripMainMenu.ShowItemToolTips = False
        Me.toolStripMainMenu.Size = New System.Drawing.Size(719, 41)
        Me.toolStripMainMenu.TabIndex = 10
        Me.toolStripMainMenu.Text = "ToolStrip1"
        '
        'L_File
        '
        Me.L_File.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.L_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.L_New, Me.ToolStripSeparator9, Me.L_AddFiles, Me.L_IncludeSubfolders, Me.ToolStripSeparator8, Me.L_OutputFolder, Me.L_CleanOutputFolder, Me.ToolStripSeparator7, Me.L_Overwrite, Me.ToolStripSeparator12, Me.L_Readme, Me.L_License, Me.ToolStripSeparator6, Me.L_Donate, Me.ToolStripSeparator5, Me.L_About, Me.ToolStripSeparator4, Me.L_Close})
        Me.L_File.Image = CType(resources.GetObject("L_File.Image"), System.Drawing.Image)
        Me.L_File.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.L_File.Name = "L_File"
        Me.L_File.Size = New System.Drawing.Size(38, 20)
        Me.L_File.Text = "File"
        '
        'L_New
        '
        Me.L_New.Name = "L_New"
        Me.L_New.Size = New System.Drawing.Size(176, 22)
        Me.L_New.Text = "New"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(173, 6)
        '
        'L_AddFiles
        '
        Me.L_AddFiles.Name = "L_AddFiles"
        Me.L_AddFiles.Size = New System.Drawing.Size(176, 22)
        Me.L_AddFiles.Text = "Add files"
        '
        'L_IncludeSubfolders
        '
        Me.L_IncludeSubfolders.CheckOnClick = True
        Me.L_IncludeSubfolders.Name = "L_IncludeSubfolders"
        Me.L_IncludeSubfolders.Size = New System.Drawing.Size(176, 22)
        Me.L_IncludeSubfolders.Text = "Search Sub-folders"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(173, 6)
        '
        'L_OutputFolder
        '
        Me.L_OutputFolder.Name = "L_OutputFolder"
        Me.L_OutputFolder.Size = New System.Drawing.Size(176, 22)
        Me.L_OutputFolder.Text = "Set Output folder"
        '
        'L_CleanOutputFolder
        '
        Me.L_CleanOutputFolder.Enabled = False
        Me.L_CleanOutputFolder.Name = "L_CleanOutputFolder"
        Me.L_CleanOutputFolder.Size = New System.Drawing.Size(176, 22)
        Me.L_CleanOutputFolder.Text = "Clear Output folder"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(173, 6)
        '
        'L_Overwrite
        '
        Me.L_Overwrite.CheckOnClick = True
        Me.L_Overwrite.Name = "L_Overwrite"
        Me.L_Overwrite.Size = New System.Drawing.Size(176, 22)
        Me.L_Overwrite.Text = "Overwrite Subs"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(173, 6)
        '
        'L_Readme
        '
        Me.L_Readme.Name = "L_Readme"
        Me.L_Readme.Size = New System.Drawing.Size(176, 22)
        Me.L_Readme.Text = "Readme"
        '
        'L_License
        '
        Me.L_License.Name = "L_License"
        Me.L_License.Size = New System.Drawing.Size(176, 22)
        Me.L_License.Text = "License"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(173, 6)
        '
        'L_Donate
        '
        Me.L_Donate.Name = "L_Donate"
        Me.L_Donate.Size = New System.Drawing.Size(176, 22)
        Me.L_Donate.Text = "Donate"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(173, 6)
        '
        'L_About
        '
        Me.L_About.Name = "L_About"
        Me.L_About.Size = New System.Drawing.Size(176, 22)
        Me.L_About.Text = "About"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(173, 6)
        '
        'L_Close
        '
        Me.L_Close.Name = "L_Close"
        Me.L_Close.Size = New System.Drawing.Size(176, 22)
        Me.L_Close.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'L_Format
        '
        Me.L_Format.Name = "L_Format"
        Me.L_Format.Size = New System.Drawing.Size(45, 20)
        Me.L_Format.Text = "Format"
        '
        'C_Format
        '
        Me.C_Format.BackColor = System.Drawing.Color.White
        Me.C_Format.DropDownHeight = 200
        Me.C_Format.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Format.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.C_Format.ForeColor = System.Drawing.Color.Black
        Me.C_Format.IntegralHeight = False
        Me.C_Format.Items.AddRange(New Object() {"ABC iView (*.xml)", "AQTitle (*.aqt)", "ATS ISS (*.ats)", "Adobe After Effects ft-MarkerExporter (*.xml)", "Adobe Encore (*.txt)", "Adobe Encore (line#/tabs/n) (*.txt)", "Adobe Encore (tabs) (*.txt)", "Adobe Encore NTSC (*.txt)", "Adobe Encore w. line# (*.txt)", "Advanced Sub Station Alpha (*.ass)", "Avid Caption (*.txt)", "Avid DVD (*.txt)", "Belle Nuit Subtitler (*.stp)", "Caption Assistant (*.cac)", "Captionate (*.xml)", "Captionate MS (*.xml)", "Caraoke Xml (*.crk)", "Csv (*.csv)", "Csv2 (*.csv)", "D-Cinema SMPTE (*.xml)", "D-Cinema interop (*.xml)", "DVD Studio Pro (*.STL)", "DVD Studio Pro with space (*.STL)", "DVD Subtitle System (*.txt)", "DVDSubtitle (*.sub)", "DigiBeta (*.txt)", "EEG 708 (*.xml)", "F4 Rich Text Format (*.rtf)", "F4 Text (*.txt)", "F4 Xml (*.xml)", "FAB Subtitler (*.txt)", "Final Cut Pro Test Xml (*.xml)", "Final Cut Pro Test2 Xml (*.xml)", "Final Cut Pro X Xml (*.fcpxml)", "Final Cut Pro Xml (*.xml)", "Final Cut Xml Gap (*.fcpxml)", "Flash Xml (*.xml)", "Footage (*.txt)", "GPAC TTXT (*.ttxt)", "Image Logic Autocaption (*.rtf)", "JSON (*.json)", "JSON Type 2 (*.json)", "JSON Type 3 (*.json)", "JSON Type 4 (*.json)", "LRC Lyrics (*.lrc)", "MPlayer2 (*.mpl)", "MicroDVD (*.sub)", "Midway Inscriber CG-X (*.txt)", "OpenDVT (*.xml)", "Oresme (*.txt)", "PE2 (*.txt)", "PList Caption xml (*.caption)", "Pinnacle Impression (*.txt)", "QubeMasterPro Import (*.txt)", "QuickTime text (*.txt)", "RealTime (*.rt)", "Rhozet Harmonic (*.xml)", "SAMI (*.smi)", "SAMI modern (*.smi)", "SMIL Timesheet (*.html)", "Scenarist (*.txt)", "Scenarist Closed Captions (*.scc)", "SoftNi sub (*.sub)", "Sony DVDArchitect (*.sub)", "Sony DVDArchitect Explicit duration (*.sub)", "Sony DVDArchitect Tabs (*.sub)", "Sony DVDArchitect line/duration (*.txt)", "Sony DVDArchitect w. line# (*.sub)", "Spruce Subtitle File (*.stl)", "Spruce Subtitle With Space (*.stl)", "Structured titles (*.txt)", "Sub Station Alpha (*.ssa)", "SubRip (*.srt)", "SubViewer 1.0 (*.sub)", "SubViewer 2.0 (*.sub)", "Subtitle Editor Project (*.xml)", "Swift Interchange File V2 (*.sif)", "Swift text (*.txt)", "Swift text line# (*.txt)", "TEK (*.tek)", "TMPGEnc AW5 (*.xsubtitle)", "TMPGEnc VME (*.xsubtitle)", "TMPlayer (*.txt)", "Timed Text 1.0 (*.xml)", "Timed Text draft 2006-04 (*.xml)", "Timed Text draft 2006-10 (*.xml)", "TitleExchange Pro (*.txt)", "Titra (*.txt)", "Tmpeg Encoder Text (*.subtitle)", "Transcriber Xml (*.trs)", "Translation Memory xml (*.tmx)", "TurboTitler (*.tts)", "UT Subtitle xml (*.xml)", "UTX (*.utx)", "UTX (frames) (*.utx)", "Ulead subtitle format (*.txt)", "Universal Subtitle Format (*.usf)", "Vocapia Split (*.xml)", "WebVTT (*.vtt)", "WebVTT File with# (*.vtt)", "Xml (*.xml)", "YouTube Annotations (*.xml)", "YouTube Transcript (*.txt)", "Youtube sbv (*.sbv)", "Zero G (*.zeg)", "iTunes Timed Text (*.itt)", "Unknown 1 (*.txt)", "Unknown 2 (*.txt)", "Unknown 3 (*.txt)", "Unknown 4 (*.sub)", "Unknown 5 (*.xml)", "Unknown 6 (*.titl)", "Unknown 7 (*.txt)", "Unknown 8 (*.txt)", "Unknown 9 (*.html)", "Unknown 10 (*.txt)", "Unknown 11 (*.sub)", "Unknown 12 (*.txt)", "Unknown 13 (*.xml)", "Unknown 14 (*.xml)", "Unknown 15 (*.xml)", "Unknown 16 (*.cip)", "Unknown 17 (*.txt)", "Unknown 18 (*.txt)", "Unknown 19 (*.xml)", "Unknown 20 (*.C)", "Unknown 21 (*.rtf)", "Unknown 22 (*.txt)", "Unknown 23 (*.rtf)", "Unknown 24 (*.rtf)", "Unknown 25 (*.sub)", "Unknown 26 (*.txt)", "Unknown 27 (*.txt)", "Unknown 28 (*.xml)", "Unknown 29 (*.txt)", "Unknown 30 (*.asc)", "Unknown 31 (*.txt)", "Unknown 32 (*.txt)", "Unknown 33 (*.txt)", "Unknown 34 (*.txt)", "Unknown 35 (*.txt)", "Unknown 36 (*.txt)", "Unknown 37 (*.rtf)", "Unknown 38 (*.txt)", "Unknown 39 (*.rtf)", "Unknown 40 (*.txt)", "Unknown 41 (*.txt)", "Unknown 42 (*.txt)", "Unknown 43 (*.xml)", "Unknown 44 (*.txt)", "Unknown 45 (*.rtf)", "Unknown 46 (*.pst)", "Unknown 47 (*.txt)", "Unknown 48 (*.txt)", "Unknown 49 (*.txt)", "Unknown 50 (*.txt)", "Unknown 51 (*.txt)", "Unknown 52 (*.txt)", "Unknown 53 (*.txt)", "Unknown 54 (*.txt)", "Unknown 55 (*.rtf)", "Unknown 56 (*.txt)", "Unknown 57 (*.txt)", "Unknown 58 (*.rtf)", "Unknown 59 (*.txt)", "Unknown 60 (*.txt)", "Unknown 61 (*.txt)", "Unknown 62 (*.txt)", "Unknown 63 (*.txt)", "Unknown 64 (*.txt)", "Unknown 65 (*.txt)", "Unknown 66 (*.txt)", "Unknown 67 (*.xml)"})
        Me.C_Format.Name = "C_Format"
        Me.C_Format.Size = New System.Drawing.Size(210, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'L_Encoding
        '
        Me.L_Encoding.Name = "L_Encoding"
        Me.L_Encoding.Size = New System.Drawing.Size(57, 20)
        Me.L_Encoding.Text = "Encoding"
        '
        'C_Encoding
        '
        Me.C_Encoding.BackColor = System.Drawing.Color.White
        Me.C_Encoding.DropDownHeight = 200
        Me.C_Encoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C_Encoding.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.C_Encoding.ForeColor = System.Drawing.Color.Black
        Me.C_Encoding.IntegralHeight = False
        Me.C_Encoding.Items.AddRange(New Object() {"", "IBM037", "IBM437", "IBM500", "ASMO-708", "DOS-720", "ibm737", "ibm775", "ibm850", "ibm852", "IBM855", "ibm857", "IBM00858", "IBM860", "ibm861", "DOS-862", "IBM863", "IBM864", "IBM865", "cp866", "ibm869", "IBM870", "windows-874", "cp875", "shift_jis", "gb2312", "ks_c_5601-1987", "big5", "IBM1026", "IBM01047", "IBM01140", "IBM01141", "IBM01142", "IBM01143", "IBM01144", "IBM01145", "IBM01146", "IBM01147", "IBM01148", "IBM01149", "utf-16", "unicodeFFFE", "windows-1250", "windows-1251", "Windows-1252", "windows-1253", "windows-1254", "windows-1255", "windows-1256", "windows-1257", "windows-1258", "Johab", "macintosh", "x-mac-japanese", "x-mac-chinesetrad", "x-mac-korean", "x-mac-arabic", "x-mac-hebrew", "x-mac-greek", "x-mac-cyrillic", "x-mac-chinesesimp", "x-mac-romanian", "x-mac-ukrainian", "x-mac-thai", "x-mac-ce", "x-mac-icelandic", "x-mac-turkish", "x-mac-croatian", "utf-32", "utf-32BE", "x-Chinese-CNS", "x-cp20001", "x-Chinese-Eten", "x-cp20003", "x-cp20004", "x-cp20005", "x-IA5", "x-IA5-German", "x-IA5-Swedish", "x-IA5-Norwegian", "us-ascii", "x-cp20261", "x-cp20269", "IBM273", "IBM277", "IBM278", "IBM280", "IBM284", "IBM285", "IBM290", "IBM297", "IBM420", "IBM423", "IBM424", "x-EBCDIC-KoreanExtended", "IBM-Thai", "koi8-r", "IBM871", "IBM880", "IBM905", "IBM00924", "EUC-JP", "x-cp20936", "x-cp20949", "cp1025", "koi8-u", "iso-8859-1", "iso-8859-2", "iso-8859-3", "iso-8859-4", "iso-8859-5", "iso-8859-6", "iso-8859-7", "iso-8859-8", "iso-8859-9", "iso-8859-13", "iso-8859-15", "x-Europa", "iso-8859-8-i", "iso-2022-jp", "csISO2022JP", "iso-2022-jp", "iso-2022-kr", "x-cp50227", "euc-jp", "EUC-CN", "euc-kr", "hz-gb-2312", "GB18030", "x-iscii-de", "x-iscii-be", "x-iscii-ta", "x-iscii-te", "x-iscii-as", "x-iscii-or", "x-iscii-ka", "x-iscii-ma", "x-iscii-gu", "x-iscii-pa", "utf-7 - Unicode", "utf-8 - Unicode"})
        Me.C_Encoding.Name = "C_Encoding"
        Me.C_Encoding.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'L_FPS
        '
        Me.L_FPS.Name = "L_FPS"
        Me.L_FPS.Size = New System.Drawing.Size(26, 20)
        Me.L_FPS.Text = "FPS"
        '
        'C_FromFPS
        '
        Me.C_FromFPS.BackColor = System.Drawing.Color.White
        Me.C_FromFPS.DropDownHeight = 200
        Me.C_FromFPS.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.C_FromFPS.ForeColor = System.Drawing.Color.Black
        Me.C_FromFPS.IntegralHeight = False
        Me.C_FromFPS.Items.AddRange(New Object() {"", "10", "12", "15", "20", "23.976", "24", "25", "29.97", "30", "60"})
        Me.C_FromFPS.Name = "C_FromFPS"
        Me.C_FromFPS.Size = New System.Drawing.Size(75, 23)
        '
        'B_Fonts
        '
        Me.B_Fonts.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.B_Fonts.CheckOnClick = True
        Me.B_Fonts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.B_Fonts.Image = CType(resources.GetObject("B_Fonts.Image"), System.Drawing.Image)
        Me.B_Fonts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.B_Fonts.Margin = New System.Windows.Forms.Padding(0, 1, 8, 2)
        Me.B_Fonts.Name = "B_Fonts"
        Me.B_Fonts.Size = New System.Drawing.Size(23, 20)
        '
        'C_ToFPS
        '
        Me.C_ToFPS.BackColor = System.Drawing.Color.White
        Me.C_ToFPS.DropDownHeight = 200
        Me.C_ToFPS.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.C_ToFPS.ForeColor = System.Drawing.Color.Black
        Me.C_ToFPS.IntegralHeight = False
        Me.C_ToFPS.Items.AddRange(New Object() {"", "10", "12", "15", "20", "23.976", "24", "25", "29.97", "30", "60"})
        Me.C_ToFPS.Name = "C_ToFPS"
        Me.C_ToFPS.Size = New System.Drawing.Size(75, 23)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 276)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(535, 19)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 11
        Me.ProgressBar1.Visible = False
        '
        'BackgroundWorker_Convert
        '
        Me.BackgroundWorker_Convert.WorkerReportsProgress = True
        Me.BackgroundWorker_Convert.WorkerSupportsCancellation = True
        '
        'ListView_Files
        '
        Me.ListView_Files.AllowDrop = True
        Me.ListView_Files.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Files.BackgroundImageTiled = True
        Me.ListView_Files.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_Files.ForeColor = System.Drawing.Color.Black
        Me.ListView_Files.FullRowSelect = True
        Me.ListView_Files.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_Files.HideSelection = False
        Me.ListView_Files.LargeImageList = Me.ImageList_Icons
        Me.ListView_Files.Location = New System.Drawing.Point(12, 52)
        Me.ListView_Files.Name = "ListView_Files"
        Me.ListView_Files.ShowItemToolTips = True
        Me.ListView_Files.Size = New System.Drawing.Size(667, 215)
        Me.ListView_Files.SmallImageList = Me.ImageList_Icons
        Me.ListView_Files.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Files.TabIndex = 12
        Me.ListView_Files.UseCompatibleStateImageBehavior = False
        Me.ListView_Files.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File Name"
        Me.ColumnHeader1.Width = 478
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Result"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 158
        '
        'ImageList_Icons
        '
        Me.ImageList_Icons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Icons.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_Icons.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer_FadeIn
        '
        Me.Timer_FadeIn.Interval = 4
        '
        'Timer_Animate
        '
        Me.Timer_Animate.Interval = 10
        '
        'PictureBox_site
        '
        Me.PictureBox_site.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_site.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureBox_site.Image = CType(resources.GetObject("PictureBox_site.Image"), System.Drawing.Image)
        Me.PictureBox_site.Location = New System.Drawing.Point(687, 60)
        Me.PictureBox_site.Name = "PictureBox_site"
        Me.PictureBox_site.Size = New System.Drawing.Size(21, 222)
        Me.PictureBox_site.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_site.TabIndex = 13
        Me.PictureBox_site.TabStop = False
        '
        'BackgroundWorker_ADDFiles
        '
        Me.BackgroundWorker_ADDFiles.WorkerReportsProgress = True
        Me.BackgroundWorker_ADDFiles.WorkerSupportsCancellation = True
        '
        'ToolTip_Infos
        '
        Me.ToolTip_Infos.AutoPopDelay = 5000
        Me.ToolTip_Infos.InitialDelay = 50
        Me.ToolTip_Infos.ReshowDelay = 100
        Me.ToolTip_Infos.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'L_Support
        '
        Me.L_Support.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.L_Support.AutoEllipsis = True
        Me.L_Support.BackColor = System.Drawing.Color.Transparent
        Me.L_Support.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_Support.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Support.Location = New System.Drawing.Point(12, 279)
        Me.L_Support.Name = "L_Support"
        Me.L_Support.Size = New System.Drawing.Size(250, 18)
        Me.L_Support.TabIndex = 14
        Me.L_Support.Text = "Click here to Support EVNEFEN Softwares!"
        Me.L_Support.UseMnemonic = False
        '
        'ContextMenuStrip_Menu
        '
        Me.ContextMenuStrip_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileLocationToolStripMenuItem, Me.ToolStripSeparator10, Me.RemoveFromListToolStripMenuItem, Me.ToolStripSeparator11, Me.ClearListToolStripMenuItem})
        Me.ContextMenuStrip_Menu.Name = "ContextMenuStrip_Menu"
        Me.ContextMenuStrip_Menu.Size = New System.Drawing.Size(165, 82)
        '
        'OpenFileLocationToolStripMenuItem
        '
        Me.OpenFileLocationToolStripMenuItem.Image = CType(resources.GetObject("OpenFileLocationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenFileLocationToolStripMenuItem.Name = "OpenFileLocationToolStripMenuItem"
        Me.OpenFileLocationToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.OpenFileLocationToolStripMenuItem.Text = "Open Location"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(161, 6)
        '
        'RemoveFromListToolStripMenuItem
        '
        Me.RemoveFromListToolStripMenuItem.Image = CType(resources.GetObject("RemoveFromListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveFromListToolStripMenuItem.Name = "RemoveFromListToolStripMenuItem"
        Me.RemoveFromListToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.RemoveFromListToolStripMenuItem.Text = "Remove Selected"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(161, 6)
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Image = CType(resources.GetObject("ClearListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ClearListToolStripMenuItem.Text = "Clear List"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(719, 326)
        Me.Controls.Add(Me.PictureBox_site)
        Me.Controls.Add(Me.ListView_Files)
        Me.Controls.Add(Me.T_Status)
        Me.Controls.Add(Me.toolStripMainMenu)
        Me.Controls.Add(Me.B_Convert)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.L_Support)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(735, 365)
        Me.Name = "Main"
        Me.Opacity = 0.01R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Subtitles Converter v1.21 "
        Me.toolStripMainMenu.ResumeLayout(False)
        Me.toolStripMainMenu.PerformLayout()
        CType(Me.PictureBox_site, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents B_Convert As System.Windows.Forms.Button
    Friend WithEvents T_Status As System.Windows.Forms.TextBox
    Friend WithEvents toolStripMainMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents L_File As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents L_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents L_AddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents L_OutputFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents L_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents L_Format As System.Windows.Forms.ToolStripLabel
    Friend WithEvents C_Format As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents L_Encoding As System.Windows.Forms.ToolStripLabel
    Friend WithEvents C_Encoding As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents L_FPS As System.Windows.Forms.ToolStripLabel
    Friend WithEvents C_FromFPS As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents L_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents L_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents BackgroundWorker_Convert As System.ComponentModel.BackgroundWorker
    Friend WithEvents ListView_Files As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer_FadeIn As System.Windows.Forms.Timer
    Friend WithEvents Timer_Animate As System.Windows.Forms.Timer
    Friend WithEvents PictureBox_site As System.Windows.Forms.PictureBox
    Friend WithEvents L_CleanOutputFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_Icons As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Color As System.Windows.Forms.Timer
    Friend WithEvents L_Readme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents L_License As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorker_ADDFiles As System.ComponentModel.BackgroundWorker
    Friend WithEvents L_IncludeSubfolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip_Infos As System.Windows.Forms.ToolTip
    Friend WithEvents L_Support As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenFileLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents B_Fonts As System.Windows.Forms.ToolStripButton
    Friend WithEvents C_ToFPS As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents L_Overwrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
