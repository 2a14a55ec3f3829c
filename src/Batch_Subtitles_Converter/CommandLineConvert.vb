Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Nikse.SubtitleEdit.Core
Imports Nikse.SubtitleEdit.Core.SubtitleFormats

Namespace Batch_Subtitles_Converter
''' <summary>
''' Converts one subtitle file as the main window's worker asks: args(0) is the file, args(1) the
''' Format name of the list, and the rest are the switches that SetSubArgs and EditFont.AtClosing
''' build, "/name" or "/name:value", a value maybe in double quotes.
''' </summary>
Public Class CommandLineConvert

    Public Event UpdateText(ByVal str As String)

    ''' <summary>
    ''' Set for "PlainText-LineBreak": the plain text keeps each subtitle's own line breaks.
    ''' </summary>
    Public PlainTextLineBreak As Boolean = False
    Public Done As Boolean = False
    Public ConvertedSubCount As Integer = 0

    Private m_Cancel As Boolean = False

    Public Sub Cancel()
        m_Cancel = True
    End Sub

    ''' <summary>
    ''' Writes the file in the Format, beside the source or in /outputfolder, under the source's name
    ''' with the format's extension. A missing source, a source in no known format or a Format that
    ''' is not written ends in an exception whose message the row shows.
    ''' </summary>
    Public Sub Convert(ByVal args As String())
        Done = False
        ConvertedSubCount = 0
        RaiseEvent UpdateText("Converting...")

        Dim sourceFile As String = args(0)
        If Not File.Exists(sourceFile) Then
            Throw New FileNotFoundException("File not found.", sourceFile)
        End If
        Dim format As SubtitleFormat = SubtitleFormat.GetFormat(args(1))
        If format Is Nothing Then
            Throw New NotSupportedException("Format " & args(1) & " is not supported.")
        End If

        Dim options As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each arg As String In args.Skip(2)
            Dim colon As Integer = arg.IndexOf(":"c)
            If colon < 0 Then
                options(arg.TrimStart("/"c)) = ""
            Else
                options(arg.Substring(0, colon).TrimStart("/"c)) = arg.Substring(colon + 1).Trim(""""c)
            End If
        Next

        Dim subtitle As New Subtitle()
        If subtitle.LoadSubtitle(sourceFile) Is Nothing Then
            Throw New InvalidDataException("Unknown subtitle format.")
        End If

        ' Every time is multiplied by fps / targetfps, then moved by the offset, and kept at or
        ' after zero.
        Dim factor As Double = 1.0
        If options.ContainsKey("fps") AndAlso options.ContainsKey("targetfps") Then
            factor = Double.Parse(options("fps"), CultureInfo.CurrentCulture) / Double.Parse(options("targetfps"), CultureInfo.CurrentCulture)
        End If
        Dim offset As Double = 0.0
        If options.ContainsKey("offset") Then
            offset = TimeCode.Parse(options("offset").TrimStart("+"c, "-"c)).TotalMilliseconds * If(options("offset").StartsWith("-"), -1.0, 1.0)
        End If

        For Each p As Paragraph In subtitle.Paragraphs
            p.StartTime.TotalMilliseconds = Math.Max(0.0, p.StartTime.TotalMilliseconds * factor + offset)
            p.EndTime.TotalMilliseconds = Math.Max(0.0, p.EndTime.TotalMilliseconds * factor + offset)
            p.Text = ApplyStyle(FixText(p.Text, options), options, TypeOf format Is SubStationAlpha)
        Next

        Dim outputFolder As String = If(options.ContainsKey("outputfolder") AndAlso options("outputfolder") <> "", options("outputfolder"), Path.GetDirectoryName(sourceFile))
        Dim outputFile As String = Path.Combine(outputFolder, Path.GetFileNameWithoutExtension(sourceFile) & format.Extension)
        If File.Exists(outputFile) AndAlso Not options.ContainsKey("overwrite") Then
            RaiseEvent UpdateText("Skipped, the output file already exists.")
            Exit Sub
        End If
        If m_Cancel Then
            RaiseEvent UpdateText("Cancelled.")
            Exit Sub
        End If

        If TypeOf format Is PlainText Then
            DirectCast(format, PlainText).KeepLineBreaks = PlainTextLineBreak
        End If
        Dim outputEncoding As Encoding = If(options.ContainsKey("encoding"), Encoding.GetEncoding(options("encoding")), Encoding.UTF8)
        File.WriteAllText(outputFile, format.ToText(subtitle), outputEncoding)
        ConvertedSubCount = 1
        Done = True
    End Sub

    ''' <summary>
    ''' /fontnormal removes the tags first; /removeuneededspaces trims each line and makes runs of
    ''' spaces one; /removeemptylinebreaks drops the empty lines.
    ''' </summary>
    Private Shared Function FixText(ByVal text As String, ByVal options As Dictionary(Of String, String)) As String
        If options.ContainsKey("fontnormal") Then
            text = SubtitleFormat.RemoveTags(text)
        End If
        Dim lines As IEnumerable(Of String) = text.Replace(vbCrLf, vbLf).Split(vbLf(0))
        If options.ContainsKey("removeuneededspaces") Then
            lines = lines.Select(Function(l) Regex.Replace(l.Trim(), " {2,}", " "))
        End If
        If options.ContainsKey("removeemptylinebreaks") Then
            lines = lines.Where(Function(l) l.Trim() <> "")
        End If
        Return String.Join(Environment.NewLine, lines)
    End Function

    ''' <summary>
    ''' /font, a "#rrggbb" /color and /size make one font tag around the text; /bold, /italic and
    ''' /underline wrap it in b, i and u; /align puts its {\anN} block at the start, and a "{...}"
    ''' /color with /assstyle puts that block before all for Sub Station Alpha output.
    ''' </summary>
    Private Shared Function ApplyStyle(ByVal text As String, ByVal options As Dictionary(Of String, String), ByVal subStationAlpha As Boolean) As String
        Dim color As String = If(options.ContainsKey("color"), options("color"), "")
        Dim attributes As String = ""
        If options.ContainsKey("font") Then attributes &= " face=""" & options("font") & """"
        If color.StartsWith("#") Then attributes &= " color=""" & color & """"
        If options.ContainsKey("size") Then attributes &= " size=""" & options("size") & """"
        If attributes <> "" Then text = "<font" & attributes & ">" & text & "</font>"
        For Each style As String() In {New String() {"bold", "b"}, New String() {"italic", "i"}, New String() {"underline", "u"}}
            If options.ContainsKey(style(0)) Then text = "<" & style(1) & ">" & text & "</" & style(1) & ">"
        Next
        If options.ContainsKey("align") Then text = options("align") & text
        If color.StartsWith("{") AndAlso options.ContainsKey("assstyle") AndAlso subStationAlpha Then text = color & text
        Return text
    End Function

End Class
End Namespace
