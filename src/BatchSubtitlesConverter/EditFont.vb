' A settings dialog for subtitle text style: the user picks font, size, primary colour, bold,
' italic, underline, alignment and optional SubStation-style border, shadow and colours. A live
' preview of the sample text is drawn onto a bitmap. Most control handlers redraw the whole
' preview through GeneratePreviewReal, which reads every control's current value. Load clears the
' option strings on SEngine.SE, restores controls from BatchSubtitlesConverter.ini via
' LoadSettings, then draws once. On closing after OK, FormClosing turns the choices into
' command-line style switches on SEngine.SE and saves the INI; any other close clears those
' switches. The shared fields colorStr and alignStr are filled by the colour and alignment
' handlers and read back at close.
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports BatchSubtitlesConverter

Namespace BatchSubtitlesConverter
Public Class EditFont

    ''' <summary>
    ''' When True, the preview strokes the outline with the shadow colour (panelBackColor) instead
    ''' of panelOutlineColor. Nothing in this class assigns it.
    ''' </summary>
    Public Shared _isSubStationAlpha As Boolean = False
    ''' <summary>
    ''' Text drawn in the preview. textBoxSampleText_TextChanged puts it back to "Sample Text!"
    ''' whenever the box is blank or whitespace.
    ''' </summary>
    Public Shared sampleText As String = "Sample Text!"
    ''' <summary>
    ''' Hex form of the primary colour from SEngine.ColorToHex, refreshed whenever either
    ''' primary-colour panel changes. When it is empty, no /color switch is built unless the
    ''' SubStation style is on. Cancel clears it.
    ''' </summary>
    Public Shared colorStr As String = ""
    ''' <summary>
    ''' Alignment tag from SEngine.GetAlignmentTag. Each alignment handler writes its own tag
    ''' without testing Checked, so this holds whichever alignment handler ran last.
    ''' </summary>
    Public Shared alignStr As String = ""
    ''' <summary>
    ''' Set True only by the OK button. Cancel and closing the window by other means leave it False,
    ''' and FormClosing then clears every option instead of applying it.
    ''' </summary>
    Dim IsOK As Boolean = False
    ''' <summary>
    ''' Mirrors checkBoxPreviewColor. When False the preview gets a checkerboard. When True the new
    ''' 32-bit bitmap stays transparent, so pictureBoxPreview.BackColor shows behind the text.
    ''' </summary>
    Dim ShowPreviewBackColor As Boolean = False

    ''' <summary>
    ''' Rebuilds the preview bitmap at the picture box's size. Layers go in this order: optional
    ''' checkerboard, shadow copies, outline stroke, then the primary fill on top. The fill
    ''' therefore covers the inner half of the outline pen.
    ''' </summary>
    Private Sub GeneratePreviewReal()
        ' The previous preview image is disposed before a new one replaces it, so repeated redraws
        ' don't keep old bitmaps alive.
        If pictureBoxPreview.Image IsNot Nothing Then
            pictureBoxPreview.Image.Dispose()
        End If
        Dim m_bm As New Bitmap(pictureBoxPreview.Width, pictureBoxPreview.Height)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(m_bm)
            Dim ff As Font

            If Not ShowPreviewBackColor Then
                ' Cells are 9 pixels square and start at multiples of 9; testing mod 18 alternates
                ' them. Row y=0 gives LightGray at x=0 and WhiteSmoke at x=9. Row y=9 is the
                ' reverse.
                For y As Integer = 0 To m_bm.Height - 1 Step 9
                    For x As Integer = 0 To m_bm.Width - 1 Step 9
                        ' change the Color depending on even or odds
                        Dim NewColor As Color = Color.WhiteSmoke
                        If (y Mod 18 = 0) Then
                            If (x Mod 18 = 0) Then
                                NewColor = Color.LightGray
                            End If
                        Else
                            If (x Mod 18 <> 0) Then
                                NewColor = Color.LightGray
                            End If
                        End If
                        Using CellBrush As New SolidBrush(NewColor)
                            g.FillRectangle(CellBrush, x, y, 9, 9)
                        End Using
                    Next
                Next
            End If

            ' If the Font constructor throws, the form's own font is used at its own size, so the
            ' preview still draws something.
            Try
                ' Bold, italic and underline are not part of this Font. They are passed as flags
                ' to TextDraw for both measuring and drawing.
                ff = New Font(comboBoxFontName.Text, CType(numericUpDownFontSize.Value, Single))
            Catch ex As Exception
                ff = New Font(Me.Font, FontStyle.Regular)
            End Try

            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Near
            sf.LineAlignment = StringAlignment.Near

            Dim gp As New Drawing2D.GraphicsPath
            Dim newLine As Boolean = False
            Dim sb As New StringBuilder
            sb.Append(sampleText)
            ' One pixel is added to both measured sizes. Bold is passed because the font itself
            ' carries no bold style.
            Dim textWidth As Single = TextDraw.MeasureTextWidth(ff, sb.ToString, checkBoxFontBold.Checked) + 1
            Dim textHeight As Single = TextDraw.MeasureTextHeight(ff, sb.ToString, checkBoxFontBold.Checked) + 1
            Dim x1 As Single = 0
            ' Horizontal placement uses a 5-pixel left shift. For a 310-pixel-wide box and
            ' textWidth 101, right alignment gives 310-101-5 = 204, and centre gives (310-101)/2-5
            ' = 99.5.
            If radioButtonTopLeft.Checked OrElse radioButtonMiddleLeft.Checked OrElse radioButtonBottomLeft.Checked Then
                x1 = -5
            ElseIf radioButtonTopRight.Checked OrElse radioButtonMiddleRight.Checked OrElse radioButtonBottomRight.Checked Then
                x1 = m_bm.Width - textWidth - 5
            Else
                x1 = (m_bm.Width - textWidth) / 2 - 5
            End If
            ' Top placement leaves 2 pixels above the text, middle centres it, and bottom leaves 2
            ' pixels below. For a 100-pixel box and textHeight 31, middle gives 34.5 and bottom
            ' gives 67.
            Dim y1 As Single = 2
            If radioButtonTopLeft.Checked OrElse radioButtonTopCenter.Checked OrElse radioButtonTopRight.Checked Then
                y1 = 2
            ElseIf radioButtonMiddleLeft.Checked OrElse radioButtonMiddleCenter.Checked OrElse radioButtonMiddleRight.Checked Then
                y1 = (m_bm.Height - textHeight) / 2
            Else
                y1 = m_bm.Height - textHeight - 2
            End If
            Dim leftMargin As Integer = 0
            Dim pathPointsStart As Integer = -1
            ' The glyph outlines go into gp. This one path is later stroked for the outline and
            ' filled with the primary colour.
            TextDraw.DrawText(ff, sf, gp, sb, checkBoxFontItalic.Checked, checkBoxFontBold.Checked, checkBoxFontUnderline.Checked, x1, y1, newLine, leftMargin, pathPointsStart)
            ' Shadow and outline are drawn only when the SubStation style box is ticked. Otherwise
            ' only the plain fill appears.
            If checkBoxUseSSStyle.Checked Then
                ' The decimal outline value is converted to a whole pixel width here. The same
                ' width also offsets the shadow copies below.
                Dim borderWidth As Integer = numericUpDownOutline.Value
                If numericUpDownShadowWidth.Value > 0 Then
                    ' One extra path is drawn per shadow pixel, each shifted diagonally by i plus
                    ' the outline width, and filled with the shadow colour at alpha 200. With
                    ' outline 2 and shadow 3 the offsets are 2, 3 and 4, giving a stepped,
                    ' darker-where-overlapping shadow.
                    For i As Integer = 0 To CType(numericUpDownShadowWidth.Value, Integer) - 1
                        Dim gp2 As New Drawing2D.GraphicsPath
                        sb = New StringBuilder
                        sb.Append(sampleText)
                        Dim shadowPathPointsStart As Integer = -1
                        TextDraw.DrawText(ff, sf, gp2, sb, checkBoxFontItalic.Checked, checkBoxFontBold.Checked, checkBoxFontUnderline.Checked, x1 + i + borderWidth, y1 + i + borderWidth, newLine, leftMargin, shadowPathPointsStart)
                        g.FillPath(New SolidBrush(Color.FromArgb(200, panelBackColor.BackColor)), gp2)
                    Next
                End If

                ' A zero outline width skips the stroke entirely. The pen is centred on the glyph
                ' edge.
                If borderWidth > 0 Then
                    If _isSubStationAlpha Then
                        g.DrawPath(New Pen(panelBackColor.BackColor, borderWidth), gp)
                    Else
                        g.DrawPath(New Pen(panelOutlineColor.BackColor, borderWidth), gp)
                    End If
                End If
            End If
            ' The primary fill is always drawn, with or without the SubStation style.
            g.FillPath(New SolidBrush(panelPrimaryColor.BackColor), gp)
        End Using
        ' The picture box now holds the bitmap until the next redraw disposes it.
        pictureBoxPreview.Image = m_bm
    End Sub

    ''' <summary>
    ''' Order matters here. The font list is filled first so a saved name can match an item. Stale
    ''' SEngine.SE switches are cleared next. LoadSettings then sets the controls, which fires their
    ''' handlers and fills colorStr and alignStr. A final explicit redraw follows.
    ''' </summary>
    Private Sub EditFont_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IsOK = False
        For Each ff As FontFamily In FontFamily.Families
            comboBoxFontName.Items.Add(ff.Name)
        Next

        If comboBoxFontName.Text = "" Then
            comboBoxFontName.Text = "Arial"
        End If

        SEngine.SE.SENormal = ""
        SEngine.SE.SEFont = ""
        SEngine.SE.SEColor = ""
        SEngine.SE.SEBold = ""
        SEngine.SE.SEItalic = ""
        SEngine.SE.SEUnderLine = ""
        SEngine.SE.SEAlign = ""
        SEngine.SE.SESize = ""
        SEngine.SE.SEASSAStyle = ""

        LoadSettings()

        ' The saved preview colour reaches the picture box only when the preview-colour option is
        ' on.
        If checkBoxPreviewColor.Checked Then
            pictureBoxPreview.BackColor = panelPreviewColor.BackColor
        End If

        GeneratePreviewReal()

    End Sub

    ''' <summary>
    ''' FormClosing overwrites SEFont on every path, so the value set here never survives closing.
    ''' This handler matters mainly for the redraw.
    ''' </summary>
    Private Sub comboBoxFontName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxFontName.SelectedIndexChanged
        SEngine.SE.SEFont = """" & comboBoxFontName.Text & """"
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The flag must be set before Close, because FormClosing reads it to decide whether to apply
    ''' and save.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        IsOK = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour. Accepting updates both primary panels, keeping the
    ''' plain and SubStation primary colours identical, and recomputes colorStr.
    ''' </summary>
    Private Sub panelPrimaryColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPrimaryColor.Click
        colorDialogSSAStyle.Color = panelPrimaryColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelPrimaryColor.BackColor = colorDialogSSAStyle.Color
            panelPrimaryColorSubStation.BackColor = colorDialogSSAStyle.Color
            colorStr = SEngine.ColorToHex(colorDialogSSAStyle.Color)
            GeneratePreviewReal()
        End If
    End Sub

    ''' <summary>
    ''' The two primary panels mirror each other. Each handler sets the other panel's colour, and
    ''' that second assignment repeats the same value, so no further change event follows. Neither
    ''' handler redraws the preview.
    ''' </summary>
    Private Sub panelPrimaryColor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPrimaryColor.BackColorChanged
        colorStr = SEngine.ColorToHex(panelPrimaryColor.BackColor)
        panelPrimaryColorSubStation.BackColor = panelPrimaryColor.BackColor
    End Sub

    Private Sub panelPrimaryColorSubStation_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPrimaryColorSubStation.BackColorChanged
        colorStr = SEngine.ColorToHex(panelPrimaryColorSubStation.BackColor)
        panelPrimaryColor.BackColor = panelPrimaryColorSubStation.BackColor
    End Sub

    Private Sub checkBoxFontBold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxFontBold.CheckedChanged
        GeneratePreviewReal()
    End Sub

    Private Sub checkBoxFontItalic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxFontItalic.CheckedChanged
        GeneratePreviewReal()
    End Sub

    Private Sub checkBoxFontUnderline_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxFontUnderline.CheckedChanged
        GeneratePreviewReal()
    End Sub


    Private Sub numericUpDownFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericUpDownFontSize.ValueChanged
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The nine alignment handlers differ only in the ContentAlignment passed. Each also redraws,
    ''' since GeneratePreviewReal reads the radio buttons directly for placement.
    ''' </summary>
    Private Sub radioButtonTopLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonTopLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonTopCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonTopCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonTopRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonTopRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopRight)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonMiddleLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonMiddleCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonMiddleRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleRight)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonBottomLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonBottomCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonBottomRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomRight)
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Accepting a colour updates both the swatch and the picture box background. The background
    ''' only shows when ShowPreviewBackColor leaves the bitmap transparent.
    ''' </summary>
    Private Sub panelPreviewColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelPreviewColor.Click
        colorDialogSSAStyle.Color = panelPreviewColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelPreviewColor.BackColor = colorDialogSSAStyle.Color
            pictureBoxPreview.BackColor = colorDialogSSAStyle.Color
            GeneratePreviewReal()
        End If
    End Sub

    ''' <summary>
    ''' "Remove all effects" and "remove then apply" exclude each other. Ticking this one disables
    ''' the style groups and unticks and locks the other box. Unticking re-enables them all.
    ''' </summary>
    Private Sub checkBoxRemoveAllEffects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxRemoveAllEffects.CheckedChanged
        If checkBoxRemoveAllEffects.Checked Then
            groupBoxAlignment.Enabled = False
            groupBoxFont.Enabled = False
            groupBoxSubstationEffects.Enabled = False
            checkBoxRemoveAllEffectsThenApply.Checked = False
            checkBoxRemoveAllEffectsThenApply.Enabled = False
        Else
            groupBoxAlignment.Enabled = True
            groupBoxFont.Enabled = True
            groupBoxSubstationEffects.Enabled = True
            checkBoxRemoveAllEffectsThenApply.Enabled = True
        End If
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        IsOK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only controls are assigned here. Their change handlers do the redrawing and update colorStr
    ''' (through the panel BackColorChanged handler) and alignStr (through the BottomCenter
    ''' handler).
    ''' </summary>
    Private Sub resetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetButton.Click
        comboBoxFontName.Text = "Arial"
        panelPrimaryColor.BackColor = Color.White
        checkBoxFontBold.Checked = False
        checkBoxFontItalic.Checked = False
        checkBoxFontUnderline.Checked = False
        radioButtonBottomCenter.Checked = True
        numericUpDownFontSize.Value = 22
        checkBoxRemoveAllEffects.Checked = False
        checkBoxRemoveAllEffectsThenApply.Checked = False
        panelPreviewColor.BackColor = Color.Gray
        pictureBoxPreview.BackColor = Color.Gray
        checkBoxPreviewColor.Checked = True
        checkBoxUseSSStyle.Checked = False
        numericUpDownOutline.Value = 2
        numericUpDownShadowWidth.Value = 1
        panelPrimaryColorSubStation.BackColor = Color.White
        panelSecondaryColor.BackColor = Color.Silver
        panelOutlineColor.BackColor = Color.Yellow
        panelBackColor.BackColor = Color.Black
        textBoxSampleText.Text = "Sample text!"
    End Sub

    ''' <summary>
    ''' Mirror of the rule in checkBoxRemoveAllEffects_CheckedChanged. Ticking this box unticks and
    ''' disables the plain remove option.
    ''' </summary>
    Private Sub checkBoxRemoveAllEffectsThenApply_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxRemoveAllEffectsThenApply.CheckedChanged
        If checkBoxRemoveAllEffectsThenApply.Checked Then
            checkBoxRemoveAllEffects.Checked = False
            checkBoxRemoveAllEffects.Enabled = False
        Else
            checkBoxRemoveAllEffects.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing write is skipped and the remaining keys are still
    ''' attempted. Booleans are written through implicit string conversion, which LoadSettings
    ''' compares against "true" after lowercasing.
    ''' </summary>
    Sub SaveSettings()
        On Error Resume Next
        Dim section As String = String.Empty
        ' The INI sits in the application's own folder, at the same path LoadSettings reads.
        Dim path As String = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"

        section = "FontStyle"
        INIModule.INIWrite_Ansi(path, section, "Name", comboBoxFontName.Text)
        INIModule.INIWrite_Ansi(path, section, "Size", numericUpDownFontSize.Value.ToString())
        ' colorStr is stored as-is. If it is empty, LoadSettings falls back to white.
        INIModule.INIWrite_Ansi(path, section, "Color", colorStr)
        INIModule.INIWrite_Ansi(path, section, "Bold", checkBoxFontBold.Checked)
        INIModule.INIWrite_Ansi(path, section, "Italic", checkBoxFontItalic.Checked)
        INIModule.INIWrite_Ansi(path, section, "Underline", checkBoxFontUnderline.Checked)
        ' Alignment is stored as the radio button name without its prefix, for example
        ' "BottomCenter". SetCheckedRadioBtn matches that same form.
        INIModule.INIWrite_Ansi(path, section, "Alignment", GetCheckedRadioBtn())
        INIModule.INIWrite_Ansi(path, section, "RemoveStyles", checkBoxRemoveAllEffects.Checked)
        INIModule.INIWrite_Ansi(path, section, "RemoveStylesBeforeApply", checkBoxRemoveAllEffectsThenApply.Checked)
        INIModule.INIWrite_Ansi(path, section, "PreviewColor", SEngine.ColorToHex(panelPreviewColor.BackColor))
        INIModule.INIWrite_Ansi(path, section, "PreviewColor", SEngine.ColorToHex(panelPreviewColor.BackColor))
        INIModule.INIWrite_Ansi(path, section, "PreviewColorEnabled", checkBoxPreviewColor.Checked)

        ' The section name contains a backslash and must be spelled identically in LoadSettings.
        section = "ASS\SSA-Style"
        INIModule.INIWrite_Ansi(path, section, "UseStyle", checkBoxUseSSStyle.Checked)
        INIModule.INIWrite_Ansi(path, section, "PrimaryColor", SEngine.ColorToHex(panelPrimaryColorSubStation.BackColor))
        INIModule.INIWrite_Ansi(path, section, "SecondaryColor", SEngine.ColorToHex(panelSecondaryColor.BackColor))
        INIModule.INIWrite_Ansi(path, section, "OutlineColor", SEngine.ColorToHex(panelOutlineColor.BackColor))
        INIModule.INIWrite_Ansi(path, section, "ShadowColor", SEngine.ColorToHex(panelBackColor.BackColor))
        INIModule.INIWrite_Ansi(path, section, "Outline", numericUpDownOutline.Value)
        INIModule.INIWrite_Ansi(path, section, "Shadow", numericUpDownShadowWidth.Value)

        'Custom colors
        Dim ss As New StringBuilder
        ' Each custom colour is written followed by a semicolon, so the stored list ends with ";".
        ' LoadSettings relies on this when sizing its array.
        For Each c As Integer In colorDialogSSAStyle.CustomColors
            ss.Append(c.ToString()).Append(";")
        Next
        INIModule.INIWrite_Ansi(path, "FontStyle", "CustomColors", ss.ToString())

    End Sub

    ''' <summary>
    ''' Returns the first checked radio button's name minus "radioButton", or "BottomCenter" if none
    ''' is checked. Every control in groupBoxAlignment is expected to be a RadioButton, since the
    ''' TryCast result is used without a check.
    ''' </summary>
    Function GetCheckedRadioBtn() As String
        For Each c As Control In groupBoxAlignment.Controls
            Dim Button As RadioButton = TryCast(c, RadioButton)
            If Button.Checked Then
                Return Button.Name.Replace("radioButton", "")
            End If
        Next
        Return radioButtonBottomCenter.Name.Replace("radioButton", "")
    End Function

    ''' <summary>
    ''' Checks the button whose stripped name equals radiobtnName. An unmatched name leaves the
    ''' current selection alone. Every control in groupBoxAlignment is expected to be a RadioButton
    ''' here too.
    ''' </summary>
    Sub SetCheckedRadioBtn(ByVal radiobtnName As String)
        For Each c As Control In groupBoxAlignment.Controls
            Dim Button As RadioButton = TryCast(c, RadioButton)
            If radiobtnName = Button.Name.Replace("radioButton", "") Then
                Button.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Without the INI file, the designer's control values stay. Each key that reads back empty
    ''' gets a fixed default instead. Assigning controls fires their handlers, so the preview and
    ''' the shared strings update as a side effect.
    ''' </summary>
    Sub LoadSettings()
        On Error Resume Next
        Dim section As String = String.Empty
        Dim path As String = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"

        If Not IO.File.Exists(path) Then Exit Sub

        section = "FontStyle"
        Dim FontName As String = INIModule.INIRead(path, section, "Name")
        Dim FontSize As String = INIModule.INIRead(path, section, "Size")
        Dim FontColor As String = INIModule.INIRead(path, section, "Color")
        Dim FontBold As String = INIModule.INIRead(path, section, "Bold")
        Dim FontItalic As String = INIModule.INIRead(path, section, "Italic")
        Dim FontUnderline As String = INIModule.INIRead(path, section, "Underline")
        Dim FontAlignment As String = INIModule.INIRead(path, section, "Alignment")
        Dim RemoveStyles As String = INIModule.INIRead(path, section, "RemoveStyles")
        Dim RemoveStylesBeforeApply As String = INIModule.INIRead(path, section, "RemoveStylesBeforeApply")
        Dim PreviewColor As String = INIModule.INIRead(path, section, "PreviewColor")
        Dim PreviewColorEnabled As String = INIModule.INIRead(path, section, "PreviewColorEnabled")

        comboBoxFontName.Text = If(FontName <> "", FontName, "Arial")
        ' Non-numeric text falls back to 22. A number outside the control's range makes the
        ' assignment fail, and On Error Resume Next then leaves the control unchanged.
        numericUpDownFontSize.Value = If(FontSize <> "" AndAlso IsNumeric(FontSize), Val(FontSize), 22)
        panelPrimaryColor.BackColor = If(FontColor <> "", SEngine.HexColorToRgbColor(FontColor), Color.White)
        ' Only a value that reads "true" after trimming and lowercasing ticks the box. Anything
        ' else, including empty, leaves it unticked.
        checkBoxFontBold.Checked = (FontBold.Trim.ToLower = "true")
        checkBoxFontItalic.Checked = (FontItalic.Trim.ToLower = "true")
        checkBoxFontUnderline.Checked = (FontUnderline.Trim.ToLower = "true")
        If FontAlignment <> "" Then
            SetCheckedRadioBtn(FontAlignment)
        Else
            radioButtonBottomCenter.Checked = True
        End If
        ' Order matters if both keys are true. The first assignment unticks and disables the
        ' second box. The second assignment then ticks it anyway, and its handler unticks
        ' RemoveAllEffects. The saved state ends as "remove then apply" only.
        checkBoxRemoveAllEffects.Checked = (RemoveStyles.Trim.ToLower = "true")
        checkBoxRemoveAllEffectsThenApply.Checked = (RemoveStylesBeforeApply.Trim.ToLower = "true")
        checkBoxPreviewColor.Checked = (PreviewColorEnabled.Trim.ToLower = "true")
        panelPreviewColor.BackColor = If(PreviewColor <> "", SEngine.HexColorToRgbColor(PreviewColor), Color.Gray)

        section = "ASS\SSA-Style"

        Dim UseStyle As String = INIModule.INIRead(path, section, "UseStyle")
        Dim PrimaryColor As String = INIModule.INIRead(path, section, "PrimaryColor")
        Dim SecondaryColor As String = INIModule.INIRead(path, section, "SecondaryColor")
        Dim OutlineColor As String = INIModule.INIRead(path, section, "OutlineColor")
        Dim ShadowColor As String = INIModule.INIRead(path, section, "ShadowColor")
        Dim Outline As String = INIModule.INIRead(path, section, "Outline")
        Dim Shadow As String = INIModule.INIRead(path, section, "Shadow")
        Dim MarginL As String = INIModule.INIRead(path, section, "MarginLeft")
        Dim MarginR As String = INIModule.INIRead(path, section, "MarginRight")
        Dim MarginV As String = INIModule.INIRead(path, section, "MarginVertical")

        checkBoxUseSSStyle.Checked = (UseStyle.Trim.ToLower = "true")
        ' The sync handlers make this assignment overwrite the panelPrimaryColor value set above.
        ' The SubStation primary colour therefore wins for both panels and for colorStr.
        panelPrimaryColorSubStation.BackColor = If(PrimaryColor <> "", SEngine.HexColorToRgbColor(PrimaryColor), Color.White)
        panelSecondaryColor.BackColor = If(SecondaryColor <> "", SEngine.HexColorToRgbColor(SecondaryColor), Color.White)
        panelOutlineColor.BackColor = If(OutlineColor <> "", SEngine.HexColorToRgbColor(OutlineColor), Color.Yellow)
        panelBackColor.BackColor = If(ShadowColor <> "", SEngine.HexColorToRgbColor(ShadowColor), Color.Black)
        numericUpDownOutline.Value = If(Outline <> "" AndAlso IsNumeric(Outline), CDec(Outline), 2)
        numericUpDownShadowWidth.Value = If(Shadow <> "" AndAlso IsNumeric(Shadow), CDec(Shadow), 1)

        Dim ColorCodes As String = INIModule.INIRead(path, "FontStyle", "CustomColors")
        If ColorCodes.Trim <> "" Then
            ' New Integer(16) holds 17 slots, 0 to 16. Sixteen saved values plus the empty piece
            ' after the trailing semicolon make 17 pieces, and that last piece becomes 0 through
            ' Val.
            Dim CustomColors As Integer() = New Integer(16) {}

            Dim index As Integer = 0
            For Each colorCode As String In ColorCodes.Split(";"c)
                CustomColors(index) = CInt(Val(colorCode))
                index += 1
            Next
            colorDialogSSAStyle.CustomColors = CustomColors
        End If
    End Sub

    ''' <summary>
    ''' On OK the switches are rebuilt from scratch: SENormal is reset first, then either everything
    ''' is cleared for "remove all" or each switch is set from its control.
    ''' </summary>
    Private Sub EditFont_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If IsOK Then

            SEngine.SE.SENormal = ""
            If checkBoxRemoveAllEffects.Checked Then
                ' Remove-all emits only " /n" and blanks every other switch, whatever the controls
                ' show.
                SEngine.SE.SENormal = " /n"

                SEngine.SE.SEFont = ""
                SEngine.SE.SEColor = ""
                SEngine.SE.SEBold = ""
                SEngine.SE.SEItalic = ""
                SEngine.SE.SEUnderLine = ""
                SEngine.SE.SEAlign = ""
                SEngine.SE.SESize = ""
                SEngine.SE.SEASSAStyle = ""

            Else

                ' Remove-then-apply also emits " /n", but the style switches below are still
                ' built.
                If checkBoxRemoveAllEffectsThenApply.Checked Then
                    SEngine.SE.SENormal = " /n"
                End If

                ' Values equal to the defaults (Arial, "#ffffff", size 22, the "{\an2}"
                ' alignment) are left out of the converter options.
                SEngine.SE.SEFont = If(comboBoxFontName.Text <> "Arial", " /font:" & """" & comboBoxFontName.Text & """", "")
                ' The plain /color switch is used only without the SubStation style. With that
                ' style ticked, the color switch carries a full tag block instead, and colorStr is
                ' ignored.
                If colorStr <> "" AndAlso Not checkBoxUseSSStyle.Checked Then
                    SEngine.SE.SEColor = If(colorStr <> "#ffffff", " /color:" & colorStr, "")
                ElseIf checkBoxUseSSStyle.Checked Then
                    'Assembles subtitle format tags
                    Dim ColorCode As String = ""

                    Dim border As String = ""
                    ' A zero outline or shadow leaves its tag out. With outline 2 and shadow 1,
                    ' the format below yields \bord2\shad1 followed by the four \Nc colour tags,
                    ' each ending with "&".
                    border = If(numericUpDownOutline.Value <= 0, "", "\bord" & numericUpDownOutline.Value.ToString)
                    Dim shadow As String = ""
                    shadow = If(numericUpDownShadowWidth.Value <= 0, "", "\shad" & numericUpDownShadowWidth.Value.ToString)

                    ColorCode = String.Format("{0}{5}\1c{1}&\2c{2}&\3c{3}&\4c{4}&", border, SEngine.GetSsaColorString(panelPrimaryColorSubStation.BackColor), SEngine.GetSsaColorString(panelSecondaryColor.BackColor), SEngine.GetSsaColorString(panelOutlineColor.BackColor), SEngine.GetSsaColorString(panelBackColor.BackColor), shadow)

                    ' The tag block is wrapped in braces and then in double quotes, so it is
                    ' passed as a single argument.
                    SEngine.SE.SEColor = " /color:" & """" & "{" & ColorCode & "}" & """"
                    ' The /assa switch is emitted only together with the SubStation tag block.
                    SEngine.SE.SEASSAStyle = " /assa"
                End If

                SEngine.SE.SEBold = If(checkBoxFontBold.Checked, " /b", "")
                SEngine.SE.SEItalic = If(checkBoxFontItalic.Checked, " /i", "")
                SEngine.SE.SEUnderLine = If(checkBoxFontUnderline.Checked, " /u", "")
                ' alignStr must match the bottom-centre tag character for character to leave out
                ' /align. Any other value is passed on.
                SEngine.SE.SEAlign = If(alignStr <> "{\an2}", " /align:" & alignStr, "")

                ' Size 22 is the default and emits nothing. Any other value is written as the
                ' control's decimal text.
                SEngine.SE.SESize = If(numericUpDownFontSize.Value = 22, "", " /size:" & numericUpDownFontSize.Value.ToString)
            End If

            ' Settings are saved only on OK, so a cancelled session leaves the INI as it was.
            SaveSettings()
            Main.B_Fonts.Checked = True

        Else
            ' Cancel clears every switch and both shared strings. They stay empty until the next
            ' dialog's handlers refill them.
            SEngine.SE.SENormal = ""
            SEngine.SE.SEFont = ""
            SEngine.SE.SEColor = ""
            SEngine.SE.SEBold = ""
            SEngine.SE.SEItalic = ""
            SEngine.SE.SEUnderLine = ""
            SEngine.SE.SEAlign = ""
            SEngine.SE.SESize = ""
            SEngine.SE.SEASSAStyle = ""
            colorStr = ""
            alignStr = ""
            Main.B_Fonts.Checked = False
        End If
    End Sub

#Region "SSA STYLE"

    ''' <summary>
    ''' Both primary panels are updated, and colorStr follows through their BackColorChanged
    ''' handlers. The preview redraws even when the colour dialog is cancelled.
    ''' </summary>
    Private Sub panelPrimaryColorSubStation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPrimaryColorSubStation.Click
        colorDialogSSAStyle.Color = panelPrimaryColorSubStation.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelPrimaryColor.BackColor = colorDialogSSAStyle.Color
            panelPrimaryColorSubStation.BackColor = colorDialogSSAStyle.Color
        End If
        GeneratePreviewReal()
    End Sub

    Private Sub panelSecondaryColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelSecondaryColor.Click
        colorDialogSSAStyle.Color = panelSecondaryColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelSecondaryColor.BackColor = colorDialogSSAStyle.Color
        End If
        GeneratePreviewReal()
    End Sub

    Private Sub panelOutlineColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelOutlineColor.Click
        colorDialogSSAStyle.Color = panelOutlineColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelOutlineColor.BackColor = colorDialogSSAStyle.Color
        End If
        GeneratePreviewReal()
    End Sub

    Private Sub panelBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelBackColor.Click
        colorDialogSSAStyle.Color = panelBackColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            panelBackColor.BackColor = colorDialogSSAStyle.Color
        End If
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownOutline_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericUpDownOutline.ValueChanged
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownShadowWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericUpDownShadowWidth.ValueChanged
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginRight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginVertical_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The colour and border groups are usable only while the SubStation style is on, matching the
    ''' preview, which draws shadow and outline only in that case.
    ''' </summary>
    Private Sub checkBoxUseSSStyle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxUseSSStyle.CheckedChanged
        groupBoxColors.Enabled = checkBoxUseSSStyle.Checked
        groupBoxBorder.Enabled = checkBoxUseSSStyle.Checked
        GeneratePreviewReal()
    End Sub

#End Region

    ''' <summary>
    ''' A blank or whitespace-only box falls back to the default sample text, so the preview always
    ''' has something to measure and draw.
    ''' </summary>
    Private Sub textBoxSampleText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBoxSampleText.TextChanged
        If textBoxSampleText.Text.Trim = "" Then
            sampleText = "Sample Text!"
        Else
            sampleText = textBoxSampleText.Text
        End If
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' This handler copies the chosen preview colour to the picture box and switches between the
    ''' checkerboard and the plain background. The background shows only through the transparent
    ''' bitmap.
    ''' </summary>
    Private Sub checkBoxPreviewColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxPreviewColor.CheckedChanged
        ShowPreviewBackColor = checkBoxPreviewColor.Checked
        pictureBoxPreview.BackColor = panelPreviewColor.BackColor
        GeneratePreviewReal()
    End Sub

End Class
End Namespace
