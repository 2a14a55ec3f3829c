Namespace Batch_Subtitles_Converter
''' <summary>
''' Gives the icon of a file for the rows of the file lists.
''' </summary>
Public Class ExtractIcon
    ''' <summary>
    ''' The icon associated with the file, at the small icon size when smallIcon is set. No link
    ''' overlay is drawn, whatever linkOverlay says.
    ''' </summary>
    Public Shared Function GetIcon(ByVal path As String, ByVal smallIcon As Boolean, ByVal linkOverlay As Boolean) As Icon
        Dim fileIcon As Icon = Icon.ExtractAssociatedIcon(path)
        Return If(smallIcon, New Icon(fileIcon, SystemInformation.SmallIconSize), fileIcon)
    End Function
End Class
End Namespace
