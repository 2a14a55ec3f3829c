' Handles the buttons of a Windows Forms dialog: one closes the form, and the other two pass a web
' address to Process.Start so the system opens it with its default handler. Each launch sits in a
' Try block, so a failure is shown to the user in a message box and does not escape the event
' handler.
Imports System.Windows.Forms
Namespace BatchSubtitlesConverter
    Public Class About

        Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
            Close()
        End Sub

        Private Sub LinkLabel_Site_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Site.LinkClicked
            Try
                ' Opening the address relies on the shell's default handler; if that throws, only
                ' the exception text is shown and the form stays open.
                System.Diagnostics.Process.Start("https://project-site.example/")
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
            End Try

        End Sub

        Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
            Try
                System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
            Catch ex As System.Exception
                ' The failure box adds fallback donation instructions after the exception text;
                ' MsgBoxSetForeground brings the box to the front.
                MsgBox(ex.Message & vbNewLine + vbNewLine + "If you want to donate and this error appeared" + vbNewLine + "Please send the amount you like to donate@project-site.example", MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
            End Try

        End Sub
    End Class
End Namespace
