' Shows the license from the program's resources and records the user's answer in a file at
' MainForm's environment file path. Agreeing sets Accepted and writes "Accepted" to that file.
' Leaving without acceptance, whether by Disagree, Close or shutting the window, deletes the file,
' disables MainForm and exits the application.
Namespace Batch_Subtitles_Converter
Public Class LicenseForm

    ''' <summary>
    ''' Starts False, and only the Agree branch sets it True; the closing handlers read it to decide
    ''' whether to quit.
    ''' </summary>
    Public Accepted As Boolean = False

    Private Sub LicenseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '--- Form Properties ---
        Me.ResizeRedraw = True
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        '-----------------------

        RichBoxLicense.Text = My.Resources.License

        Try
            IO.File.WriteAllText(IO.Path.GetDirectoryName(Application.ExecutablePath) & IO.Path.DirectorySeparatorChar & "License.txt", My.Resources.License)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CheckBoxWordwrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWordwrap.CheckedChanged
        RichBoxLicense.WordWrap = CheckBoxWordwrap.Checked
    End Sub

    Private Sub RichBoxLicense_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichBoxLicense.LinkClicked

        Try
            Process.Start(e.LinkText)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Confirmation", MessageBoxButtons.OK)
        End Try

    End Sub

    Private Sub ButtonAgree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAgree.Click

        ' The caption holds the state: it reads Agree until the user accepts and Disagree
        ' afterwards, so one button both grants and withdraws acceptance.
        If ButtonAgree.Text = "Agree" Then
            Try
                ' Accepted and the caption change before the file work, so they stay changed even
                ' if creating the folder or writing the file fails.
                Me.Accepted = True
                ButtonAgree.Text = "Disagree"
                My.Computer.FileSystem.CreateDirectory(MainForm.BatchSubtitlesConverterEnvironmentDirPath)
                My.Computer.FileSystem.WriteAllText(MainForm.BatchSubtitlesConverterEnvironmentFilePath, "Accepted", False)
            Catch ex As Exception
            End Try
        ElseIf ButtonAgree.Text = "Disagree" Then
            Me.Accepted = False
            ButtonAgree.Text = "Agree"
            Try
                IO.File.Delete(MainForm.BatchSubtitlesConverterEnvironmentFilePath)
            Catch ex As Exception
            End Try
            MainForm.Enabled = False
            Application.Exit()
        End If

        ' Reached on both branches; after agreeing, FormClosing sees Accepted as True and lets the
        ' application keep running.
        Me.Close()

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        If Me.Accepted = False Then
            Try
                IO.File.Delete(MainForm.BatchSubtitlesConverterEnvironmentFilePath)
            Catch ex As Exception
            End Try
            MainForm.Enabled = False
            Application.Exit()
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs however the window closes, including the title-bar button, so closing while Accepted is
    ''' False ends the application.
    ''' </summary>
    Private Sub LicenseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.Accepted = False Then
            Try
                IO.File.Delete(MainForm.BatchSubtitlesConverterEnvironmentFilePath)
            Catch ex As Exception
            End Try
            MainForm.Enabled = False
            Application.Exit()
        End If

    End Sub

End Class
End Namespace
