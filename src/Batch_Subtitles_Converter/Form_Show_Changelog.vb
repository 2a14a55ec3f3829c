' Displays the changelog stored in the program's resources, with a word-wrap toggle, and on each
' load also writes that text to Changelog.txt in the executable's folder.
Namespace Batch_Subtitles_Converter
Public Class Form_Show_Changelog

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Me.Close()

    End Sub

    Private Sub CheckBoxWordwrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWordwrap.CheckedChanged
        rtChangelog.WordWrap = CheckBoxWordwrap.Checked
    End Sub

    Private Sub Form_Show_Changelog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--- Form Properties ---
        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        '-----------------------

        rtChangelog.Text = My.Resources.Changelog

        ' Write errors are swallowed, so the form still opens with the text shown.
        Try
            IO.File.WriteAllText(IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & "Changelog.txt", My.Resources.Changelog)
        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
