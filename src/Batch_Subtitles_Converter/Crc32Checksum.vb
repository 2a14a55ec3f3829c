' Computes the standard reflected CRC-32 checksum (polynomial EDB88320) used by zip and PNG, so
' the text "123456789" gives CBF43926. The constructor fills a 256-entry lookup table once, and
' ComputeChecksum then processes one byte per table lookup.
Namespace Batch_Subtitles_Converter
Public Class Crc32Checksum
    Private table() As UInteger

    Public Sub New()
        Const ReversedPolynomial As UInteger = &HEDB88320UI
        ReDim table(255)
        Dim crchash As UInteger = 0UI
        For i As UInteger = 0 To table.Length - 1
            crchash = i
            For j As Integer = 8 To 1 Step -1
                If (crchash And 1) = 1 Then
                    crchash = (crchash >> 1) Xor ReversedPolynomial
                Else
                    crchash >>= 1
                End If
            Next
            table(i) = crchash
        Next
    End Sub

    Private Function ComputeChecksum(bytes() As Byte) As UInteger
        Dim crchash As UInteger = &HFFFFFFFFUI
        For i As Integer = 0 To bytes.Length - 1
            ' And binds tighter than Xor, so the index is the low byte of the running value Xor
            ' the input byte, which always stays within 0 to 255.
            Dim index As Byte = CByte(crchash And 255UI Xor bytes(i))
            crchash = (crchash >> 8) Xor table(index)
        Next
        ' The final bit inversion mirrors the all-ones starting value.
        Return Not crchash
    End Function

    Public Function ComputeChecksumStr(bytes() As Byte) As String
        Return String.Format("{0:X8}", ComputeChecksum(bytes))
    End Function
End Class
End Namespace
