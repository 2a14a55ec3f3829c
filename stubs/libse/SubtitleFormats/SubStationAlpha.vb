' Stand-in for the Sub Station Alpha formats of the library Nikse.SubtitleEdit.Core (libse), which
' is not served here: only what this program calls, written from its callers.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Nikse.SubtitleEdit.Core.SubtitleFormats
''' <summary>
''' Sub Station Alpha (.ssa): a script with a Default style and a Dialogue line a subtitle. The tags
''' of a text are written as override codes: &lt;i&gt;...&lt;/i&gt; as {\i1}...{\i0} (b and u alike), a font
''' tag as {\fn...\c&amp;HBBGGRR&amp;\fs...} and its end as the same codes without values; other {\...}
''' blocks stay, and line breaks are \N. Reading turns them back.
''' </summary>
Public Class SubStationAlpha
    Inherits SubtitleFormat

    ''' <summary>
    ''' The name is "SubStationAlpha" in this stub, unlike libse, whose format of this kind is named
    ''' "Sub Station Alpha". GetFormat matches names exactly, so a Format name given with spaces
    ''' gives Nothing here and ends in the not-supported exception.
    ''' </summary>
    Public Overrides ReadOnly Property Name As String = "SubStationAlpha"
    Public Overrides ReadOnly Property Extension As String = ".ssa"

    ''' <summary>The heading of the styles section, which tells this format's scripts apart.</summary>
    Protected Overridable ReadOnly Property StylesSection As String = "[V4 Styles]"

    Protected Overridable ReadOnly Property Header As String = String.Join(Environment.NewLine,
        "[Script Info]",
        "ScriptType: v4.00",
        "",
        "[V4 Styles]",
        "Format: Name, Fontname, Fontsize, PrimaryColour, SecondaryColour, TertiaryColour, BackColour, Bold, Italic, BorderStyle, Outline, Shadow, Alignment, MarginL, MarginR, MarginV, AlphaLevel, Encoding",
        "Style: Default,Arial,20,16777215,65535,0,0,0,0,1,2,2,2,10,10,10,0,1",
        "",
        "[Events]",
        "Format: Marked, Start, End, Style, Name, MarginL, MarginR, MarginV, Effect, Text")

    Protected Overridable ReadOnly Property DialogueStart As String = "Marked=0"

    Public Overrides Sub LoadSubtitle(ByVal subtitle As Subtitle, ByVal lines As List(Of String))
        If Not lines.Any(Function(l) l.Trim().Equals(StylesSection, StringComparison.OrdinalIgnoreCase)) Then
            Exit Sub
        End If
        Dim fields As String() = Nothing
        For Each line As String In lines
            If line.StartsWith("Format:", StringComparison.OrdinalIgnoreCase) Then
                fields = line.Substring(7).Split(","c).Select(Function(f) f.Trim().ToLowerInvariant()).ToArray()
            ElseIf line.StartsWith("Dialogue:", StringComparison.OrdinalIgnoreCase) AndAlso fields IsNot Nothing Then
                Dim values As String() = line.Substring(9).Split(New Char() {","c}, fields.Length)
                If values.Length = fields.Length Then
                    subtitle.Paragraphs.Add(New Paragraph(FromCodes(values(Array.IndexOf(fields, "text"))),
                                                          TimeCode.Parse(values(Array.IndexOf(fields, "start"))).TotalMilliseconds,
                                                          TimeCode.Parse(values(Array.IndexOf(fields, "end"))).TotalMilliseconds))
                End If
            End If
        Next
    End Sub

    Public Overrides Function ToText(ByVal subtitle As Subtitle) As String
        Dim sb As New StringBuilder()
        sb.AppendLine(Header)
        For Each p As Paragraph In subtitle.Paragraphs
            sb.AppendLine(String.Format("Dialogue: {0},{1},{2},Default,,0,0,0,,{3}", DialogueStart, ToSsaTime(p.StartTime), ToSsaTime(p.EndTime), ToCodes(p.Text)))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>"h:mm:ss.cc", in hundredths of a second.</summary>
    Private Shared Function ToSsaTime(ByVal time As TimeCode) As String
        Dim t As New TimeCode(Math.Round(time.TotalMilliseconds / 10.0) * 10.0)
        Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}:{2:00}.{3:00}", t.Hours, t.Minutes, t.Seconds, t.Milliseconds \ 10)
    End Function

    Private Shared Function ToCodes(ByVal text As String) As String
        ' Each font tag's end resets what that tag set.
        Dim resets As New Stack(Of String)
        text = Regex.Replace(text, "<font\b([^>]*)>|</font>", Function(m)
                                                                  If m.Value.StartsWith("</") Then
                                                                      Return If(resets.Count > 0, resets.Pop(), "")
                                                                  End If
                                                                  Dim codes As String = ""
                                                                  Dim reset As String = ""
                                                                  For Each a As Match In Regex.Matches(m.Groups(1).Value, "(\w+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s""']+))")
                                                                      Dim value As String = a.Groups(2).Value & a.Groups(3).Value & a.Groups(4).Value
                                                                      Select Case a.Groups(1).Value.ToLowerInvariant()
                                                                          Case "face"
                                                                              codes &= "\fn" & value : reset &= "\fn"
                                                                          Case "color"
                                                                              Dim rgb As String = value.TrimStart("#"c).PadLeft(6, "0"c)
                                                                              codes &= "\c&H" & (rgb.Substring(4, 2) & rgb.Substring(2, 2) & rgb.Substring(0, 2)).ToUpperInvariant() & "&" : reset &= "\c"
                                                                          Case "size"
                                                                              codes &= "\fs" & value : reset &= "\fs"
                                                                      End Select
                                                                  Next
                                                                  resets.Push(If(reset = "", "", "{" & reset & "}"))
                                                                  Return If(codes = "", "", "{" & codes & "}")
                                                              End Function, RegexOptions.IgnoreCase)
        text = Regex.Replace(text, "<(/?)([ibu])>", Function(m) "{\" & m.Groups(2).Value.ToLowerInvariant() & If(m.Groups(1).Value = "", "1", "0") & "}", RegexOptions.IgnoreCase)
        Return String.Join("\N", TextLines(text))
    End Function

    Private Shared Function FromCodes(ByVal text As String) As String
        text = text.Replace("\N", Environment.NewLine).Replace("\n", Environment.NewLine).Replace("\h", " ")
        Return Regex.Replace(text, "\{(\\[^}]*)\}", Function(m)
                                                      Dim tags As String = ""
                                                      Dim font As String = ""
                                                      Dim ended As Boolean = False
                                                      Dim kept As String = ""
                                                      For Each code As String In m.Groups(1).Value.Split(New Char() {"\"c}, StringSplitOptions.RemoveEmptyEntries)
                                                          If Regex.IsMatch(code, "^[ibu][01]$") Then
                                                              tags &= If(code(1) = "1"c, "<" & code(0) & ">", "</" & code(0) & ">")
                                                          ElseIf code = "fn" OrElse code = "fs" OrElse code = "c" Then
                                                              ended = True
                                                          ElseIf code.StartsWith("fn") Then
                                                              font &= " face=""" & code.Substring(2) & """"
                                                          ElseIf Regex.IsMatch(code, "^fs\d+$") Then
                                                              font &= " size=""" & code.Substring(2) & """"
                                                          ElseIf Regex.IsMatch(code, "^c&H[0-9A-Fa-f]+&?$") Then
                                                              Dim bgr As String = code.Substring(3).TrimEnd("&"c).PadLeft(6, "0"c)
                                                              bgr = bgr.Substring(bgr.Length - 6)
                                                              font &= " color=""#" & (bgr.Substring(4, 2) & bgr.Substring(2, 2) & bgr.Substring(0, 2)).ToLowerInvariant() & """"
                                                          Else
                                                              kept &= "\" & code
                                                          End If
                                                      Next
                                                      Return If(kept = "", "", "{" & kept & "}") & If(ended AndAlso font = "", "</font>", "") & If(font = "", "", "<font" & font & ">") & tags
                                                  End Function)
    End Function

End Class

''' <summary>
''' Advanced Sub Station Alpha (.ass): Sub Station Alpha's script in its v4.00+ form.
''' </summary>
Public Class AdvancedSubStationAlpha
    Inherits SubStationAlpha

    ''' <summary>
    ''' Likewise "AdvancedSubStationAlpha" here, unlike libse, whose name for this format is
    ''' "Advanced Sub Station Alpha".
    ''' </summary>
    Public Overrides ReadOnly Property Name As String = "AdvancedSubStationAlpha"
    Public Overrides ReadOnly Property Extension As String = ".ass"
    Protected Overrides ReadOnly Property StylesSection As String = "[V4+ Styles]"

    Protected Overrides ReadOnly Property Header As String = String.Join(Environment.NewLine,
        "[Script Info]",
        "ScriptType: v4.00+",
        "",
        "[V4+ Styles]",
        "Format: Name, Fontname, Fontsize, PrimaryColour, SecondaryColour, OutlineColour, BackColour, Bold, Italic, Underline, StrikeOut, ScaleX, ScaleY, Spacing, Angle, BorderStyle, Outline, Shadow, Alignment, MarginL, MarginR, MarginV, Encoding",
        "Style: Default,Arial,20,&H00FFFFFF,&H0000FFFF,&H00000000,&H00000000,0,0,0,0,100,100,0,0,1,2,2,2,10,10,10,1",
        "",
        "[Events]",
        "Format: Layer, Start, End, Style, Name, MarginL, MarginR, MarginV, Effect, Text")

    Protected Overrides ReadOnly Property DialogueStart As String = "0"

End Class
End Namespace
