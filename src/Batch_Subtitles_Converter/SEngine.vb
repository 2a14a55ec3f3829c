Imports System.Drawing
Namespace Batch_Subtitles_Converter
Module SEngine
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
    ''' Returns a subtitle alignment tag whose digit follows the numeric keypad layout: 1 to 3 are
    ''' bottom, 4 to 6 middle and 7 to 9 top, each left to right.
    ''' </summary>
    Public Function SetAlignment(ByVal _Alignment As Drawing.ContentAlignment) As String
        Dim Alignmentreturn As String = String.Empty
        Select Case _Alignment
            Case Drawing.ContentAlignment.BottomLeft
                Alignmentreturn = "{\an1}"
            Case Drawing.ContentAlignment.BottomCenter
                Alignmentreturn = "{\an2}"
            Case Drawing.ContentAlignment.BottomRight
                Alignmentreturn = "{\an3}"
            Case Drawing.ContentAlignment.MiddleLeft
                Alignmentreturn = "{\an4}"
            Case Drawing.ContentAlignment.MiddleCenter
                Alignmentreturn = "{\an5}"
            Case Drawing.ContentAlignment.MiddleRight
                Alignmentreturn = "{\an6}"
            Case Drawing.ContentAlignment.TopLeft
                Alignmentreturn = "{\an7}"
            Case Drawing.ContentAlignment.TopCenter
                Alignmentreturn = "{\an8}"
            Case Drawing.ContentAlignment.TopRight
                Alignmentreturn = "{\an9}"
            ' Any value not listed falls back to bottom centre, the same tag as BottomCenter.
            Case Else
                Alignmentreturn = "{\an2}"
        End Select
        Return Alignmentreturn
    End Function
    ''' <summary>
    ''' SSA colours put blue first and red last after a 00 alpha byte. For example, R=255, G=128,
    ''' B=0 gives "&amp;H000080FF".
    ''' </summary>
    Public Function GetSsaColorString(ByVal c As Drawing.Color) As String
        Return String.Format("&H00{0:x2}{1:x2}{2:x2}", c.B, c.G, c.R).ToUpper
    End Function

    ''' <summary>
    ''' Reads "#RRGGBB" or "RRGGBB". For example, "#FF8000" gives 255, 128, 0. Alpha is always 255.
    ''' </summary>
    Function HexColorToRbgColor(ByVal HexColor As String) As Color
        HexColor = Replace(HexColor, "#", "")
        ' Val returns a Double, and the String locals hold it only through implicit conversion
        ' before CInt reads it back.
        Dim strRed As String = Val("&H" + Mid(HexColor, 1, 2))
        Dim strGreen As String = Val("&H" + Mid(HexColor, 3, 2))
        Dim strBlue As String = Val("&H" + Mid(HexColor, 5, 2))
        Return Color.FromArgb(CInt(strRed), CInt(strGreen), CInt(strBlue))
    End Function

    ''' <summary>
    ''' Hex includes the alpha byte and drops leading zeros. For example, opaque red gives
    ''' "&amp;HFFFF0000", and a fully transparent blue gives "&amp;HFF".
    ''' </summary>
    Function ColorToRgbHexString(ByVal Color As Color) As String
        Return "&H" + Hex(Convert.ToInt32(Color.ToArgb()))
    End Function

    ''' <summary>
    ''' Lowercase and without alpha. For example, (255, 128, 0) gives "#ff8000", which
    ''' HexColorToRbgColor reads back to the same RGB.
    ''' </summary>
    Public Function ColorToHex(ByVal c As Color) As String
        Return String.Format("#{0:x2}{1:x2}{2:x2}", c.R, c.G, c.B)
    End Function
    
End Module
End Namespace
