' Gets the shell's icon for a file and stores it in the caller's ImageList under a key computed
' from the icon's pixels, so files showing the same icon share one entry. GetIconAndCacheIt asks
' SHGetFileInfoW for an icon handle and renders it with GetBitmap. It then turns the bitmap into
' PNG bytes with ImageToBytes and passes them to Crc32Checksum for the key. Callers find the image
' again by the returned key, and Nothing means some step threw.
Imports System
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms

Namespace Batch_Subtitles_Converter
Public Class SHICON
    Public Shared Function GetIconAndCacheIt(ByVal filepath As String, ByVal imgList As ImageList) As String
        Try
            Dim nflags As UInteger

            Dim shfi As New SHFILEINFO()
            ' Lists 16 pixels high or less get the small shell icon and taller lists get the large
            ' one.
            If imgList.ImageSize.Height <= 16 Then
                nflags = WIN32_UNICODE.SHGFI_ICON Or WIN32_UNICODE.SHGFI_SMALLICON
                WIN32_UNICODE.SHGetFileInfoW(filepath, 0, shfi, CUInt(Marshal.SizeOf(shfi)), nflags)
            Else
                ' SHGFI_LARGEICON is zero, so this OR only sets SHGFI_ICON; the shell returns the
                ' large icon when the small flag is absent.
                nflags = WIN32_UNICODE.SHGFI_ICON Or WIN32_UNICODE.SHGFI_LARGEICON
                WIN32_UNICODE.SHGetFileInfoW(filepath, 0, shfi, CUInt(Marshal.SizeOf(shfi)), nflags)
            End If

            Dim icn As Icon = Icon.FromHandle(shfi.hIcon)
            ' The bitmap exists only to produce bytes for the key and is disposed at once; the
            ' Icon is what goes into the list.
            Dim bmap As Bitmap = GetBitmap(icn)
            Dim bt() As Byte = ImageToBytes(bmap, ImageFormat.Png)
            bmap.Dispose()

            ' Identical pixels give identical PNG bytes and so the same key, which lets the
            ' ContainsKey test below reuse an existing entry.
            Dim crc As Crc32Checksum = New Crc32Checksum
            Dim checksum As String = crc.ComputeChecksumStr(bt)

            ' Add to cache if the icon is not in the cache list yet
            If imgList.Images.ContainsKey(checksum) = False Then
                imgList.Images.Add(checksum, icn)
            End If
            ' The image list keeps its own copy, so the shell's icon handle is released here.
            WIN32_UNICODE.DestroyIcon(shfi.hIcon)
            Return checksum

        Catch
        End Try
        ' Reached only after an exception, which the empty Catch discards, so callers must handle
        ' a Nothing key.
        Return Nothing
    End Function
    '// GetBitmap ////////////////////////////////////////////////////////////////
    '// Converts an icon to a bitmap
    ' Input
    '   icon    icon to convert
    '///////////////////////////////////////////////////////////////////////////////
    Private Shared Function GetBitmap(ByVal icon As Icon) As Bitmap
        If icon Is Nothing Then
            Return Nothing
        End If

        ' A new Bitmap starts fully transparent, so the icon's transparent areas stay transparent
        ' in the PNG.
        Dim bmp As New Bitmap(icon.Width, icon.Height)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        gr.DrawIcon(icon, 0, 0)
        gr.Dispose()

        Return bmp
    End Function

    '// ImageToBytes //////////////////////////////////////////////////////
    '// Get the byte buffer from image
    ' Input
    '   img     : Image class
    '   Return  : array of byte buffer
    '///////////////////////////////////////////////////////////////////////////////
    Private Shared Function ImageToBytes(ByVal Bmp As Bitmap, ByVal ImgFormat As ImageFormat) As Byte()

        Dim btImg() As Byte = Nothing

        ' A Nothing bitmap yields a Nothing array instead of an exception.
        If Bmp IsNot Nothing Then
            Dim ms As New System.IO.MemoryStream
            Bmp.Save(ms, ImgFormat)

            ' ToArray returns only the bytes written, not the stream's spare capacity.
            btImg = ms.ToArray
        End If

        Return btImg
    End Function

    ''' <summary>
    ''' Laid out to match the native SHFILEINFO. The field order and the fixed 260 and 80 character
    ''' buffers decide the size that Marshal.SizeOf reports and that is passed to SHGetFileInfoW, so
    ''' fields must not be reordered or resized.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As IntPtr
        Public dwAttributes As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    Private Class WIN32_ANSI
        Public Const SHGFI_LARGEICON As UInteger = &H0
        Public Const SHGFI_SMALLICON As UInteger = &H1
        Public Const SHGFI_ICON As UInteger = &H100

        <DllImport("shell32.dll", CharSet:=CharSet.Ansi)> _
        Public Shared Function SHGetFileInfo(ByVal pszPath As String, ByVal dwFileAttributes As UInteger, ByRef psfi As SHFILEINFO, ByVal cbSizeFileInfo As UInteger, ByVal uFlags As UInteger) As IntPtr
        End Function
    End Class

    Private Class WIN32_UNICODE
        Public Const SHGFI_LARGEICON As UInteger = &H0
        Public Const SHGFI_SMALLICON As UInteger = &H1
        Public Const SHGFI_ICON As UInteger = &H100

        <DllImport("shell32.dll")> _
        Public Shared Function SHGetFileInfoW(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszPath As String, ByVal dwFileAttributes As UInteger, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As UInteger, ByVal uFlags As UInteger) As UInteger
        End Function

        ''' <summary>
        ''' Frees an icon handle from the shell; each handle obtained with SHGFI_ICON needs one such
        ''' call.
        ''' </summary>
        <DllImport("user32.dll")> _
        Public Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
        End Function
    End Class
End Class
End Namespace
