' Stand-in for the plain text format of the library Nikse.SubtitleEdit.Core (libse), which is not
' served here: only what this program calls, written from its callers.
Imports System.Text

Namespace Nikse.SubtitleEdit.Core.SubtitleFormats
''' <summary>
''' Plain text (.txt): only the texts, without tags or times. A subtitle's own line breaks are
''' joined by a space, one subtitle a line, unless KeepLineBreaks is set; then the subtitles are
''' parted by a blank line.
''' </summary>
Public Class PlainText
    Inherits SubtitleFormat

    Public Overrides ReadOnly Property Name As String = "PlainText"
    Public Overrides ReadOnly Property Extension As String = ".txt"
    Public Property KeepLineBreaks As Boolean

    ''' <summary>
    ''' Takes any text without control characters. Where blank lines part it, each part is a
    ''' subtitle, else each line is; as the text has no times, each subtitle is given two seconds
    ''' after the one before.
    ''' </summary>
    Public Overrides Sub LoadSubtitle(ByVal subtitle As Subtitle, ByVal lines As List(Of String))
        If lines.Any(Function(l) l.Any(Function(c) Char.IsControl(c) AndAlso c <> vbTab)) Then
            Exit Sub
        End If
        Dim blocks As New List(Of String)
        Dim parted As Boolean = lines.SkipWhile(Function(l) l.Trim() = "").Reverse().SkipWhile(Function(l) l.Trim() = "").Any(Function(l) l.Trim() = "")
        Dim current As String = Nothing
        For Each line As String In lines
            If line.Trim() = "" Then
                current = Nothing
            ElseIf current Is Nothing OrElse Not parted Then
                blocks.Add(line)
                current = line
            Else
                blocks(blocks.Count - 1) &= Environment.NewLine & line
            End If
        Next
        For i As Integer = 0 To blocks.Count - 1
            subtitle.Paragraphs.Add(New Paragraph(blocks(i), i * 2000.0, i * 2000.0 + 2000.0))
        Next
    End Sub

    Public Overrides Function ToText(ByVal subtitle As Subtitle) As String
        Dim sb As New StringBuilder()
        For Each p As Paragraph In subtitle.Paragraphs
            Dim lines As String() = TextLines(RemoveTags(p.Text))
            If KeepLineBreaks Then
                sb.AppendLine(String.Join(Environment.NewLine, lines))
                sb.AppendLine()
            Else
                sb.AppendLine(String.Join(" ", lines))
            End If
        Next
        Return sb.ToString()
    End Function

End Class
End Namespace
