' Stand-in for the TimeCode of the library Nikse.SubtitleEdit.Core (libse), which is not served here:
' only what this program calls, written from its callers.
Imports System.Globalization

Namespace Nikse.SubtitleEdit.Core
''' <summary>
''' A time of a subtitle, kept as milliseconds. The parts read and set that one value, so setting
''' Hours leaves the minutes, seconds and milliseconds as they were.
''' </summary>
Public Class TimeCode

    Public Property TotalMilliseconds As Double

    Public Sub New()
    End Sub

    Public Sub New(ByVal totalMilliseconds As Double)
        Me.TotalMilliseconds = totalMilliseconds
    End Sub

    Public Shared Function FromSeconds(ByVal seconds As Double) As TimeCode
        Return New TimeCode(seconds * 1000.0)
    End Function

    ''' <summary>
    ''' Reads "hh:mm:ss.fff", "h:mm:ss,ff" or "mm:ss.fff"; the fraction counts as a decimal part of
    ''' the seconds, so ".5", ".50" and ".500" are all half a second. Blank places of a masked box
    ''' count as zeros.
    ''' </summary>
    Public Shared Function Parse(ByVal text As String) As TimeCode
        Dim parts As String() = text.Trim().Replace(" "c, "0"c).Replace("_"c, "0"c).Replace(","c, "."c).Split(":"c)
        Dim seconds As Double = Double.Parse(parts(parts.Length - 1), CultureInfo.InvariantCulture)
        For i As Integer = parts.Length - 2 To 0 Step -1
            seconds += Integer.Parse(parts(i), CultureInfo.InvariantCulture) * 60.0 ^ (parts.Length - 1 - i)
        Next
        Return FromSeconds(seconds)
    End Function

    Public Property TotalSeconds As Double
        Get
            Return TotalMilliseconds / 1000.0
        End Get
        Set(ByVal value As Double)
            TotalMilliseconds = value * 1000.0
        End Set
    End Property

    Public Property TimeSpan As TimeSpan
        Get
            Return TimeSpan.FromTicks(CLng(TotalMilliseconds * TimeSpan.TicksPerMillisecond))
        End Get
        Set(ByVal value As TimeSpan)
            TotalMilliseconds = value.TotalMilliseconds
        End Set
    End Property

    Public Property Hours As Integer
        Get
            Return CInt(Whole() \ 3600000)
        End Get
        Set(ByVal value As Integer)
            SetParts(value, Minutes, Seconds, Milliseconds)
        End Set
    End Property

    Public Property Minutes As Integer
        Get
            Return CInt(Whole() \ 60000 Mod 60)
        End Get
        Set(ByVal value As Integer)
            SetParts(Hours, value, Seconds, Milliseconds)
        End Set
    End Property

    Public Property Seconds As Integer
        Get
            Return CInt(Whole() \ 1000 Mod 60)
        End Get
        Set(ByVal value As Integer)
            SetParts(Hours, Minutes, value, Milliseconds)
        End Set
    End Property

    Public Property Milliseconds As Integer
        Get
            Return CInt(Whole() Mod 1000)
        End Get
        Set(ByVal value As Integer)
            SetParts(Hours, Minutes, Seconds, value)
        End Set
    End Property

    ''' <summary>
    ''' "hh:mm:ss.fff", the form of the Adjust Time box; hours past 99 take more digits.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format(CultureInfo.InvariantCulture, "{0:00}:{1:00}:{2:00}.{3:000}", Hours, Minutes, Seconds, Milliseconds)
    End Function

    Private Function Whole() As Long
        Return CLng(Math.Round(TotalMilliseconds))
    End Function

    Private Sub SetParts(ByVal h As Integer, ByVal m As Integer, ByVal s As Integer, ByVal ms As Integer)
        TotalMilliseconds = ((h * 60.0 + m) * 60.0 + s) * 1000.0 + ms
    End Sub

End Class
End Namespace
