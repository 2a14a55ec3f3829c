' Stand-in for the WebVTT format of the library Nikse.SubtitleEdit.Core (libse), which is not served
' here: only what this program calls, written from its callers.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Nikse.SubtitleEdit.Core.SubtitleFormats
''' <summary>
''' WebVTT (.vtt): a "WEBVTT" first line, then cues with "hh:mm:ss.fff --> hh:mm:ss.fff" times. It
''' keeps the &lt;i&gt; &lt;b&gt; &lt;u&gt; tags; font tags and {\...} blocks are not WebVTT and are dropped.
''' </summary>
Public Class WebVTT
    Inherits SubtitleFormat

    Public Overrides ReadOnly Property Name As String = "WebVTT"
    Public Overrides ReadOnly Property Extension As String = ".vtt"

    Public Overrides Sub LoadSubtitle(ByVal subtitle As Subtitle, ByVal lines As List(Of String))
        If lines.Count > 0 AndAlso lines(0).TrimStart(ChrW(&HFEFF)).StartsWith("WEBVTT") Then
            LoadCues(subtitle, lines, "(?:\d+:)?\d\d:\d\d\.\d+")
        End If
    End Sub

    Public Overrides Function ToText(ByVal subtitle As Subtitle) As String
        Dim sb As New StringBuilder()
        sb.AppendLine("WEBVTT")
        sb.AppendLine()
        For Each p As Paragraph In subtitle.Paragraphs
            sb.AppendLine(p.StartTime.ToString() & " --> " & p.EndTime.ToString())
            Dim text As String = Regex.Replace(p.Text, "</?font\b[^>]*>|\{\\[^}]*\}", "", RegexOptions.IgnoreCase)
            sb.AppendLine(String.Join(Environment.NewLine, TextLines(text)))
            sb.AppendLine()
        Next
        Return sb.ToString()
    End Function

End Class
End Namespace
