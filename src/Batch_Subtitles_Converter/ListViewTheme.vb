Imports System.Runtime.InteropServices

Namespace Batch_Subtitles_Converter
''' <summary>
''' Gives a list control the Explorer visual style and double buffering on Windows 6.0 (Vista) or
''' later, by calling uxtheme and sending a list-view message through user32; on earlier systems, or
''' after any failure, the control is left as it was.
''' </summary>
Public Class ListViewTheme
    ''' <summary>
    ''' LVM_FIRST (&amp;H1000) plus 54.
    ''' </summary>
    Public Const LVM_SETEXTENDEDLISTVIEWSTYLE As Integer = &H1000 + 54
    Public Const LVS_EX_DOUBLEBUFFER As Integer = &H10000

    <DllImport("uxtheme", CharSet:=CharSet.Unicode)>
    Public Shared Function SetWindowTheme(ByVal hWnd As System.IntPtr, _
        ByVal textSubAppName As String, _
        ByVal textSubIdList As String) As Integer
        ' Leave blank.
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, _
    ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As System.IntPtr
        ' Leave blank.
    End Function

    Public Shared Sub SetTheme(ByVal listctrl As Object)
        Try
            ' Only the major part of the version string is read, e.g. "6.1.7601" gives 6.
            Dim _osvers As Double = Val(My.Computer.Info.OSVersion.Split("."c)(0))
            If _osvers >= 6 Then 'Vista
                ' listctrl is typed Object, so Handle is resolved late-bound; an object without it
                ' throws, and the empty Catch ignores the error.
                SetWindowTheme(listctrl.Handle, "explorer", Nothing)
                SendMessage(listctrl.Handle, LVM_SETEXTENDEDLISTVIEWSTYLE, _
                LVS_EX_DOUBLEBUFFER, LVS_EX_DOUBLEBUFFER)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
