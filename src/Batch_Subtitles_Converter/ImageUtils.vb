' Converts between encoded image bytes, Image, Bitmap and Icon objects, and does simple resizing
' and centring. Decoding and encoding go through a MemoryStream, and the icon converters go
' through a Bitmap's native icon handle. Most methods return Nothing for a null input instead of
' throwing. The icon converters and ResizeImage also swallow decoding and drawing errors.
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Imaging

Namespace Batch_Subtitles_Converter
Module ImageUtils
    Public Function BytesToIcon(ByVal ImgBytes() As Byte) As Icon
        Try
            ' The stream stays open while the image is read into the bitmap.
            Using ms As New System.IO.MemoryStream(ImgBytes), Img As Image = Image.FromStream(ms), bmp As New Bitmap(Img)
                ' GetHicon creates a separate native icon handle, so the returned Icon stays
                ' usable after the bitmap and stream are disposed.
                Dim hIcon As IntPtr = bmp.GetHicon()

                Return Icon.FromHandle(hIcon)
            End Using
        Catch
            ' This also covers a null array, because the MemoryStream constructor throws on it.
            Return Nothing
        End Try
    End Function

    Public Function BytesToImage(ByVal ImgBytes() As Byte) As Image
        Dim Img As Image = Nothing
        If ImgBytes IsNot Nothing Then
            ' The stream is left open because GDI+ may keep reading from it for as long as the
            ' image lives.
            Dim ms As New MemoryStream(ImgBytes)
            Img = Image.FromStream(ms)
        End If
        Return Img
    End Function

    Public Function ImageToBytes(ByVal Img As Image) As Byte()
        Dim data As Byte() = Nothing
        If Img IsNot Nothing Then
            Dim ms As MemoryStream = New MemoryStream()
            ' RawFormat re-encodes in the format the image was decoded from, such as JPEG or PNG.
            Img.Save(ms, Img.RawFormat)
            data = ms.ToArray
        End If
        Return data
    End Function

    Public Function ImageToBytes(ByVal Img As Image, ByVal ImgFormat As ImageFormat) As Byte()
        Dim data As Byte() = Nothing
        If Img IsNot Nothing Then
            Dim ms As MemoryStream = New MemoryStream()
            Img.Save(ms, ImgFormat)
            data = ms.ToArray
        End If
        Return data
    End Function

    Public Function ImageToBytes(ByVal Bmp As Bitmap) As Byte()
        Dim data As Byte() = Nothing
        If Bmp IsNot Nothing Then
            Dim ms As MemoryStream = New MemoryStream()
            ' A Bitmap argument binds to this overload rather than the Image one, so bitmaps are
            ' encoded as PNG by default.
            Bmp.Save(ms, ImageFormat.Png)
            data = ms.ToArray
        End If
        Return data
    End Function

    Public Function ImageToBytes(ByVal Bmp As Bitmap, ByVal ImgFormat As ImageFormat) As Byte()
        Dim data As Byte() = Nothing
        If Bmp IsNot Nothing Then
            Dim ms As MemoryStream = New MemoryStream()
            Bmp.Save(ms, ImgFormat)
            data = ms.ToArray
        End If
        Return data
    End Function

    Public Function ImageToIcon(ByVal Img As Image, Optional ByVal xDpi As Single = Nothing, Optional ByVal yDpi As Single = Nothing) As Icon
        If Img IsNot Nothing Then
            Try
                Using target As New Bitmap(Img)
                    ' Resolution is only changed when at least one value is non-zero; a value left
                    ' out keeps the source's resolution on that axis.
                    If xDpi <> Nothing Or yDpi <> Nothing Then
                        ' An optional Single that is left out is 0. With xDpi 96 given and yDpi
                        ' left out, a 72x72 dpi source becomes 96x72 dpi.
                        target.SetResolution(If(xDpi <> Nothing, xDpi, target.HorizontalResolution), If(yDpi <> Nothing, yDpi, target.VerticalResolution))
                    End If
                    Dim hIcon As IntPtr = target.GetHicon()

                    Return Icon.FromHandle(hIcon)
                End Using
            Catch
            End Try
        End If

        ' Reached for a null image or when any step above throws.
        Return Nothing
    End Function

    Public Function GetImage(ByVal fbytes() As Byte) As Image
        If fbytes Is Nothing Then
            Return Nothing
        End If

        Return BytesToImage(fbytes)
    End Function

    Public Function GetBitmap(ByVal icon As Icon) As Bitmap
        If icon Is Nothing Then
            Return Nothing
        End If

        ' The bitmap matches the icon's reported size, and the icon is drawn at the origin without
        ' scaling.
        Dim bmp As New Bitmap(icon.Width, icon.Height)
        Dim gr As Graphics = Graphics.FromImage(bmp)
        gr.DrawIcon(icon, 0, 0)
        gr.Dispose()

        Return bmp
    End Function

    ' Shrinks or enlarges an image.
    Public Function ResizeImage(ByVal image As Bitmap, ByVal width As Integer, ByVal height As Integer) As Bitmap
        ' Created before the Try, so a drawing failure, including a null source, still returns a
        ' blank bitmap of the requested size.
        Dim result As New Bitmap(width, height)
        Try
            Using g As Graphics = Graphics.FromImage(result)
                g.DrawImage(image, New Rectangle(0, 0, width, height), New Rectangle(0, 0, image.Width, image.Height), GraphicsUnit.Pixel)
            End Using
        Catch
        End Try

        Return result
    End Function

    Public Function SetBitmapBackgroundSize(ByVal img As Image, ByVal imgsize As Size) As Bitmap
        If img Is Nothing Then
            Return Nothing
        End If

        Dim bmp As New Bitmap(imgsize.Width, imgsize.Height)
        Dim gr = Graphics.FromImage(bmp)

        ' Centring example: on a 100x60 canvas, a 40x20 image gets offsets 30 and 20. A larger
        ' image gets negative offsets and is cropped on every side.
        Dim yH = imgsize.Height / 2 - img.Height / 2
        Dim xW = imgsize.Width / 2 - img.Width / 2
        ' CInt rounds halves to even, so an offset of 30.5 becomes 30.
        gr.DrawImage(img, New Rectangle(CInt(xW), CInt(yH), img.Width, img.Height))
        gr.Dispose()

        Return bmp
    End Function

End Module
End Namespace
