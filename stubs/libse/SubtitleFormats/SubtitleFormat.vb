' Stand-in for the subtitle formats of the library Nikse.SubtitleEdit.Core (libse), which is not
' served here: only what this program calls, written from its callers.
Imports System.Text.RegularExpressions

Namespace Nikse.SubtitleEdit.Core.SubtitleFormats
''' <summary>
''' A file format of subtitles: it reads the subtitles it finds in the lines of a text, and writes a
''' subtitle as a text of its own.
''' </summary>
Public MustInherit Class SubtitleFormat

    ''' <summary>The name that the main window's Format list shows.</summary>
    Public MustOverride ReadOnly Property Name As String
    Public MustOverride ReadOnly Property Extension As String
    ''' <summary>Adds to the subtitle every paragraph found in the lines; none when they are not in this format.</summary>
    Public MustOverride Sub LoadSubtitle(ByVal subtitle As Subtitle, ByVal lines As List(Of String))
    Public MustOverride Function ToText(ByVal subtitle As Subtitle) As String

    ''' <summary>
    ''' New instances of the formats this stand-in reads and writes, in the order a file's format is
    ''' looked for: plain text, which takes any text, comes last.
    ''' </summary>
    Public Shared Function GetFormats() As SubtitleFormat()
        Return New SubtitleFormat() {New WebVTT(), New SubRip(), New AdvancedSubStationAlpha(), New SubStationAlpha(), New PlainText()}
    End Function

    ''' <summary>Nothing for a name that is none of these formats.</summary>
    Public Shared Function GetFormat(ByVal name As String) As SubtitleFormat
        Return GetFormats().FirstOrDefault(Function(f) f.Name = name)
    End Function

    ''' <summary>Removes the &lt;i&gt; &lt;b&gt; &lt;u&gt; &lt;font&gt; tags and the {\...} blocks.</summary>
    Public Shared Function RemoveTags(ByVal text As String) As String
        Return Regex.Replace(text, "</?(i|b|u|font)\b[^>]*>|\{\\[^}]*\}", "", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The lines of a paragraph's text.</summary>
    Protected Shared Function TextLines(ByVal text As String) As String()
        Return text.Replace(vbCrLf, vbLf).Split(vbLf(0))
    End Function

    ''' <summary>
    ''' Reads the cues of SubRip and WebVTT: a line "start --> end" and the text lines after it, up
    ''' to a blank line.
    ''' </summary>
    Protected Shared Sub LoadCues(ByVal subtitle As Subtitle, ByVal lines As List(Of String), ByVal timePattern As String)
        Dim cue As New Regex("^\s*(" & timePattern & ")\s*-->\s*(" & timePattern & ")")
        Dim current As Paragraph = Nothing
        For Each line As String In lines
            Dim m As Match = cue.Match(line)
            If m.Success Then
                current = New Paragraph("", TimeCode.Parse(m.Groups(1).Value).TotalMilliseconds, TimeCode.Parse(m.Groups(2).Value).TotalMilliseconds)
                subtitle.Paragraphs.Add(current)
            ElseIf line.Trim() = "" Then
                current = Nothing
            ElseIf current IsNot Nothing Then
                current.Text = If(current.Text = "", line, current.Text & Environment.NewLine & line)
            End If
        Next
    End Sub

End Class
End Namespace
