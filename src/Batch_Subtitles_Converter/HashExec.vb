Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Namespace Batch_Subtitles_Converter
Module HashExec
    ''' <summary>
    ''' Returns -1 when the stored text differs from the hex of the program's hash, or when reading
    ''' either file throws.
    ''' </summary>
    Public Function GetHash() As Integer
        Try
            Dim readContents = My.Computer.FileSystem.ReadAllText((My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.dat"))
            Dim calculatevalue = getSHA512Hash((My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.exe"))
            Dim convertedstring = getHex(calculatevalue)
            If Not (convertedstring = readContents) Then
                Return -1
            End If

            If convertedstring = readContents AndAlso GetName() = 0 Then
                Return 0
            End If
        Catch ex As Exception
            Return -1
        End Try

        Return 0
    End Function

    Private Function GetName() As Integer
        Try
            If System.IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath) <> "BatchSubtitlesConverter.exe" Then
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try

        Return 0
    End Function

    Private Function getSHA512Hash(ByVal input As String) As String
        ' Lowercase two-digit hex per byte, giving 128 characters for the 64-byte hash.
        Dim inputstream = New FileStream(input, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim calculatedhash = System.Security.Cryptography.SHA512.Create().ComputeHash(inputstream)

        Dim sbhash As New StringBuilder()
        For i As Integer = 0 To calculatedhash.Length - 1
            sbhash.Append(calculatedhash(i).ToString("x2"))
        Next

        Return sbhash.ToString()
    End Function

    ''' <summary>
    ''' Hex of the UTF-16 bytes without leading zeros, so "a" (bytes 61 00) becomes "610". The
    ''' stored .dat text must use this same form.
    ''' </summary>
    Private Function getHex(ByVal str As String) As String
        Dim enc As New UnicodeEncoding()
        Dim hexstring As New StringBuilder()
        Dim charN_CodeI As Byte
        For Each charN_CodeI In enc.GetBytes(str)
            hexstring.Append(Hex(charN_CodeI))
        Next

        Return hexstring.ToString()
    End Function
End Module
End Namespace
