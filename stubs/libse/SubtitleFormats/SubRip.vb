' Stand-in for the SubRip format of the library Nikse.SubtitleEdit.Core (libse), which is not served
' here: only what this program calls, written from its callers.
Imports System.Text

Namespace Nikse.SubtitleEdit.Core.SubtitleFormats
''' <summary>
''' SubRip (.srt): numbered cues with "hh:mm:ss,fff --> hh:mm:ss,fff" times; the text keeps its tags.
''' </summary>
Public Class SubRip
    Inherits SubtitleFormat

    Public Overrides ReadOnly Property Name As String = "SubRip"
    Public Overrides ReadOnly Property Extension As String = ".srt"

    Public Overrides Sub LoadSubtitle(ByVal subtitle As Subtitle, ByVal lines As List(Of String))
        LoadCues(subtitle, lines, "\d+:\d\d:\d\d[,.]\d+")
    End Sub

    Public Overrides Function ToText(ByVal subtitle As Subtitle) As String
        Dim sb As New StringBuilder()
        For i As Integer = 0 To subtitle.Paragraphs.Count - 1
            Dim p As Paragraph = subtitle.Paragraphs(i)
            sb.AppendLine((i + 1).ToString())
            sb.AppendLine(p.StartTime.ToString().Replace("."c, ","c) & " --> " & p.EndTime.ToString().Replace("."c, ","c))
            sb.AppendLine(String.Join(Environment.NewLine, TextLines(p.Text)))
            sb.AppendLine()
        Next
        Return sb.ToString()
    End Function

End Class
End Namespace
