' Checks the running executable against text stored beside it. The executable's SHA-512 becomes
' lowercase hex, and getHex re-encodes that text as the hex of its UTF-16 bytes. IsCorrupted
' compares the result with a .dat file's contents, and any failing helper returns Nothing.
Imports System.IO
Imports System.Linq
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
Namespace Batch_Subtitles_Converter
Public Class SelfCheck
    Private Function getSHA512Hash(ByVal filePath As String) As String
        Dim sb As New StringBuilder()
        Try
            Dim fileData As Byte()

            Using st As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.Read)
                ' A zero-length file gives Nothing, which getHex also turns into Nothing.
                If st.Length < 1 Then
                    Return Nothing
                End If
                fileData = New Byte(CInt(st.Length - 1)) {}
                st.Read(fileData, 0, fileData.Length)
            End Using

            Dim hashValue As Byte() = SHA512.Create().ComputeHash(fileData)

            For Each b As Byte In hashValue
                sb.Append(b.ToString("x2"))
            Next

            Array.Clear(hashValue, 0, hashValue.Length)

            Return sb.ToString

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Function getHex(ByVal str As String) As String
        Try
            Dim u As New UnicodeEncoding()
            Dim sb As New StringBuilder()
            Dim b As Byte
            ' UTF-16 gives two bytes per character and Hex does not pad, so "a" (bytes 61 00)
            ' becomes "610"; a 128-character hash yields 384 characters.
            For Each b In u.GetBytes(str)
                sb.Append(Hex(b))
            Next
            Return sb.ToString()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Function readSelfCheckInputValue(ByVal exePath As String) As String
        Try
            ' The whole path is lowercased and every ".exe" in it is replaced, including any in
            ' folder names.
            Return System.IO.File.ReadAllText(exePath.ToLower.Replace(".exe", ".dat"))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Function getSelfCheck(ByVal exePath As String) As String
        Return getHex(getSHA512Hash(exePath))
    End Function
    Public Function IsCorrupted() As Boolean
        Try
            ' The .dat text must equal the computed string exactly, so a trailing line break makes
            ' the check fail.
            If getSelfCheck(Application.ExecutablePath) = readSelfCheckInputValue(Application.ExecutablePath) Then
                Return False
            End If
        Catch ex As Exception
            Return True
        End Try
        Return True
    End Function
End Class
End Namespace
