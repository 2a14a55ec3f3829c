' Lays out styled text runs in one GraphicsPath and measures text from the outline points of such
' a path. DrawText places each run to the right of what the current line already holds, or at the
' left margin when the caller flags a new line. It keeps position state between calls in the ByRef
' newLine and pathPointsStart arguments. MeasureTextWidth and MeasureTextHeight each build a fresh
' path holding one regular or bold run at 0,0, then return the largest X or Y among sampled
' points.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Text

Namespace Batch_Subtitles_Converter
Public NotInheritable Class TextDraw

    Public Shared Sub DrawText(ByVal font As Font, ByVal sf As StringFormat, ByVal path As GraphicsPath, ByVal sb As StringBuilder, ByVal isItalic As Boolean,
                   ByVal isBold As Boolean, ByVal isUnderline As Boolean, ByVal left As Single, ByVal top As Single,
                   ByRef newLine As Boolean, ByVal leftMargin As Single, ByRef pathPointsStart As Integer)

        Dim ptF As New PointF(left, top)
        ' The run starts at the largest X among recent points, scanning back from the end. The
        ' scan stops after 61 points or at pathPointsStart, so once a line start is recorded only
        ' that line counts. With left 0 and earlier points reaching X 140, the run starts at 140.
        If path.PointCount > 0 Then
            Dim loopCount As Integer = 0
            Dim pts() As PointF = path.PathPoints
            For ptIndex As Integer = pts.Length - 1 To 0 Step -1
                If pts(ptIndex).X > ptF.X Then
                    ptF.X = pts(ptIndex).X
                End If
                loopCount += 1
                If loopCount > 60 OrElse (ptIndex <= pathPointsStart AndAlso pathPointsStart <> -1) Then
                    Exit For
                End If
            Next
        End If
        ' A new line resets X to the margin, clears the caller's flag and records the current
        ' point count as the line start for later scans. Y stays at top, so the caller must supply
        ' each line's vertical position.
        If newLine Then
            ptF.X = leftMargin
            newLine = False
            pathPointsStart = path.PointCount
        End If
        ' Each true flag adds its own FontStyle bit, so bold plus underline gives Bold Or
        ' Underline, and all three flags give all three bits.
        Dim fstyle As FontStyle = FontStyle.Regular
        If isItalic AndAlso isBold Then
            If isItalic AndAlso isBold AndAlso isUnderline Then
                fstyle = FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline
            ElseIf isItalic AndAlso isUnderline Then
                fstyle = FontStyle.Bold Or FontStyle.Italic
            Else
                fstyle = FontStyle.Bold Or FontStyle.Italic
            End If
        ElseIf isItalic AndAlso isUnderline Then
            fstyle = FontStyle.Italic Or FontStyle.Underline
        ElseIf isUnderline AndAlso isBold Then
            fstyle = FontStyle.Bold Or FontStyle.Underline
        ElseIf isItalic Then
            fstyle = FontStyle.Italic
        ElseIf isBold Then
            fstyle = FontStyle.Bold
        ElseIf isUnderline Then
            fstyle = FontStyle.Underline
        End If
        ' If the run cannot be added with the requested style, it is retried as Regular, then as
        ' Regular in Arial; a failure there reaches the caller.
        Try
            path.AddString(sb.ToString, font.FontFamily, CInt(fstyle), font.Size, ptF, sf)
        Catch
            fstyle = FontStyle.Regular
            Try
                path.AddString(sb.ToString, font.FontFamily, CInt(fstyle), font.Size, ptF, sf)
            Catch
                path.AddString(sb.ToString, New FontFamily("Arial"), CInt(fstyle), font.Size, ptF, sf)
            End Try
        End Try
        ' Empties the caller's builder so the next run starts fresh.
        sb.Length = 0
    End Sub

    Public Shared Function MeasureTextWidth(ByVal font As Font, ByVal text As String, ByVal bold As Boolean) As Single
        Dim sf As New StringFormat() With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Near}
        Dim path As New GraphicsPath()
        Dim sb As New StringBuilder(text)
        Dim newLine As Boolean = False
        Dim lineMargin As Single = 0.0
        Dim pathPointsStart As Integer = -1
        DrawText(font, sf, path, sb, False, bold, False, 0, 0, newLine, lineMargin, pathPointsStart)

        Dim maxX As Single = 0
        Dim pointCountToUse As Integer

        Dim pts() As PointF = path.PathPoints
        ' The points are read into an array first, so the path and format can be disposed before
        ' scanning.
        path.Dispose()
        sf.Dispose()
        ' Only even-indexed points in the last 42 and the first 52 are sampled. With 100 points
        ' that is indices 58 to 98 and 0 to 50. Text with no outline points gives 0.
        Dim startPos As Integer = pts.Length - 42
        If startPos < 0 Then
            startPos = 0
        End If

        ' The points are at origin 0,0, so the largest X is a width. The result never goes below 0
        ' because maxX starts there.
        For j As Integer = startPos To pts.Length - 1 Step 2
            If pts(j).X > maxX Then
                maxX = pts(j).X
            End If
        Next

        pointCountToUse = 52
        If pointCountToUse > pts.Length Then
            pointCountToUse = pts.Length
        End If
        For j As Integer = 0 To pointCountToUse - 1 Step 2
            If pts(j).X > maxX Then
                maxX = pts(j).X
            End If
        Next

        Return maxX
    End Function

    Public Shared Function MeasureTextHeight(ByVal font As Font, ByVal text As String, ByVal bold As Boolean) As Single
        Dim sf As New StringFormat() With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Near}
        Dim path As New GraphicsPath()
        Dim sb As New StringBuilder(text)
        Dim newLine As Boolean = False
        Dim lineMargin As Single = 0.0
        Dim pathPointsStart As Integer = -1
        DrawText(font, sf, path, sb, False, bold, False, 0, 0, newLine, lineMargin, pathPointsStart)

        Dim maxY As Single = 0

        Dim pts() As PointF = path.PathPoints
        path.Dispose()
        sf.Dispose()
        ' The tail scan covers the last 80 points and the second loop covers every even index.
        ' With 101 points it checks odd 21 to 99 plus even 0 to 100. The result is measured from
        ' the layout top, so any gap above the glyphs is included.
        Dim startPos As Integer = pts.Length - 80
        If startPos < 0 Then
            startPos = 0
        End If
        For j As Integer = startPos To pts.Length - 1 Step 2
            If pts(j).Y > maxY Then
                maxY = pts(j).Y
            End If
        Next

        For j As Integer = 0 To pts.Length - 1 Step 2
            If pts(j).Y > maxY Then
                maxY = pts(j).Y
            End If
        Next
        Return maxY
    End Function

End Class
End Namespace
