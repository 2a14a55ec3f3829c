' Checks the program's integrity by hashing BatchSubtitlesConverter.exe in the application folder
' with SHA-512 and comparing the result with the full text of BatchSubtitlesConverter.dat beside
' it. GetHash returns -1 when they differ or when reading either file throws, and 0 otherwise.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Namespace Batch_Subtitles_Converter
Module HashExec
    Public Function GetHash() As Integer
        Try
            ' The file text must match exactly, so an added trailing newline or space makes the
            ' comparison fail.
            Dim readContents = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.dat")
            ' The expected text is the hex of the UTF-16 bytes of the lowercase hex digest, not
            ' the digest itself.
            Dim convertedstring = getHex(getSHA512Hash(My.Application.Info.DirectoryPath & "\BatchSubtitlesConverter.exe"))
            If Not (convertedstring = readContents) Then
                Return -1
            End If

            If convertedstring = readContents AndAlso CheckExecutableName() = 0 Then
                Return 0
            End If
        Catch ex As Exception
            Return -1
        End Try

        Return 0
    End Function

    Private Function CheckExecutableName() As Integer
        Try
            If System.IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath) <> "BatchSubtitlesConverter.exe" Then
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try

        Return 0
    End Function

    Private Function getSHA512Hash(ByVal filePath As String) As String
        Dim calculatedhash = SHA512.Create().ComputeHash(New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.Read))

        Dim sbhash As New StringBuilder()
        For i As Integer = 0 To calculatedhash.Length - 1
            sbhash.Append(calculatedhash(i).ToString("x2"))
        Next

        Return sbhash.ToString()
    End Function

    Private Function getHex(ByVal str As String) As String
        Dim enc As New UnicodeEncoding()
        Dim hexstring As New StringBuilder()
        For Each b As Byte In enc.GetBytes(str)
            ' Hex gives no leading zero, so the digest character "a" (UTF-16 bytes 61 and 00)
            ' becomes "610" rather than "6100".
            hexstring.Append(Hex(b))
        Next

        Return hexstring.ToString()
    End Function
End Module
End Namespace
