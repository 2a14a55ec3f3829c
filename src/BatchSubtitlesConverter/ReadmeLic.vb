Namespace BatchSubtitlesConverter
    ''' <summary>
    ''' The Readme and License box of the older window: Main fills its text and buttons. Accept
    ''' stores "Accepted" in Main.StoreSettingsPath; OK closes, and as "Decline" ends the program.
    ''' </summary>
    Public Class ReadmeLic

        Private Sub Button_Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Accept.Click
            My.Computer.FileSystem.WriteAllText(Main.StoreSettingsPath, "Accepted", False)
            Close()
        End Sub

        Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
            If Button_OK.Text = "Decline" Then
                End
            End If
            Close()
        End Sub
    End Class
End Namespace
