' An about dialog whose two link labels each try to open the same web page, showing any failure in
' a warning box instead of letting it escape, and whose OK button closes the form.
Option Explicit On
Imports System
Imports System.Diagnostics


Namespace Batch_Subtitles_Converter
Public Class AboutForm

#Region " +++ Form Load +++ "

    Private Sub MyBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Repaints the whole form on every resize rather than only the newly exposed area.
        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font

    End Sub

#End Region

#Region " +++ LinkLabel Controls LinkClicked +++ "

    Private Sub LinkLabelAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAbout.LinkClicked

        ' Any exception from starting the page is reported to the user and swallowed, so the
        ' dialog stays open.
        Try

            Process.Start("https://homepage.example/")

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Confirmation!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    Private Sub LinkLabelSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSite.LinkClicked

        Try

            Process.Start("https://homepage.example/")

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Confirmation!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

#End Region

#Region " +++ Button OK +++ "

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Me.Close()

    End Sub

#End Region

End Class
End Namespace
