' Stand-in for the Subtitle and Paragraph of the library Nikse.SubtitleEdit.Core (libse), which is
' not served here: only what this program calls, written from its callers.
Imports System.IO
Imports System.Text
Imports Nikse.SubtitleEdit.Core.SubtitleFormats

Namespace Nikse.SubtitleEdit.Core
''' <summary>
''' One subtitle: its times and its text. Lines of the text are parted by Environment.NewLine, and
''' the text may hold the tags &lt;i&gt; &lt;b&gt; &lt;u&gt; &lt;font&gt; and {\...} override blocks.
''' </summary>
Public Class Paragraph
    Public Property StartTime As TimeCode
    Public Property EndTime As TimeCode
    Public Property Text As String

    Public Sub New(ByVal text As String, ByVal startMilliseconds As Double, ByVal endMilliseconds As Double)
        Me.Text = text
        StartTime = New TimeCode(startMilliseconds)
        EndTime = New TimeCode(endMilliseconds)
    End Sub
End Class

''' <summary>
''' The subtitles of a file, in the order the file gives them.
''' </summary>
Public Class Subtitle
    Public ReadOnly Property Paragraphs As New List(Of Paragraph)

    ''' <summary>
    ''' Reads the file in the first format that finds subtitles in its text and returns that format,
    ''' or Nothing when no format does. The text is read as its byte order mark says, else as UTF-8,
    ''' else as Windows-1252.
    ''' </summary>
    Public Function LoadSubtitle(ByVal fileName As String) As SubtitleFormat
        Dim bytes As Byte() = File.ReadAllBytes(fileName)
        Dim text As String
        Try
            Using reader As New StreamReader(New MemoryStream(bytes), New UTF8Encoding(False, True), True)
                text = reader.ReadToEnd()
            End Using
        Catch ex As DecoderFallbackException
            text = Encoding.GetEncoding(1252).GetString(bytes)
        End Try
        Dim lines As List(Of String) = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(vbLf(0)).ToList()
        For Each format As SubtitleFormat In SubtitleFormat.GetFormats()
            Paragraphs.Clear()
            format.LoadSubtitle(Me, lines)
            If Paragraphs.Count > 0 Then
                Return format
            End If
        Next
        Return Nothing
    End Function
End Class
End Namespace
