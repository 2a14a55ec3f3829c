' Dialog for editing the whitelist pattern stored on MainForm. Loading copies the current pattern
' into the text box, Reset swaps in MainForm's subtitle files pattern, and OK writes the box text
' back before closing.
Namespace Batch_Subtitles_Converter
Public Class EditWhiteList

    Private Sub WhiteList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ResizeRedraw = True : Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font

        Me.TextBoxWhiteList.Text = MainForm.WhitelistPattern : Me.TextBoxWhiteList.SelectionStart = 0
    End Sub

    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        ' Reset only changes the text box; MainForm keeps its old pattern unless OK is pressed
        ' afterwards.
        Me.TextBoxWhiteList.Text = MainForm.SubtitleFilesPattern : Me.TextBoxWhiteList.SelectionStart = 0
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        MainForm.WhitelistPattern = Me.TextBoxWhiteList.Text
        Me.Close()
    End Sub
End Class
End Namespace
