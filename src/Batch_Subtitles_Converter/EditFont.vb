' Lets the user pick a subtitle font, colour, style flags, screen alignment and optional ASS/SSA
' border, shadow and colour values, shows a live preview bitmap of sample text, and keeps the
' choices in BatchSubtitlesConverter.ini in the program folder. On load it fills the font list and
' reads the ini while previews are held back, then draws once. After that, nearly every control
' event redraws through GeneratePreviewReal. When the form closes, AtClosing turns the current
' choices into switch strings in the shared argListStyle, but only if Apply has set the shared
' useStyle flag; otherwise it clears the shared results. The colour panel and radio button
' handlers keep colorStr and alignStr current, and AtClosing reads both when it builds the
' switches.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Text
Imports System.IO

Namespace Batch_Subtitles_Converter
Public Partial Class EditFont
    Inherits Form
    ''' <summary>
    ''' Switch strings built by AtClosing, such as /bold or /size:28; the list is cleared and
    ''' rebuilt on every close.
    ''' </summary>
    Public Shared argListStyle As New List(Of String)
    ''' <summary>
    ''' Set to True only by the Apply button in this file; because it is shared, it stays True for
    ''' later openings once Apply has been used.
    ''' </summary>
    Public Shared useStyle As Boolean = False
    ''' <summary>
    ''' Hex text of the primary colour, refreshed whenever either primary colour panel changes; it
    ''' is written to the ini as FontStyle Color and used for /color.
    ''' </summary>
    Public Shared colorStr As String = ""
    ''' <summary>
    ''' Alignment tag from SEngine.GetAlignmentTag, set by the alignment radio buttons'
    ''' CheckedChanged handlers; AtClosing compares it with {\an2}.
    ''' </summary>
    Public Shared alignStr As String = ""

    ''' <summary>
    ''' When True, the preview outline is drawn in the back colour instead of the outline colour.
    ''' </summary>
    Private isSubStationAlpha As Boolean = False
    ''' <summary>
    ''' Gate for GeneratePreviewReal; it is False during load so that the many control changes made
    ''' by LoadSettings do not each render a bitmap.
    ''' </summary>
    Private showPreview As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Puts every control back to its built-in value without touching the ini; the changes raise
    ''' the controls' own events, which refresh colorStr, alignStr and the preview, and nothing is
    ''' stored until Save or Apply.
    ''' </summary>
    Private Sub DefaultSettings()
        comboBoxFontName.Text = "Default"
        panelPrimaryColor.BackColor = Color.White
        checkBoxFontBold.Checked = False
        checkBoxFontItalic.Checked = False
        checkBoxFontUnderline.Checked = False
        radioButtonBottomCenter.Checked = True
        ' 22 matches the size AtClosing treats as the default, so a reset size adds no /size
        ' switch.
        numericUpDownFontSize.Value = 22
        checkBoxRemoveAllEffects.Checked = False
        checkBoxRemoveAllEffectsThenApply.Checked = False
        panelPreviewColor.BackColor = Color.Gray
        pictureBoxPreview.BackColor = Color.Gray
        checkBoxPreviewColor.Checked = True

        'Reset all the subsection defaults
        checkBoxUseSSStyle.Checked = False
        numericUpDownOutline.Value = 2
        numericUpDownShadowWidth.Value = 1
        panelPrimaryColorSubStation.BackColor = Color.White
        panelSecondaryColor.BackColor = Color.Silver
        panelOutlineColor.BackColor = Color.Yellow
        panelBackColor.BackColor = Color.Black
        textBoxSampleText.Text = "Sample Text!"
    End Sub

    ''' <summary>
    ''' Fills the font list with the Default entry followed by every installed family name; Default
    ''' means Arial in the preview and no /font switch.
    ''' </summary>
    Public Sub LoadFonts()
        comboBoxFontName.Items.Clear()
        comboBoxFontName.Items.Add("Default")
        For Each font As FontFamily In FontFamily.Families
            ' A family that throws while its name is read is skipped instead of ending the list.
            Try
                comboBoxFontName.Items.Add(font.Name)
            Catch
            End Try
        Next
        ' An existing selection is kept; only an empty box falls back to Default.
        If comboBoxFontName.Text = "" Then
            comboBoxFontName.Text = "Default"
        End If
    End Sub

    ''' <summary>
    ''' Returns the checked button's name without the radioButton prefix, so radioButtonTopRight
    ''' gives TopRight, the form stored under Alignment; with no button checked it returns
    ''' BottomCenter.
    ''' </summary>
    Private Function GetCheckedRadioBtn() As String
        For Each c As Control In groupBoxAlignment.Controls
            Dim _radiobtn As RadioButton = TryCast(c, RadioButton)
            If _radiobtn.Checked Then
                Return (_radiobtn.Name.Replace("radioButton", ""))
            End If
        Next
        Return radioButtonBottomCenter.Name.Replace("radioButton", "")
    End Function

    ''' <summary>
    ''' Inverse of GetCheckedRadioBtn: it checks the button whose stripped name equals radiobtnName,
    ''' and a name that matches no button checks nothing and leaves the current choice.
    ''' </summary>
    Private Sub SetCheckedRadioBtn(ByVal radiobtnName As String)
        For Each c As Control In groupBoxAlignment.Controls
            Dim _radiobtn As RadioButton = TryCast(c, RadioButton)
            If radiobtnName = _radiobtn.Name.Replace("radioButton", "") Then
                _radiobtn.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes every setting to the ini under the FontStyle and ASS\SSA-Style sections; On Error
    ''' Resume Next skips any write that fails and carries on with the rest.
    ''' </summary>
    Public Sub SaveSettings()
        On Error Resume Next
        Dim MyIniFile As String
        Dim iniSection As String = String.Empty
        MyIniFile = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"
        'Font
        iniSection = "FontStyle"
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Name", comboBoxFontName.Text)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Size", numericUpDownFontSize.Value.ToString())
        ' colorStr is saved rather than the panel, so the stored value is whatever the last
        ' primary-colour change produced.
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Color", colorStr)
        ' Boolean values are stored as the text True or False, which LoadSettings compares with
        ' true after trimming and lower-casing.
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Bold", checkBoxFontBold.Checked)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Italic", checkBoxFontItalic.Checked)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Underline", checkBoxFontUnderline.Checked)
        ' Stored as the stripped button name, which LoadSettings hands back to SetCheckedRadioBtn.
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Alignment", GetCheckedRadioBtn())
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "RemoveStyles", checkBoxRemoveAllEffects.Checked)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "RemoveStylesBeforeApply", checkBoxRemoveAllEffectsThenApply.Checked)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "PreviewColor", SEngine.ColorToHex(panelPreviewColor.BackColor))
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "PreviewColor", SEngine.ColorToHex(panelPreviewColor.BackColor))
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "PreviewColorEnabled", checkBoxPreviewColor.Checked)
        iniSection = "ASS\SSA-Style"
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "UseStyle", checkBoxUseSSStyle.Checked)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "PrimaryColor", SEngine.ColorToHex(panelPrimaryColorSubStation.BackColor))
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "SecondaryColor", SEngine.ColorToHex(panelSecondaryColor.BackColor))
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "OutlineColor", SEngine.ColorToHex(panelOutlineColor.BackColor))
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "ShadowColor", SEngine.ColorToHex(panelBackColor.BackColor))
        ' Decimal text follows the current culture, so 2.5 may be stored as "2,5"; LoadSettings
        ' reads it back with CDec in the same culture.
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Outline", numericUpDownOutline.Value)
        INIModule.INIWrite_Ansi(MyIniFile, iniSection, "Shadow", numericUpDownShadowWidth.Value)
        Dim sb As New StringBuilder()
        Dim i As Integer
        ' Each custom colour is followed by a semicolon, so the dialog's 16 colours become 16
        ' numbers and a trailing ';'.
        For Each i In colorDialogSSAStyle.CustomColors
            sb.Append(i.ToString()).Append(";")
        Next
        ' Kept in FontStyle, which is where LoadSettings looks for it.
        INIModule.INIWrite_Ansi(MyIniFile, "FontStyle", "CustomColors", sb.ToString)
    End Sub

    ''' <summary>
    ''' Reads the ini back into the controls, falling back to a built-in value for each missing or
    ''' empty key, and returns at once if the file does not exist. Under On Error Resume Next, a
    ''' value that cannot be applied, such as a size outside the spin box range, is skipped and the
    ''' control keeps what it had.
    ''' </summary>
    Public Sub LoadSettings()
        On Error Resume Next
        ' The local useStyle string hides the shared Boolean of the same name, so reading UseStyle
        ' below never changes the shared flag.
        Dim customColorstr, fontName, fontSize, fontColor, bold, italic, underline, alignment, removeStyles, removeStylesBeforeApply, previewColor, previewColorEnabled, useStyle, primaryColor, secondaryColor, outlineColor, shadowColor, outline, shadow, MarginLeft, MarginRight, marginVertical As String
        Dim MyIniFile As String
        Dim iniSection As String = String.Empty
        MyIniFile = My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.ini"
        If Not File.Exists(MyIniFile) Then
            Exit Sub
        End If
        'Font
        iniSection = "FontStyle"
        fontName = INIModule.INIRead(MyIniFile, iniSection, "Name")
        fontSize = INIModule.INIRead(MyIniFile, iniSection, "Size")
        fontColor = INIModule.INIRead(MyIniFile, iniSection, "Color")
        bold = INIModule.INIRead(MyIniFile, iniSection, "Bold")
        italic = INIModule.INIRead(MyIniFile, iniSection, "Italic")
        underline = INIModule.INIRead(MyIniFile, iniSection, "Underline")
        alignment = INIModule.INIRead(MyIniFile, iniSection, "Alignment")
        removeStyles = INIModule.INIRead(MyIniFile, iniSection, "RemoveStyles")
        removeStylesBeforeApply = INIModule.INIRead(MyIniFile, iniSection, "RemoveStylesBeforeApply")
        previewColor = INIModule.INIRead(MyIniFile, iniSection, "PreviewColor")
        previewColorEnabled = INIModule.INIRead(MyIniFile, iniSection, "PreviewColorEnabled")

        'Set the values
        comboBoxFontName.Text = If(fontName <> "", fontName, "Default")
        ' Val returns a Double, which is narrowed to the spin box's Decimal; a stored "28" gives
        ' 28, and empty or non-numeric text gives 22.
        numericUpDownFontSize.Value = If(fontSize <> "" AndAlso IsNumeric(fontSize), Val(fontSize), 22)
        ' Setting this panel raises its BackColorChanged handler, which refreshes colorStr and
        ' copies the colour to the SubStation primary panel.
        panelPrimaryColor.BackColor = If(fontColor <> "", SEngine.HexColorToRgbColor(fontColor), Color.White)
        ' Only text equal to true after trimming and lower-casing checks the box; an empty or
        ' missing value leaves it unchecked.
        checkBoxFontBold.Checked = (bold.Trim().ToLower() = "true")
        checkBoxFontItalic.Checked = (italic.Trim().ToLower() = "true")
        checkBoxFontUnderline.Checked = (underline.Trim().ToLower() = "true")

        ' An empty alignment falls back to bottom centre.
        If alignment <> "" Then
            SetCheckedRadioBtn(alignment)
        Else
            radioButtonBottomCenter.Checked = True
        End If
        checkBoxRemoveAllEffects.Checked = (removeStyles.Trim().ToLower() = "true")
        checkBoxRemoveAllEffectsThenApply.Checked = (removeStylesBeforeApply.Trim().ToLower() = "true")
        checkBoxPreviewColor.Checked = (previewColorEnabled.Trim().ToLower() = "true")
        panelPreviewColor.BackColor = If(previewColor <> "", SEngine.HexColorToRgbColor(previewColor), Color.Gray)
        ' The picture box takes the same colour, which shows behind the transparent bitmap when
        ' the checkerboard is not drawn.
        pictureBoxPreview.BackColor = panelPreviewColor.BackColor

        'SubStation section
        iniSection = "ASS\SSA-Style"
        useStyle = INIModule.INIRead(MyIniFile, iniSection, "UseStyle")
        primaryColor = INIModule.INIRead(MyIniFile, iniSection, "PrimaryColor")
        secondaryColor = INIModule.INIRead(MyIniFile, iniSection, "SecondaryColor")
        outlineColor = INIModule.INIRead(MyIniFile, iniSection, "OutlineColor")
        shadowColor = INIModule.INIRead(MyIniFile, iniSection, "ShadowColor")
        outline = INIModule.INIRead(MyIniFile, iniSection, "Outline")
        shadow = INIModule.INIRead(MyIniFile, iniSection, "Shadow")
        MarginLeft = INIModule.INIRead(MyIniFile, iniSection, "MarginLeft")
        MarginRight = INIModule.INIRead(MyIniFile, iniSection, "MarginRight")
        marginVertical = INIModule.INIRead(MyIniFile, iniSection, "MarginVertical")

        'Set the values
        checkBoxUseSSStyle.Checked = (useStyle.Trim().ToLower() = "true")
        ' The BackColorChanged handlers link this panel to panelPrimaryColor, so this value also
        ' replaces the font colour set above.
        panelPrimaryColorSubStation.BackColor = If(primaryColor <> "", SEngine.HexColorToRgbColor(primaryColor), Color.White)
        panelSecondaryColor.BackColor = If(secondaryColor <> "", SEngine.HexColorToRgbColor(secondaryColor), Color.White)
        panelOutlineColor.BackColor = If(outlineColor <> "", SEngine.HexColorToRgbColor(outlineColor), Color.Yellow)
        panelBackColor.BackColor = If(shadowColor <> "", SEngine.HexColorToRgbColor(shadowColor), Color.Black)
        ' Empty or non-numeric text falls back to an outline of 2 here and a shadow of 1 on the
        ' next line.
        numericUpDownOutline.Value = If(outline <> "" AndAlso IsNumeric(outline), CDec(outline), 2)
        numericUpDownShadowWidth.Value = If(shadow <> "" AndAlso IsNumeric(shadow), CDec(shadow), 1)
        customColorstr = INIModule.INIRead(MyIniFile, "FontStyle", "CustomColors")
        If customColorstr.Trim() <> "" Then
            ' The array holds indices 0 to 16. Sixteen saved colours with their trailing ';' split
            ' into 17 pieces, and Val turns the last, empty piece into 0, so every piece fits.
            Dim color As Integer() = New Integer(16) {}
            Dim colorNum As Integer = 0
            Dim sa As String
            For Each sa In customColorstr.Split(";"c)
                ' Entries past the 17th raise an out-of-range error, which is skipped, so they are
                ' dropped.
                color(colorNum) = CInt(Val(sa))
                colorNum += 1
            Next
            ' The parsed array replaces the dialog's custom colours, so they appear the next time
            ' any colour panel opens the dialog.
            colorDialogSSAStyle.CustomColors = color
        End If
    End Sub

    ''' <summary>
    ''' Renders the sample text into a new bitmap the size of the preview box. It paints an optional
    ''' checkerboard, turns the text into a GraphicsPath with TextDraw.DrawText at a position chosen
    ''' by the alignment buttons, adds optional shadow copies and an outline, and then fills the
    ''' path.
    ''' </summary>
    Private Sub GeneratePreviewReal()
        If Not showPreview Then
            Exit Sub
        End If
        ' The old image is disposed before the new one replaces it at the end, so repeated redraws
        ' do not pile up bitmaps.
        If pictureBoxPreview.Image IsNot Nothing Then
            pictureBoxPreview.Image.Dispose()
        End If
        Dim bmp = New Bitmap(pictureBoxPreview.Width, pictureBoxPreview.Height)
        Using g = Graphics.FromImage(bmp)

            ' With the preview colour off, a checkerboard of 9-pixel cells is painted: rows whose
            ' y is a multiple of 18 start with a light grey cell and the others with a white smoke
            ' cell, so cells at (0,0) and (9,9) are light grey while (9,0) and (0,9) are white
            ' smoke. With it on, the bitmap stays transparent.
            If Not checkBoxPreviewColor.Checked Then
                For y = 0 To bmp.Height - 1 Step 9
                    For X As Integer = 0 To bmp.Width - 1 Step 9
                        Dim c = Color.WhiteSmoke

                        If y Mod 18 = 0 Then
                            If X Mod 18 = 0 Then
                                c = Color.LightGray
                            End If
                        Else
                            If X Mod 18 <> 0 Then
                                c = Color.LightGray
                            End If
                        End If

                        Using cellBrush As New SolidBrush(c)
                            g.FillRectangle(cellBrush, X, y, 9, 9)
                        End Using
                    Next
                Next
            End If

            ' Default maps to Arial; if building the font throws, the form's own font in regular
            ' style is used so the preview still draws.
            Dim f As Font
            Try
                If comboBoxFontName.Text = "Default" Then
                    f = New Font("Arial", Convert.ToSingle(numericUpDownFontSize.Value))
                Else
                    f = New Font(comboBoxFontName.Text, Convert.ToSingle(numericUpDownFontSize.Value))
                End If
            Catch
                f = New Font(Font, FontStyle.Regular)
            End Try

            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias

            Dim stringFormat As StringFormat = New StringFormat()
            stringFormat.Alignment = StringAlignment.Near
            stringFormat.LineAlignment = StringAlignment.Near
            Dim p As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
            Dim newLine As Boolean = False
            Dim sb As StringBuilder = New StringBuilder()

            sb.Append(textBoxSampleText.Text)
            ' Width and height are measured with TextDraw, taking the bold flag into account, plus
            ' 1 pixel each, and they drive the placement below.
            Dim textW As Single = TextDraw.MeasureTextWidth(f, sb.ToString, checkBoxFontBold.Checked) + 1
            Dim textH As Single = TextDraw.MeasureTextHeight(f, sb.ToString, checkBoxFontBold.Checked) + 1
            Dim x1 As Single = 0

            ' Left alignment places x1 at -5, right at the width minus the text minus 5, and
            ' centre at half the free space minus 5; a 300-pixel bitmap and 101-pixel text give x1
            ' = 94.5 when centred.
            If radioButtonTopLeft.Checked OrElse radioButtonMiddleLeft.Checked OrElse radioButtonBottomLeft.Checked Then
                x1 = -5
            ElseIf radioButtonTopRight.Checked OrElse radioButtonMiddleRight.Checked OrElse radioButtonBottomRight.Checked Then
                x1 = bmp.Width - textW - 5
            Else
                x1 = (bmp.Width - textW) / 2 - 5
            End If

            ' Top leaves 2 pixels above the text, middle splits the free height, and bottom leaves
            ' 2 pixels below; a height of 100 and a text height of 31 give y1 = 67 at the bottom.
            Dim y1 As Single = 2
            If radioButtonTopLeft.Checked OrElse radioButtonTopCenter.Checked OrElse radioButtonTopRight.Checked Then
                y1 = 2
            ElseIf radioButtonMiddleLeft.Checked OrElse radioButtonMiddleCenter.Checked OrElse radioButtonMiddleRight.Checked Then
                y1 = (bmp.Height - textH) / 2
            Else
                y1 = bmp.Height - textH - 2
            End If

            Dim leftMargin As Integer = 0
            Dim pathPointsStart As Integer = -1
            ' Builds the glyph outlines of the sample text into path p, which both the outline and
            ' the final fill use.
            TextDraw.DrawText(f, stringFormat, p, sb, checkBoxFontItalic.Checked, checkBoxFontBold.Checked, checkBoxFontUnderline.Checked, x1, y1, newLine, leftMargin, pathPointsStart)
            ' The drawing order is shadow first, then outline, then fill, so the text body sits on
            ' top.
            If checkBoxUseSSStyle.Checked Then
                ' Convert.ToInt32 rounds the Decimal half to even, so an outline of 2.5 becomes a
                ' pen width of 2 and 3.5 becomes 4.
                Dim outlineWidth As Integer = Convert.ToInt32(numericUpDownOutline.Value)

                If numericUpDownShadowWidth.Value > 0 Then
                    ' Each pass builds a separate copy of the text offset on both axes by the
                    ' outline width plus the pass index, filled with the back colour at alpha 200;
                    ' an outline of 2 and a shadow of 3 give copies offset by 2, 3 and 4 pixels.
                    For i = 0 To Convert.ToInt32(numericUpDownShadowWidth.Value) - 1
                        Dim p1 As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()
                        sb = New StringBuilder()
                        sb.Append(textBoxSampleText.Text)
                        Dim shadowPathPointsStart As Integer = -1
                        TextDraw.DrawText(f, stringFormat, p1, sb, checkBoxFontItalic.Checked, checkBoxFontBold.Checked, checkBoxFontUnderline.Checked, x1 + i + outlineWidth, y1 + i + outlineWidth, newLine, leftMargin, shadowPathPointsStart)
                        g.FillPath(New SolidBrush(Color.FromArgb(200, panelBackColor.BackColor)), p1)
                    Next
                End If

                ' The pen is centred on the path, so half its width falls inside the glyphs and is
                ' covered by the fill that follows.
                If outlineWidth > 0 Then
                    If isSubStationAlpha Then
                        g.DrawPath(New Pen(panelBackColor.BackColor, outlineWidth), p)
                    Else
                        g.DrawPath(New Pen(panelOutlineColor.BackColor, outlineWidth), p)
                    End If
                End If
            End If

            g.FillPath(New SolidBrush(panelPrimaryColor.BackColor), p)
        End Using

        ' The picture box keeps this bitmap until the next redraw disposes it.
        pictureBoxPreview.Image = bmp
    End Sub

    ''' <summary>
    ''' Runs on every close path through FormClosing. When useStyle is set, it rebuilds argListStyle
    ''' from the controls and saves the settings; otherwise it empties the shared results so nothing
    ''' from an earlier session is applied.
    ''' </summary>
    Public Sub AtClosing()
        If useStyle Then
            argListStyle.Clear()
            ' Remove all effects yields only /fontnormal and skips every other switch; the
            ' then-apply option puts /fontnormal first and adds the chosen style after it.
            If checkBoxRemoveAllEffects.Checked Then
                argListStyle.Add("/fontnormal")
            Else
                If checkBoxRemoveAllEffectsThenApply.Checked Then
                    argListStyle.Add("/fontnormal")
                End If
                If comboBoxFontName.Text <> "Default" Then
                    ' The family name is wrapped in double quotes, giving for example /font:"Times
                    ' New Roman".
                    argListStyle.Add("/font:" & """" & comboBoxFontName.Text & """")
                End If

                ' Without the ASS\SSA style a non-empty colorStr gives the plain /color; with it the
                ' ASS block carries the colours instead. Only the exact string "#ffffff" counts as
                ' white here, and white adds an empty entry rather than /color.
                If colorStr <> "" AndAlso Not checkBoxUseSSStyle.Checked Then
                    argListStyle.Add(If(colorStr <> "#ffffff", "/color:" & colorStr, ""))
                ElseIf checkBoxUseSSStyle.Checked Then
                    Dim c As String = ""

                    Dim border As String = ""

                    Dim shadow As String = ""

                    ' A zero or negative width leaves the tag out; a positive outline becomes
                    ' \bord followed by its value, and the shadow below works the same way with
                    ' \shad.
                    border = If(numericUpDownOutline.Value <= 0, "", "\bord" & numericUpDownOutline.Value.ToString())

                    shadow = If(numericUpDownShadowWidth.Value <= 0, "", "\shad" & numericUpDownShadowWidth.Value.ToString())

                    ' Border and shadow come first, then the four colours as \1c to \4c, each
                    ' closed by &; the result is wrapped in braces and quotes for /color and
                    ' followed by /assstyle.
                    c = String.Format("{0}{5}\1c{1}&\2c{2}&\3c{3}&\4c{4}&", border, SEngine.GetSsaColorString(panelPrimaryColorSubStation.BackColor), SEngine.GetSsaColorString(panelSecondaryColor.BackColor), SEngine.GetSsaColorString(panelOutlineColor.BackColor), SEngine.GetSsaColorString(panelBackColor.BackColor), shadow)
                    argListStyle.Add("/color:" & """" & "{" & c & "}" & """")
                    argListStyle.Add("/assstyle")
                End If

                If checkBoxFontBold.Checked Then
                    argListStyle.Add("/bold")
                End If
                If checkBoxFontItalic.Checked Then
                    argListStyle.Add("/italic")
                End If
                If checkBoxFontUnderline.Checked Then
                    argListStyle.Add("/underline")
                End If
                ' /align is left out only when alignStr is the bottom-centre tag exactly.
                If alignStr <> "{\an2}" Then
                    argListStyle.Add("/align:" & alignStr)
                End If
                ' 22 is treated as the default size, so only other sizes add /size.
                If numericUpDownFontSize.Value <> 22 Then
                    argListStyle.Add("/size:" & numericUpDownFontSize.Value.ToString())
                End If
            End If
            SaveSettings()
        Else
            argListStyle.Clear()
            colorStr = ""
            alignStr = ""
        End If
    End Sub

    ''' <summary>
    ''' showPreview stays False while the fonts and settings load, so the control events they raise
    ''' skip rendering; a single preview is drawn afterwards.
    ''' </summary>
    Private Sub EditFont_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ResizeRedraw = True
        AutoScaleMode = AutoScaleMode.Font
        showPreview = False
        LoadFonts()
        LoadSettings()
        showPreview = True
        GeneratePreviewReal()
    End Sub

    Private Sub EditFont_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
    End Sub

    ''' <summary>
    ''' Also handles DropDownClosed, so closing the list redraws even when the selected index did
    ''' not change.
    ''' </summary>
    Private Sub comboBoxFontName_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboBoxFontName.SelectedIndexChanged, comboBoxFontName.DropDownClosed
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Setting useStyle before Close makes the FormClosing path build argListStyle and save once
    ''' more.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonApply.Click
        useStyle = True
        ' Saved first, as checking Apply Style loads the fonts and settings into this dialog again.
        SaveSettings()
        MainForm.ApplyStyleToolStripMenuItem.Checked = True
        Close()
    End Sub

    ''' <summary>
    ''' Save stores the settings in the ini but leaves useStyle as it was, so the switches are built
    ''' on close only if Apply has been used before.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSave.Click
        SaveSettings()
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling the colour dialog changes nothing and does not redraw; OK updates both primary
    ''' panels and colorStr, then redraws.
    ''' </summary>
    Private Sub panelPrimaryColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelPrimaryColor.Click
        colorDialogSSAStyle.Color = panelPrimaryColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelPrimaryColor.BackColor = colorDialogSSAStyle.Color
            panelPrimaryColorSubStation.BackColor = colorDialogSSAStyle.Color
            colorStr = SEngine.ColorToHex(colorDialogSSAStyle.Color)
            GeneratePreviewReal()
        End If
    End Sub

    ''' <summary>
    ''' The two BackColorChanged handlers copy the colour to each other; the exchange stops because
    ''' setting a control's BackColor to the colour it already has raises no change event.
    ''' </summary>
    Private Sub panelPrimaryColor_BackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles panelPrimaryColor.BackColorChanged
        colorStr = SEngine.ColorToHex(panelPrimaryColor.BackColor)
        panelPrimaryColorSubStation.BackColor = panelPrimaryColor.BackColor
    End Sub

    Private Sub panelPrimaryColorSubStation_BackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles panelPrimaryColorSubStation.BackColorChanged
        colorStr = SEngine.ColorToHex(panelPrimaryColorSubStation.BackColor)
        panelPrimaryColor.BackColor = panelPrimaryColorSubStation.BackColor
    End Sub

    Private Sub checkBoxFontBold_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxFontBold.CheckedChanged
        GeneratePreviewReal()
    End Sub

    Private Sub checkBoxFontItalic_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxFontItalic.CheckedChanged
        GeneratePreviewReal()
    End Sub

    Private Sub checkBoxFontUnderline_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxFontUnderline.CheckedChanged
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownFontSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numericUpDownFontSize.ValueChanged
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Each alignment button stores its tag in alignStr and redraws; the preview reads the position
    ''' from the buttons themselves.
    ''' </summary>
    Private Sub radioButtonTopLeft_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonTopLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonTopCenter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonTopCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonTopRight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonTopRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.TopRight)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleLeft_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonMiddleLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleCenter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonMiddleCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonMiddleRight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonMiddleRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.MiddleRight)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomLeft_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonBottomLeft.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomLeft)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomCenter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonBottomCenter.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomCenter)
        GeneratePreviewReal()
    End Sub

    Private Sub radioButtonBottomRight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radioButtonBottomRight.CheckedChanged
        alignStr = SEngine.GetAlignmentTag(ContentAlignment.BottomRight)
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Changes only the preview background; it is saved as PreviewColor and plays no part in the
    ''' switches.
    ''' </summary>
    Private Sub panelPreviewColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelPreviewColor.Click
        colorDialogSSAStyle.Color = panelPreviewColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelPreviewColor.BackColor = colorDialogSSAStyle.Color
            pictureBoxPreview.BackColor = colorDialogSSAStyle.Color
            GeneratePreviewReal()
        End If
    End Sub

    ''' <summary>
    ''' Remove all effects disables the font, alignment and SubStation groups and clears and locks
    ''' the then-apply option, so the two cannot be on together.
    ''' </summary>
    Private Sub checkBoxRemoveAllEffects_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxRemoveAllEffects.CheckedChanged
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

    ''' <summary>
    ''' Closing still runs AtClosing, so a Cancel after an earlier Apply rebuilds the switches from
    ''' the current controls.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Cancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Restores the built-in values in the controls only; the ini keeps its contents until Save or
    ''' Apply.
    ''' </summary>
    Private Sub resetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles resetButton.Click
        DefaultSettings()
    End Sub

    ''' <summary>
    ''' Counterpart of the remove-all handler: checking this option clears and locks remove-all.
    ''' </summary>
    Private Sub checkBoxRemoveAllEffectsThenApply_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxRemoveAllEffectsThenApply.CheckedChanged
        If checkBoxRemoveAllEffectsThenApply.Checked Then
            checkBoxRemoveAllEffects.Checked = False
            checkBoxRemoveAllEffects.Enabled = False
        Else
            checkBoxRemoveAllEffects.Enabled = True
        End If
    End Sub

    Private Sub EditFont_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        AtClosing()
    End Sub

    ''' <summary>
    ''' Unlike the font colour panel, this redraws even when the dialog is cancelled; the
    ''' BackColorChanged handlers refresh colorStr.
    ''' </summary>
    Private Sub panelPrimaryColorSubStation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelPrimaryColorSubStation.Click
        colorDialogSSAStyle.Color = panelPrimaryColorSubStation.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelPrimaryColor.BackColor = colorDialogSSAStyle.Color
            panelPrimaryColorSubStation.BackColor = colorDialogSSAStyle.Color
        End If

        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The secondary colour appears only in the \2c tag; the preview does not draw it.
    ''' </summary>
    Private Sub panelSecondaryColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelSecondaryColor.Click
        colorDialogSSAStyle.Color = panelSecondaryColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelSecondaryColor.BackColor = colorDialogSSAStyle.Color
        End If

        GeneratePreviewReal()
    End Sub

    Private Sub panelOutlineColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelOutlineColor.Click
        colorDialogSSAStyle.Color = panelOutlineColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelOutlineColor.BackColor = colorDialogSSAStyle.Color
        End If

        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The back colour serves as the shadow colour in the preview and in the \4c tag, and is saved
    ''' as ShadowColor.
    ''' </summary>
    Private Sub panelBackColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles panelBackColor.Click
        colorDialogSSAStyle.Color = panelBackColor.BackColor
        If colorDialogSSAStyle.ShowDialog() = DialogResult.OK Then
            panelBackColor.BackColor = colorDialogSSAStyle.Color
        End If

        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownOutline_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numericUpDownOutline.ValueChanged
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownShadowWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numericUpDownShadowWidth.ValueChanged
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginLeft_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginRight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        GeneratePreviewReal()
    End Sub

    Private Sub numericUpDownMarginVertical_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' The colour and border groups are usable only with the SubStation style on, which matches the
    ''' preview, since shadow and outline are drawn only in that case.
    ''' </summary>
    Private Sub checkBoxUseSSStyle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxUseSSStyle.CheckedChanged
        groupBoxColors.Enabled = checkBoxUseSSStyle.Checked
        groupBoxBorder.Enabled = checkBoxUseSSStyle.Checked
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Blank text is replaced with the sample phrase; that assignment raises TextChanged again, so
    ''' the preview is drawn in the nested call as well as here.
    ''' </summary>
    Private Sub textBoxSampleText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles textBoxSampleText.TextChanged
        If textBoxSampleText.Text.Trim() = "" Then
            textBoxSampleText.Text = "Sample Text!"
        End If
        GeneratePreviewReal()
    End Sub

    ''' <summary>
    ''' Switches the preview between the checkerboard and the plain preview colour.
    ''' </summary>
    Private Sub checkBoxPreviewColor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxPreviewColor.CheckedChanged
        GeneratePreviewReal()
    End Sub
End Class
End Namespace
