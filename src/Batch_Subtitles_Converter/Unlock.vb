' Lets the user install a license key file for the converter by copying it to the path given by
' MainForm.LicenseKeyPath, then optionally restarting the application so the key can be checked.
' The form also offers MD5 hashing of ASCII text and a hex conversion of UTF-7 bytes. The install
' runs from the unlock button's dialog: the name is checked, the file is copied, then the user
' chooses whether to restart.
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography
Namespace Batch_Subtitles_Converter
Public Class Unlock

    ' Define a TripleDES provider.                      '
    Private Shared DES As New TripleDESCryptoServiceProvider
    ' Define a hash object.                             '
    Private Shared MD5 As New MD5CryptoServiceProvider

    Private Sub MyBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Focus()
        Me.ResizeRedraw = True
        Me.AutoScaleMode = AutoScaleMode.Font
    End Sub 'MyBase.Load

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Close()
    End Sub

    ''' <summary>
    ''' Characters outside ASCII become '?' before hashing, so strings that differ only in those
    ''' characters give the same 16-byte digest.
    ''' </summary>
    Public Shared Function MD5Hash(ByVal value As String) As Byte()
        ' Compute the hash of the given value                                       
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function 'MD5Hash

    Private Function getHDDHex(ByVal str As String) As String
        ' First convert our string to byte[]
        Dim encoding As New UTF7Encoding
        Dim bArr() As Byte = encoding.GetBytes(str)
        ' A StringBuilder is the best way to create a new string from existing ones
        Dim sb As New StringBuilder
        Dim b As Byte
        ' Convert every byte into Hex equivalence
        For Each b In bArr
            ' Hex does not pad, so byte 10 gives "A" and byte 255 gives "FF"; the result is not a
            ' fixed two characters per byte.
            sb.Append(Hex(b))
        Next
        Return sb.ToString
    End Function 'getHDDHex

    Private Sub Button_UnlockIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UnlockIt.Click
        Try
            Dim OFD_LicenseKey As New OpenFileDialog
            With OFD_LicenseKey
                .Title = "Open BatchSubtitlesConverter License Key"
                .Filter = "License Key|BatchSubtitlesConverter.lic"
                .RestoreDirectory = True
                .ValidateNames = True
                .Multiselect = False
                .CheckFileExists = True
                If OFD_LicenseKey.ShowDialog() = DialogResult.OK Then
                    ' The dialog filter does not stop the user typing another name, so the exact
                    ' file name is checked again here.
                    If System.IO.Path.GetFileName(.FileName) = "BatchSubtitlesConverter.lic" Then
                        ' Overwrite is True, so a key already at that path is replaced.
                        My.Computer.FileSystem.CopyFile(.FileName, Batch_Subtitles_Converter.MainForm.LicenseKeyPath, True)
                        Dim ResultChoice As MsgBoxResult = MsgBox("License Key is Installed, Restart BatchSubtitlesConverter to Verify it?", MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "License")
                        If ResultChoice = MsgBoxResult.No Then
                            ' The button is disabled on either answer so the key is not installed
                            ' twice in this session.
                            Button_UnlockIt.Enabled = False
                        ElseIf ResultChoice = MsgBoxResult.Yes Then
                            Button_UnlockIt.Enabled = False
                            Application.Restart()
                        End If
                    Else
                        MsgBox("This is Not a License Key!", MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "License Error")
                    End If
                End If
            End With 'OFD_LicenseKey
        Catch ex As Exception
            ' Failures from the dialog or the copy all land here and leave any installed key as it
            ' was.
            MsgBox("Error While Installing License!" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "License Error")
            Exit Sub
        End Try
    End Sub

    Private Sub Button_2WaystoUnlockHow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_2WaystoUnlockHow.Click
        ' GetaLic is shown modally after this form is closed.
        Close()
        GetaLic.ShowDialog()
    End Sub

End Class
End Namespace
