' Displays the readme stored in the program's resources, with a word-wrap toggle. On each load it
' writes a copy to Readme.txt in the executable's folder, and it opens clicked links through the
' shell.
Namespace Batch_Subtitles_Converter
Public Class ReadmeForm

    Private Sub Readme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--- Form Properties ---
        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        '-----------------------

        RichBoxReadme.Text = My.Resources.Readme

        ' A failed write is ignored, so the readme still shows.
        Try
            IO.File.WriteAllText(IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & "Readme.txt", My.Resources.Readme)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CheckBoxWordwrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWordwrap.CheckedChanged

        RichBoxReadme.WordWrap = CheckBoxWordwrap.Checked

    End Sub

    Private Sub RichBoxReadme_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichBoxReadme.LinkClicked

        Try
            ' Errors opening the link appear in a message box instead of escaping the handler.
            Process.Start(e.LinkText)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Confirmation", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        Me.Close()

    End Sub

End Class
End Namespace
