' Holds conversion option strings as shared fields and converts colors and alignments into the
' text forms used in SubStation-style subtitles. The functions keep no state. The Alignment
' property only stores a value, and none of the functions read it.
Imports System.Drawing
Namespace Batch_Subtitles_Converter
Module SEngine
    ''' <summary>
    ''' Every option field is Shared, so the strings form one global set that is read and written
    ''' through SE without creating an instance.
    ''' </summary>
    Public Structure SE
        Private _reserved As Integer
        Public Shared Subtitlefile As String
        Public Shared SEconvert As String
        Public Shared SEformat As String
        Public Shared SEencoding As String
        Public Shared SEfps As String
        Public Shared SEoutputfolder As String
        Public Shared SEoverwrite As String
        Public Shared SENormal As String
        Public Shared SEFont As String
        Public Shared SEColor As String
        Public Shared SEBold As String
        Public Shared SEItalic As String
        Public Shared SEUnderLine As String
        Public Shared SEAlign As String
        Public Shared SESize As String
        Public Shared SEASSAStyle As String
        Public Shared SEcommandsfinal As String = SEconvert & " " & Subtitlefile & " " & SEformat & " " & SEencoding & " " & SEfps & " " & SEoutputfolder & " " & SEoverwrite & " " & SENormal & " " & SEFont & " " & SEColor & " " & SEBold & " " & SEItalic & " " & SEUnderLine & " " & SEAlign & " " & SESize & " " & SEASSAStyle

    End Structure
   
    Private m_Alignment As Drawing.ContentAlignment
    Public Property Alignment() As Drawing.ContentAlignment
        Get
            Return m_Alignment
        End Get
        Set(ByVal value As Drawing.ContentAlignment)
            m_Alignment = value
        End Set
    End Property
    
    ''' <summary>
    ''' The tag number follows a numeric keypad layout: 1-3 is the bottom row, 4-6 the middle and
    ''' 7-9 the top, each left to right, so MiddleRight gives \an6. A value outside the nine cases,
    ''' such as combined flags, falls back to \an2.
    ''' </summary>
    Public Function GetAlignmentTag(ByVal alignment As Drawing.ContentAlignment) As String
        Select Case alignment
            Case Drawing.ContentAlignment.BottomLeft
                Return "{\an1}"
            Case Drawing.ContentAlignment.BottomCenter
                Return "{\an2}"
            Case Drawing.ContentAlignment.BottomRight
                Return "{\an3}"
            Case Drawing.ContentAlignment.MiddleLeft
                Return "{\an4}"
            Case Drawing.ContentAlignment.MiddleCenter
                Return "{\an5}"
            Case Drawing.ContentAlignment.MiddleRight
                Return "{\an6}"
            Case Drawing.ContentAlignment.TopLeft
                Return "{\an7}"
            Case Drawing.ContentAlignment.TopCenter
                Return "{\an8}"
            Case Drawing.ContentAlignment.TopRight
                Return "{\an9}"
            Case Else
                Return "{\an2}"
        End Select
    End Function
    ''' <summary>
    ''' Writes blue, green, then red after a zero alpha byte and uppercases everything, so (255,
    ''' 128, 0) gives "&amp;H000080FF".
    ''' </summary>
    Public Function GetSsaColorString(ByVal c As Drawing.Color) As String
        Return String.Format("&H00{0:x2}{1:x2}{2:x2}", c.B, c.G, c.R).ToUpper
    End Function

    ''' <summary>
    ''' Parses three two-character pairs after removing "#", so "#ff8000" gives 255, 128, 0. The
    ''' result is opaque.
    ''' </summary>
    Function HexColorToRgbColor(ByVal HexColor As String) As Color
        HexColor = Replace(HexColor, "#", "")
        Return Color.FromArgb(CInt(Val("&H" + Mid(HexColor, 1, 2))), CInt(Val("&H" + Mid(HexColor, 3, 2))), CInt(Val("&H" + Mid(HexColor, 5, 2))))
    End Function

    ''' <summary>
    ''' Unlike GetSsaColorString, this keeps ARGB order and alpha, and Hex drops leading zeros;
    ''' opaque (255, 128, 0) gives "&amp;HFFFF8000".
    ''' </summary>
    Function ColorToRgbHexString(ByVal Color As Color) As String
        Return "&H" + Hex(Color.ToArgb())
    End Function

    ''' <summary>
    ''' Lowercase and without alpha. For example, (255, 128, 0) gives "#ff8000", which
    ''' HexColorToRgbColor reads back to the same RGB.
    ''' </summary>
    Public Function ColorToHex(ByVal c As Color) As String
        Return String.Format("#{0:x2}{1:x2}{2:x2}", c.R, c.G, c.B)
    End Function
    
End Module
End Namespace
