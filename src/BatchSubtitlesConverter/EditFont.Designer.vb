Namespace BatchSubtitlesConverter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFont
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditFont))
        Me.panelPrimaryColor = New System.Windows.Forms.Panel()
        Me.groupBoxAlignment = New System.Windows.Forms.GroupBox()
        Me.radioButtonBottomRight = New System.Windows.Forms.RadioButton()
        Me.radioButtonBottomCenter = New System.Windows.Forms.RadioButton()
        Me.radioButtonMiddleRight = New System.Windows.Forms.RadioButton()
        Me.radioButtonBottomLeft = New System.Windows.Forms.RadioButton()
        Me.radioButtonMiddleLeft = New System.Windows.Forms.RadioButton()
        Me.radioButtonTopRight = New System.Windows.Forms.RadioButton()
        Me.radioButtonTopCenter = New System.Windows.Forms.RadioButton()
        Me.radioButtonMiddleCenter = New System.Windows.Forms.RadioButton()
        Me.radioButtonTopLeft = New System.Windows.Forms.RadioButton()
        Me.groupBoxFont = New System.Windows.Forms.GroupBox()
        Me.checkBoxPreviewColor = New System.Windows.Forms.CheckBox()
        Me.panelPreviewColor = New System.Windows.Forms.Panel()
        Me.labelFontColor = New System.Windows.Forms.Label()
        Me.checkBoxFontUnderline = New System.Windows.Forms.CheckBox()
        Me.numericUpDownFontSize = New System.Windows.Forms.NumericUpDown()
        Me.checkBoxFontItalic = New System.Windows.Forms.CheckBox()
        Me.checkBoxFontBold = New System.Windows.Forms.CheckBox()
        Me.comboBoxFontName = New System.Windows.Forms.ComboBox()
        Me.labelFontSize = New System.Windows.Forms.Label()
        Me.labelFontName = New System.Windows.Forms.Label()
        Me.colorDialogSSAStyle = New System.Windows.Forms.ColorDialog()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.groupBoxPreview = New System.Windows.Forms.GroupBox()
        Me.pictureBoxPreview = New System.Windows.Forms.PictureBox()
        Me.textBoxSampleText = New System.Windows.Forms.TextBox()
        Me.checkBoxRemoveAllEffects = New System.Windows.Forms.CheckBox()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.resetButton = New System.Windows.Forms.Button()
        Me.checkBoxRemoveAllEffectsThenApply = New System.Windows.Forms.CheckBox()
        Me.groupBoxSubstationEffects = New System.Windows.Forms.GroupBox()
        Me.checkBoxUseSSStyle = New System.Windows.Forms.CheckBox()
        Me.groupBoxColors = New System.Windows.Forms.GroupBox()
        Me.labelSubStationShadowColor = New System.Windows.Forms.Label()
        Me.labelSubStationOutlineColor = New System.Windows.Forms.Label()
        Me.labelSubStationSecondaryColor = New System.Windows.Forms.Label()
        Me.labelSubStationPrimaryColor = New System.Windows.Forms.Label()
        Me.panelBackColor = New System.Windows.Forms.Panel()
        Me.panelOutlineColor = New System.Windows.Forms.Panel()
        Me.panelSecondaryColor = New System.Windows.Forms.Panel()
        Me.panelPrimaryColorSubStation = New System.Windows.Forms.Panel()
        Me.groupBoxBorder = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numericUpDownShadowWidth = New System.Windows.Forms.NumericUpDown()
        Me.numericUpDownOutline = New System.Windows.Forms.NumericUpDown()
        Me.labelShadow = New System.Windows.Forms.Label()
        Me.groupBoxMisc = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.groupBoxAlignment.SuspendLayout()
        Me.groupBoxFont.SuspendLayout()
        CType(Me.numericUpDownFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxPreview.SuspendLayout()
        CType(Me.pictureBoxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxSubstationEffects.SuspendLayout()
        Me.groupBoxColors.SuspendLayout()
        Me.groupBoxBorder.SuspendLayout()
        CType(Me.numericUpDownShadowWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownOutline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBoxMisc.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelPrimaryColor
        '
        Me.panelPrimaryColor.BackColor = System.Drawing.Color.White
        Me.panelPrimaryColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPrimaryColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelPrimaryColor.Location = New System.Drawing.Point(85, 71)
        Me.panelPrimaryColor.MinimumSize = New System.Drawing.Size(21, 20)
        Me.panelPrimaryColor.Name = "panelPrimaryColor"
        Me.panelPrimaryColor.Size = New System.Drawing.Size(66, 20)
        Me.panelPrimaryColor.TabIndex = 1
        '
        'groupBoxAlignment
        '
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonBottomRight)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonBottomCenter)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonMiddleRight)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonBottomLeft)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonMiddleLeft)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonTopRight)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonTopCenter)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonMiddleCenter)
        Me.groupBoxAlignment.Controls.Add(Me.radioButtonTopLeft)
        Me.groupBoxAlignment.Location = New System.Drawing.Point(12, 120)
        Me.groupBoxAlignment.Name = "groupBoxAlignment"
        Me.groupBoxAlignment.Size = New System.Drawing.Size(364, 93)
        Me.groupBoxAlignment.TabIndex = 0
        Me.groupBoxAlignment.TabStop = False
        Me.groupBoxAlignment.Text = "Screen Alignment"
        '
        'radioButtonBottomRight
        '
        Me.radioButtonBottomRight.AutoSize = True
        Me.radioButtonBottomRight.Location = New System.Drawing.Point(249, 66)
        Me.radioButtonBottomRight.Name = "radioButtonBottomRight"
        Me.radioButtonBottomRight.Size = New System.Drawing.Size(85, 17)
        Me.radioButtonBottomRight.TabIndex = 8
        Me.radioButtonBottomRight.Text = "Bottom/right"
        Me.radioButtonBottomRight.UseVisualStyleBackColor = True
        '
        'radioButtonBottomCenter
        '
        Me.radioButtonBottomCenter.AutoSize = True
        Me.radioButtonBottomCenter.Checked = True
        Me.radioButtonBottomCenter.Location = New System.Drawing.Point(123, 66)
        Me.radioButtonBottomCenter.Name = "radioButtonBottomCenter"
        Me.radioButtonBottomCenter.Size = New System.Drawing.Size(94, 17)
        Me.radioButtonBottomCenter.TabIndex = 7
        Me.radioButtonBottomCenter.TabStop = True
        Me.radioButtonBottomCenter.Text = "Bottom/center"
        Me.radioButtonBottomCenter.UseVisualStyleBackColor = True
        '
        'radioButtonMiddleRight
        '
        Me.radioButtonMiddleRight.AutoSize = True
        Me.radioButtonMiddleRight.Location = New System.Drawing.Point(249, 43)
        Me.radioButtonMiddleRight.Name = "radioButtonMiddleRight"
        Me.radioButtonMiddleRight.Size = New System.Drawing.Size(81, 17)
        Me.radioButtonMiddleRight.TabIndex = 5
        Me.radioButtonMiddleRight.Text = "Middle/right"
        Me.radioButtonMiddleRight.UseVisualStyleBackColor = True
        '
        'radioButtonBottomLeft
        '
        Me.radioButtonBottomLeft.AutoSize = True
        Me.radioButtonBottomLeft.Location = New System.Drawing.Point(13, 66)
        Me.radioButtonBottomLeft.Name = "radioButtonBottomLeft"
        Me.radioButtonBottomLeft.Size = New System.Drawing.Size(79, 17)
        Me.radioButtonBottomLeft.TabIndex = 6
        Me.radioButtonBottomLeft.Text = "Bottom/left"
        Me.radioButtonBottomLeft.UseVisualStyleBackColor = True
        '
        'radioButtonMiddleLeft
        '
        Me.radioButtonMiddleLeft.AutoSize = True
        Me.radioButtonMiddleLeft.Location = New System.Drawing.Point(13, 43)
        Me.radioButtonMiddleLeft.Name = "radioButtonMiddleLeft"
        Me.radioButtonMiddleLeft.Size = New System.Drawing.Size(75, 17)
        Me.radioButtonMiddleLeft.TabIndex = 3
        Me.radioButtonMiddleLeft.Text = "Middle/left"
        Me.radioButtonMiddleLeft.UseVisualStyleBackColor = True
        '
        'radioButtonTopRight
        '
        Me.radioButtonTopRight.AutoSize = True
        Me.radioButtonTopRight.Location = New System.Drawing.Point(249, 20)
        Me.radioButtonTopRight.Name = "radioButtonTopRight"
        Me.radioButtonTopRight.Size = New System.Drawing.Size(69, 17)
        Me.radioButtonTopRight.TabIndex = 2
        Me.radioButtonTopRight.Text = "Top/right"
        Me.radioButtonTopRight.UseVisualStyleBackColor = True
        '
        'radioButtonTopCenter
        '
        Me.radioButtonTopCenter.AutoSize = True
        Me.radioButtonTopCenter.Location = New System.Drawing.Point(123, 20)
        Me.radioButtonTopCenter.Name = "radioButtonTopCenter"
        Me.radioButtonTopCenter.Size = New System.Drawing.Size(78, 17)
        Me.radioButtonTopCenter.TabIndex = 1
        Me.radioButtonTopCenter.Text = "Top/center"
        Me.radioButtonTopCenter.UseVisualStyleBackColor = True
        '
        'radioButtonMiddleCenter
        '
        Me.radioButtonMiddleCenter.AutoSize = True
        Me.radioButtonMiddleCenter.Location = New System.Drawing.Point(123, 43)
        Me.radioButtonMiddleCenter.Name = "radioButtonMiddleCenter"
        Me.radioButtonMiddleCenter.Size = New System.Drawing.Size(90, 17)
        Me.radioButtonMiddleCenter.TabIndex = 4
        Me.radioButtonMiddleCenter.Text = "Middle/center"
        Me.radioButtonMiddleCenter.UseVisualStyleBackColor = True
        '
        'radioButtonTopLeft
        '
        Me.radioButtonTopLeft.AutoSize = True
        Me.radioButtonTopLeft.Location = New System.Drawing.Point(13, 20)
        Me.radioButtonTopLeft.Name = "radioButtonTopLeft"
        Me.radioButtonTopLeft.Size = New System.Drawing.Size(63, 17)
        Me.radioButtonTopLeft.TabIndex = 0
        Me.radioButtonTopLeft.Text = "Top/left"
        Me.radioButtonTopLeft.UseVisualStyleBackColor = True
        '
        'groupBoxFont
        '
        Me.groupBoxFont.Controls.Add(Me.checkBoxPreviewColor)
        Me.groupBoxFont.Controls.Add(Me.panelPreviewColor)
        Me.groupBoxFont.Controls.Add(Me.panelPrimaryColor)
        Me.groupBoxFont.Controls.Add(Me.labelFontColor)
        Me.groupBoxFont.Controls.Add(Me.checkBoxFontUnderline)
        Me.groupBoxFont.Controls.Add(Me.numericUpDownFontSize)
        Me.groupBoxFont.Controls.Add(Me.checkBoxFontItalic)
        Me.groupBoxFont.Controls.Add(Me.checkBoxFontBold)
        Me.groupBoxFont.Controls.Add(Me.comboBoxFontName)
        Me.groupBoxFont.Controls.Add(Me.labelFontSize)
        Me.groupBoxFont.Controls.Add(Me.labelFontName)
        Me.groupBoxFont.Location = New System.Drawing.Point(12, 12)
        Me.groupBoxFont.Name = "groupBoxFont"
        Me.groupBoxFont.Size = New System.Drawing.Size(364, 102)
        Me.groupBoxFont.TabIndex = 3
        Me.groupBoxFont.TabStop = False
        Me.groupBoxFont.Text = "Font"
        '
        'checkBoxPreviewColor
        '
        Me.checkBoxPreviewColor.AutoSize = True
        Me.checkBoxPreviewColor.BackColor = System.Drawing.Color.Transparent
        Me.checkBoxPreviewColor.Location = New System.Drawing.Point(160, 73)
        Me.checkBoxPreviewColor.Name = "checkBoxPreviewColor"
        Me.checkBoxPreviewColor.Size = New System.Drawing.Size(115, 17)
        Me.checkBoxPreviewColor.TabIndex = 9
        Me.checkBoxPreviewColor.Text = "Preview back color"
        Me.checkBoxPreviewColor.UseVisualStyleBackColor = False
        '
        'panelPreviewColor
        '
        Me.panelPreviewColor.BackColor = System.Drawing.Color.Gray
        Me.panelPreviewColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPreviewColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelPreviewColor.Location = New System.Drawing.Point(276, 71)
        Me.panelPreviewColor.MinimumSize = New System.Drawing.Size(21, 20)
        Me.panelPreviewColor.Name = "panelPreviewColor"
        Me.panelPreviewColor.Size = New System.Drawing.Size(66, 20)
        Me.panelPreviewColor.TabIndex = 7
        '
        'labelFontColor
        '
        Me.labelFontColor.AutoSize = True
        Me.labelFontColor.Location = New System.Drawing.Point(10, 74)
        Me.labelFontColor.Name = "labelFontColor"
        Me.labelFontColor.Size = New System.Drawing.Size(55, 13)
        Me.labelFontColor.TabIndex = 6
        Me.labelFontColor.Text = "Font color"
        '
        'checkBoxFontUnderline
        '
        Me.checkBoxFontUnderline.AutoSize = True
        Me.checkBoxFontUnderline.BackColor = System.Drawing.Color.Transparent
        Me.checkBoxFontUnderline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkBoxFontUnderline.Location = New System.Drawing.Point(271, 47)
        Me.checkBoxFontUnderline.Name = "checkBoxFontUnderline"
        Me.checkBoxFontUnderline.Size = New System.Drawing.Size(71, 17)
        Me.checkBoxFontUnderline.TabIndex = 5
        Me.checkBoxFontUnderline.Text = "Underline"
        Me.checkBoxFontUnderline.UseVisualStyleBackColor = False
        '
        'numericUpDownFontSize
        '
        Me.numericUpDownFontSize.Location = New System.Drawing.Point(85, 44)
        Me.numericUpDownFontSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numericUpDownFontSize.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numericUpDownFontSize.Name = "numericUpDownFontSize"
        Me.numericUpDownFontSize.Size = New System.Drawing.Size(66, 20)
        Me.numericUpDownFontSize.TabIndex = 3
        Me.numericUpDownFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numericUpDownFontSize.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'checkBoxFontItalic
        '
        Me.checkBoxFontItalic.AutoSize = True
        Me.checkBoxFontItalic.BackColor = System.Drawing.Color.Transparent
        Me.checkBoxFontItalic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkBoxFontItalic.Location = New System.Drawing.Point(217, 47)
        Me.checkBoxFontItalic.Name = "checkBoxFontItalic"
        Me.checkBoxFontItalic.Size = New System.Drawing.Size(48, 17)
        Me.checkBoxFontItalic.TabIndex = 4
        Me.checkBoxFontItalic.Text = "Italic"
        Me.checkBoxFontItalic.UseVisualStyleBackColor = False
        '
        'checkBoxFontBold
        '
        Me.checkBoxFontBold.AutoSize = True
        Me.checkBoxFontBold.BackColor = System.Drawing.Color.Transparent
        Me.checkBoxFontBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkBoxFontBold.Location = New System.Drawing.Point(160, 47)
        Me.checkBoxFontBold.Name = "checkBoxFontBold"
        Me.checkBoxFontBold.Size = New System.Drawing.Size(51, 17)
        Me.checkBoxFontBold.TabIndex = 3
        Me.checkBoxFontBold.Text = "Bold"
        Me.checkBoxFontBold.UseVisualStyleBackColor = False
        '
        'comboBoxFontName
        '
        Me.comboBoxFontName.DropDownHeight = 200
        Me.comboBoxFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxFontName.FormattingEnabled = True
        Me.comboBoxFontName.IntegralHeight = False
        Me.comboBoxFontName.Location = New System.Drawing.Point(85, 17)
        Me.comboBoxFontName.Name = "comboBoxFontName"
        Me.comboBoxFontName.Size = New System.Drawing.Size(257, 21)
        Me.comboBoxFontName.TabIndex = 1
        '
        'labelFontSize
        '
        Me.labelFontSize.AutoSize = True
        Me.labelFontSize.Location = New System.Drawing.Point(10, 46)
        Me.labelFontSize.Name = "labelFontSize"
        Me.labelFontSize.Size = New System.Drawing.Size(50, 13)
        Me.labelFontSize.TabIndex = 2
        Me.labelFontSize.Text = "Font size"
        '
        'labelFontName
        '
        Me.labelFontName.AutoSize = True
        Me.labelFontName.Location = New System.Drawing.Point(10, 20)
        Me.labelFontName.Name = "labelFontName"
        Me.labelFontName.Size = New System.Drawing.Size(58, 13)
        Me.labelFontName.TabIndex = 0
        Me.labelFontName.Text = "Font name"
        '
        'colorDialogSSAStyle
        '
        Me.colorDialogSSAStyle.AnyColor = True
        Me.colorDialogSSAStyle.FullOpen = True
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.Location = New System.Drawing.Point(111, 111)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(114, 23)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "Apply & Save"
        Me.Button_OK.UseMnemonic = False
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'groupBoxPreview
        '
        Me.groupBoxPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupBoxPreview.Controls.Add(Me.pictureBoxPreview)
        Me.groupBoxPreview.Controls.Add(Me.textBoxSampleText)
        Me.groupBoxPreview.Location = New System.Drawing.Point(382, 12)
        Me.groupBoxPreview.Name = "groupBoxPreview"
        Me.groupBoxPreview.Size = New System.Drawing.Size(316, 201)
        Me.groupBoxPreview.TabIndex = 8
        Me.groupBoxPreview.TabStop = False
        Me.groupBoxPreview.Text = "Font Preview"
        '
        'pictureBoxPreview
        '
        Me.pictureBoxPreview.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictureBoxPreview.Location = New System.Drawing.Point(3, 36)
        Me.pictureBoxPreview.Name = "pictureBoxPreview"
        Me.pictureBoxPreview.Size = New System.Drawing.Size(310, 162)
        Me.pictureBoxPreview.TabIndex = 0
        Me.pictureBoxPreview.TabStop = False
        '
        'textBoxSampleText
        '
        Me.textBoxSampleText.Dock = System.Windows.Forms.DockStyle.Top
        Me.textBoxSampleText.Location = New System.Drawing.Point(3, 16)
        Me.textBoxSampleText.MaxLength = 32
        Me.textBoxSampleText.Name = "textBoxSampleText"
        Me.textBoxSampleText.Size = New System.Drawing.Size(310, 20)
        Me.textBoxSampleText.TabIndex = 1
        Me.textBoxSampleText.Text = "Sample Text!"
        Me.textBoxSampleText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'checkBoxRemoveAllEffects
        '
        Me.checkBoxRemoveAllEffects.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.checkBoxRemoveAllEffects.AutoSize = True
        Me.checkBoxRemoveAllEffects.Location = New System.Drawing.Point(11, 20)
        Me.checkBoxRemoveAllEffects.Name = "checkBoxRemoveAllEffects"
        Me.checkBoxRemoveAllEffects.Size = New System.Drawing.Size(203, 17)
        Me.checkBoxRemoveAllEffects.TabIndex = 9
        Me.checkBoxRemoveAllEffects.Text = "Remove all Effects from the Subtitles"
        Me.checkBoxRemoveAllEffects.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.Location = New System.Drawing.Point(231, 111)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancel.TabIndex = 0
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'resetButton
        '
        Me.resetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.resetButton.Location = New System.Drawing.Point(10, 111)
        Me.resetButton.Name = "resetButton"
        Me.resetButton.Size = New System.Drawing.Size(95, 23)
        Me.resetButton.TabIndex = 11
        Me.resetButton.Text = "Reset"
        Me.resetButton.UseMnemonic = False
        Me.resetButton.UseVisualStyleBackColor = True
        '
        'checkBoxRemoveAllEffectsThenApply
        '
        Me.checkBoxRemoveAllEffectsThenApply.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.checkBoxRemoveAllEffectsThenApply.AutoSize = True
        Me.checkBoxRemoveAllEffectsThenApply.Location = New System.Drawing.Point(11, 43)
        Me.checkBoxRemoveAllEffectsThenApply.Name = "checkBoxRemoveAllEffectsThenApply"
        Me.checkBoxRemoveAllEffectsThenApply.Size = New System.Drawing.Size(251, 17)
        Me.checkBoxRemoveAllEffectsThenApply.TabIndex = 12
        Me.checkBoxRemoveAllEffectsThenApply.Text = "Remove all Effects then apply the Current One"
        Me.checkBoxRemoveAllEffectsThenApply.UseVisualStyleBackColor = True
        '
        'groupBoxSubstationEffects
        '
        Me.groupBoxSubstationEffects.Controls.Add(Me.checkBoxUseSSStyle)
        Me.groupBoxSubstationEffects.Controls.Add(Me.groupBoxColors)
        Me.groupBoxSubstationEffects.Controls.Add(Me.groupBoxBorder)
        Me.groupBoxSubstationEffects.Location = New System.Drawing.Point(12, 219)
        Me.groupBoxSubstationEffects.Name = "groupBoxSubstationEffects"
        Me.groupBoxSubstationEffects.Size = New System.Drawing.Size(364, 147)
        Me.groupBoxSubstationEffects.TabIndex = 13
        Me.groupBoxSubstationEffects.TabStop = False
        '
        'checkBoxUseSSStyle
        '
        Me.checkBoxUseSSStyle.AutoSize = True
        Me.checkBoxUseSSStyle.BackColor = System.Drawing.Color.White
        Me.checkBoxUseSSStyle.Location = New System.Drawing.Point(9, -1)
        Me.checkBoxUseSSStyle.Name = "checkBoxUseSSStyle"
        Me.checkBoxUseSSStyle.Size = New System.Drawing.Size(132, 17)
        Me.checkBoxUseSSStyle.TabIndex = 15
        Me.checkBoxUseSSStyle.Text = "{ Use ASS\SSA Style }"
        Me.checkBoxUseSSStyle.UseVisualStyleBackColor = False
        '
        'groupBoxColors
        '
        Me.groupBoxColors.Controls.Add(Me.labelSubStationShadowColor)
        Me.groupBoxColors.Controls.Add(Me.labelSubStationOutlineColor)
        Me.groupBoxColors.Controls.Add(Me.labelSubStationSecondaryColor)
        Me.groupBoxColors.Controls.Add(Me.labelSubStationPrimaryColor)
        Me.groupBoxColors.Controls.Add(Me.panelBackColor)
        Me.groupBoxColors.Controls.Add(Me.panelOutlineColor)
        Me.groupBoxColors.Controls.Add(Me.panelSecondaryColor)
        Me.groupBoxColors.Controls.Add(Me.panelPrimaryColorSubStation)
        Me.groupBoxColors.Enabled = False
        Me.groupBoxColors.Location = New System.Drawing.Point(9, 20)
        Me.groupBoxColors.Name = "groupBoxColors"
        Me.groupBoxColors.Size = New System.Drawing.Size(345, 53)
        Me.groupBoxColors.TabIndex = 14
        Me.groupBoxColors.TabStop = False
        Me.groupBoxColors.Text = "Colors"
        '
        'labelSubStationShadowColor
        '
        Me.labelSubStationShadowColor.AutoSize = True
        Me.labelSubStationShadowColor.Location = New System.Drawing.Point(254, 24)
        Me.labelSubStationShadowColor.Name = "labelSubStationShadowColor"
        Me.labelSubStationShadowColor.Size = New System.Drawing.Size(45, 13)
        Me.labelSubStationShadowColor.TabIndex = 21
        Me.labelSubStationShadowColor.Text = "Shadow"
        '
        'labelSubStationOutlineColor
        '
        Me.labelSubStationOutlineColor.AutoSize = True
        Me.labelSubStationOutlineColor.Location = New System.Drawing.Point(180, 24)
        Me.labelSubStationOutlineColor.Name = "labelSubStationOutlineColor"
        Me.labelSubStationOutlineColor.Size = New System.Drawing.Size(41, 13)
        Me.labelSubStationOutlineColor.TabIndex = 20
        Me.labelSubStationOutlineColor.Text = "Outline"
        '
        'labelSubStationSecondaryColor
        '
        Me.labelSubStationSecondaryColor.AutoSize = True
        Me.labelSubStationSecondaryColor.Location = New System.Drawing.Point(89, 24)
        Me.labelSubStationSecondaryColor.Name = "labelSubStationSecondaryColor"
        Me.labelSubStationSecondaryColor.Size = New System.Drawing.Size(58, 13)
        Me.labelSubStationSecondaryColor.TabIndex = 19
        Me.labelSubStationSecondaryColor.Text = "Secondary"
        '
        'labelSubStationPrimaryColor
        '
        Me.labelSubStationPrimaryColor.AutoSize = True
        Me.labelSubStationPrimaryColor.Location = New System.Drawing.Point(11, 24)
        Me.labelSubStationPrimaryColor.Name = "labelSubStationPrimaryColor"
        Me.labelSubStationPrimaryColor.Size = New System.Drawing.Size(43, 13)
        Me.labelSubStationPrimaryColor.TabIndex = 18
        Me.labelSubStationPrimaryColor.Text = "Primary"
        '
        'panelBackColor
        '
        Me.panelBackColor.BackColor = System.Drawing.Color.Black
        Me.panelBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelBackColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelBackColor.Location = New System.Drawing.Point(305, 21)
        Me.panelBackColor.Name = "panelBackColor"
        Me.panelBackColor.Size = New System.Drawing.Size(21, 20)
        Me.panelBackColor.TabIndex = 17
        '
        'panelOutlineColor
        '
        Me.panelOutlineColor.BackColor = System.Drawing.Color.Yellow
        Me.panelOutlineColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelOutlineColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelOutlineColor.Location = New System.Drawing.Point(227, 21)
        Me.panelOutlineColor.Name = "panelOutlineColor"
        Me.panelOutlineColor.Size = New System.Drawing.Size(21, 20)
        Me.panelOutlineColor.TabIndex = 16
        '
        'panelSecondaryColor
        '
        Me.panelSecondaryColor.BackColor = System.Drawing.Color.Silver
        Me.panelSecondaryColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelSecondaryColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelSecondaryColor.Location = New System.Drawing.Point(153, 21)
        Me.panelSecondaryColor.Name = "panelSecondaryColor"
        Me.panelSecondaryColor.Size = New System.Drawing.Size(21, 20)
        Me.panelSecondaryColor.TabIndex = 15
        '
        'panelPrimaryColorSubStation
        '
        Me.panelPrimaryColorSubStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPrimaryColorSubStation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelPrimaryColorSubStation.Location = New System.Drawing.Point(60, 21)
        Me.panelPrimaryColorSubStation.Name = "panelPrimaryColorSubStation"
        Me.panelPrimaryColorSubStation.Size = New System.Drawing.Size(21, 20)
        Me.panelPrimaryColorSubStation.TabIndex = 14
        '
        'groupBoxBorder
        '
        Me.groupBoxBorder.Controls.Add(Me.Label1)
        Me.groupBoxBorder.Controls.Add(Me.numericUpDownShadowWidth)
        Me.groupBoxBorder.Controls.Add(Me.numericUpDownOutline)
        Me.groupBoxBorder.Controls.Add(Me.labelShadow)
        Me.groupBoxBorder.Enabled = False
        Me.groupBoxBorder.Location = New System.Drawing.Point(9, 79)
        Me.groupBoxBorder.Name = "groupBoxBorder"
        Me.groupBoxBorder.Size = New System.Drawing.Size(345, 55)
        Me.groupBoxBorder.TabIndex = 8
        Me.groupBoxBorder.TabStop = False
        Me.groupBoxBorder.Text = "Border"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Outline"
        '
        'numericUpDownShadowWidth
        '
        Me.numericUpDownShadowWidth.Location = New System.Drawing.Point(182, 23)
        Me.numericUpDownShadowWidth.Name = "numericUpDownShadowWidth"
        Me.numericUpDownShadowWidth.Size = New System.Drawing.Size(151, 20)
        Me.numericUpDownShadowWidth.TabIndex = 3
        Me.numericUpDownShadowWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numericUpDownOutline
        '
        Me.numericUpDownOutline.Location = New System.Drawing.Point(60, 23)
        Me.numericUpDownOutline.Name = "numericUpDownOutline"
        Me.numericUpDownOutline.Size = New System.Drawing.Size(63, 20)
        Me.numericUpDownOutline.TabIndex = 1
        Me.numericUpDownOutline.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'labelShadow
        '
        Me.labelShadow.AutoSize = True
        Me.labelShadow.Location = New System.Drawing.Point(130, 26)
        Me.labelShadow.Name = "labelShadow"
        Me.labelShadow.Size = New System.Drawing.Size(45, 13)
        Me.labelShadow.TabIndex = 2
        Me.labelShadow.Text = "Shadow"
        '
        'groupBoxMisc
        '
        Me.groupBoxMisc.Controls.Add(Me.Label3)
        Me.groupBoxMisc.Controls.Add(Me.checkBoxRemoveAllEffects)
        Me.groupBoxMisc.Controls.Add(Me.Button_Cancel)
        Me.groupBoxMisc.Controls.Add(Me.resetButton)
        Me.groupBoxMisc.Controls.Add(Me.Button_OK)
        Me.groupBoxMisc.Controls.Add(Me.checkBoxRemoveAllEffectsThenApply)
        Me.groupBoxMisc.Location = New System.Drawing.Point(382, 219)
        Me.groupBoxMisc.Name = "groupBoxMisc"
        Me.groupBoxMisc.Size = New System.Drawing.Size(316, 147)
        Me.groupBoxMisc.TabIndex = 14
        Me.groupBoxMisc.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(39, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(239, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "( Styles in ASS\SAA header will not be affected )"
        '
        'EditFont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(710, 381)
        Me.Controls.Add(Me.groupBoxMisc)
        Me.Controls.Add(Me.groupBoxSubstationEffects)
        Me.Controls.Add(Me.groupBoxPreview)
        Me.Controls.Add(Me.groupBoxAlignment)
        Me.Controls.Add(Me.groupBoxFont)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(716, 410)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(716, 410)
        Me.Name = "EditFont"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Font Style"
        Me.groupBoxAlignment.ResumeLayout(False)
        Me.groupBoxAlignment.PerformLayout()
        Me.groupBoxFont.ResumeLayout(False)
        Me.groupBoxFont.PerformLayout()
        CType(Me.numericUpDownFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxPreview.ResumeLayout(False)
        Me.groupBoxPreview.PerformLayout()
        CType(Me.pictureBoxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxSubstationEffects.ResumeLayout(False)
        Me.groupBoxSubstationEffects.PerformLayout()
        Me.groupBoxColors.ResumeLayout(False)
        Me.groupBoxColors.PerformLayout()
        Me.groupBoxBorder.ResumeLayout(False)
        Me.groupBoxBorder.PerformLayout()
        CType(Me.numericUpDownShadowWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownOutline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBoxMisc.ResumeLayout(False)
        Me.groupBoxMisc.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents panelPrimaryColor As System.Windows.Forms.Panel
    Private WithEvents groupBoxAlignment As System.Windows.Forms.GroupBox
    Private WithEvents radioButtonBottomRight As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonBottomCenter As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonMiddleRight As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonBottomLeft As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonMiddleLeft As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonTopRight As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonTopCenter As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonMiddleCenter As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonTopLeft As System.Windows.Forms.RadioButton
    Private WithEvents groupBoxFont As System.Windows.Forms.GroupBox
    Private WithEvents checkBoxFontUnderline As System.Windows.Forms.CheckBox
    Private WithEvents numericUpDownFontSize As System.Windows.Forms.NumericUpDown
    Private WithEvents checkBoxFontItalic As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxFontBold As System.Windows.Forms.CheckBox
    Private WithEvents comboBoxFontName As System.Windows.Forms.ComboBox
    Private WithEvents labelFontSize As System.Windows.Forms.Label
    Private WithEvents labelFontName As System.Windows.Forms.Label
    Private WithEvents colorDialogSSAStyle As System.Windows.Forms.ColorDialog
    Private WithEvents labelFontColor As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Private WithEvents groupBoxPreview As System.Windows.Forms.GroupBox
    Private WithEvents pictureBoxPreview As System.Windows.Forms.PictureBox
    Private WithEvents panelPreviewColor As System.Windows.Forms.Panel
    Friend WithEvents checkBoxRemoveAllEffects As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents resetButton As System.Windows.Forms.Button
    Friend WithEvents checkBoxRemoveAllEffectsThenApply As System.Windows.Forms.CheckBox
    Private WithEvents groupBoxSubstationEffects As System.Windows.Forms.GroupBox
    Private WithEvents groupBoxBorder As System.Windows.Forms.GroupBox
    Private WithEvents numericUpDownShadowWidth As System.Windows.Forms.NumericUpDown
    Private WithEvents numericUpDownOutline As System.Windows.Forms.NumericUpDown
    Private WithEvents labelShadow As System.Windows.Forms.Label
    Friend WithEvents groupBoxColors As System.Windows.Forms.GroupBox
    Private WithEvents labelSubStationShadowColor As System.Windows.Forms.Label
    Private WithEvents labelSubStationOutlineColor As System.Windows.Forms.Label
    Private WithEvents labelSubStationSecondaryColor As System.Windows.Forms.Label
    Private WithEvents labelSubStationPrimaryColor As System.Windows.Forms.Label
    Private WithEvents panelBackColor As System.Windows.Forms.Panel
    Private WithEvents panelOutlineColor As System.Windows.Forms.Panel
    Private WithEvents panelSecondaryColor As System.Windows.Forms.Panel
    Private WithEvents panelPrimaryColorSubStation As System.Windows.Forms.Panel
    Friend WithEvents checkBoxUseSSStyle As System.Windows.Forms.CheckBox
    Friend WithEvents groupBoxMisc As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents textBoxSampleText As System.Windows.Forms.TextBox
    Friend WithEvents checkBoxPreviewColor As System.Windows.Forms.CheckBox
End Class
End Namespace
