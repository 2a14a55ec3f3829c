''' <summary>
''' Checks that a style chosen in EditFont reaches the converted output. Applied settings must
''' appear as ASS override tags in the written .ass file, and with the SSA-style box checked,
''' closing the editor must leave one /color argument carrying a style block, plus /assstyle, in the
''' Shared argListStyle. The settings file and the Shared style state are reset around each test.
''' </summary>
Public Class StyleTests
    Implements IDisposable

    Public Sub New()
        IO.File.Delete(SettingsFile())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(SettingsFile())
        ' These are Shared, so without a reset later conversions would still use this style.
        EditFont.useStyle = False
        EditFont.argListStyle.Clear()
    End Sub

    <Fact>
    Public Sub AnAppliedStyleReachesTheConvertedFiles()
        Dim folder As String = NewFolder()
        Dim file As String = WriteFile(folder, "a.srt", Srt)
        Dim form As MainForm = StartMainForm()
        form.SaveSettings()
        AddFiles(form, file)
        form.ComboBoxFormat.Text = "AdvancedSubStationAlpha"
        ' Setting the default instance to Nothing gives a fresh editor for this test.
        My.MyProject.Forms.Batch_Subtitles_Converter_EditFont = Nothing
        Dim style As EditFont = My.MyProject.Forms.Batch_Subtitles_Converter_EditFont
        CallPrivate(style, "EditFont_Load", Nothing, EventArgs.Empty)
        Find(Of ComboBox)(style, "comboBoxFontName").SelectedIndex = 1
        Dim fontName As String = Find(Of ComboBox)(style, "comboBoxFontName").Text
        Find(Of CheckBox)(style, "checkBoxFontBold").Checked = True
        Find(Of CheckBox)(style, "checkBoxFontItalic").Checked = True
        Find(Of RadioButton)(style, "radioButtonTopCenter").Checked = True
        Find(Of NumericUpDown)(style, "numericUpDownFontSize").Value = 30
        Find(Of Panel)(style, "panelPrimaryColor").BackColor = Drawing.Color.Red
        CallPrivate(style, "ButtonApply_Click", Nothing, EventArgs.Empty)
        Assert.True(form.ApplyStyleToolStripMenuItem.Checked)
        PressConvert(form)
        ' ASS writes colours blue-green-red, so Red becomes \c&H0000FF&, and 30 becomes \fs30.
        Assert.Contains(",,{\an8}{\i1}{\b1}{\fn" & fontName & "\c&H0000FF&\fs30}Hello {\i1}world{\i0}{\fn\c\fs}{\b0}{\i0}|", ReadText(Path.Combine(folder, "a.ass")))
        ' With the ASS\SSA style the primary colour goes in its block instead of a plain /color.
        style = My.MyProject.Forms.Batch_Subtitles_Converter_EditFont
        CallPrivate(style, "EditFont_Load", Nothing, EventArgs.Empty)
        Find(Of CheckBox)(style, "checkBoxUseSSStyle").Checked = True
        style.AtClosing()
        ' In the style block the colour carries a leading alpha byte: &H000000FF& is Red with
        ' alpha 00.
        Assert.Equal(1, EditFont.argListStyle.Where(Function(a) a.StartsWith("/color:""{\bord") AndAlso a.Contains("\1c&H000000FF&")).Count())
        Assert.Contains("/assstyle", EditFont.argListStyle)
    End Sub

End Class
