' Runs a small Windows Forms dialog where one button closes the form and two others pass a web
' address to Process.Start for the system to open. Both launches are wrapped in Try blocks, so an
' exception becomes a message box that keeps the form open instead of escaping the click handler.
Imports System.Windows.Forms
Namespace BatchSubtitlesConverter
    Public Class Donate

        Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
            ' Close ends the dialog; the two handlers below share no state with it, so it can be
            ' called at any time.
            Close()
        End Sub

        Private Sub LinkLabel_Site_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Site.LinkClicked
            Try
                System.Diagnostics.Process.Start("https://project-site.example/")
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
            End Try

        End Sub

        Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
            Try
                System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
            Catch ex As System.Exception
                ' Besides the exception text, the user is given another way to donate, since the
                ' page could not be opened.
                MsgBox(ex.Message & vbNewLine + vbNewLine + "If you want to donate and this error appeared" + vbNewLine + "Please send the amount you like to donate@project-site.example", MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
            End Try
        End Sub
    End Class
End Namespace
