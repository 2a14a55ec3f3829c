' Form that shows licence information. On load, it colours and bolds fixed phrases in the info
' box. Links clicked in that box are opened through the shell. Two buttons open web pages and show
' a message box if the launch throws.
Namespace Batch_Subtitles_Converter
Public Class GetaLic

    Private Sub GetaLic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ResizeRedraw = True : Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        SetTextColorInRichTextBox("Unlimited", Color.Red, Me.RichTextBoxInfo, FontStyle.Bold)
        SetTextColorInRichTextBox("life-time", Color.Red, Me.RichTextBoxInfo, FontStyle.Bold)
        SetTextColorInRichTextBox("AUTHOR@SITE.EXAMPLE", Color.Green, Me.RichTextBoxInfo, FontStyle.Bold)
        SetTextColorInRichTextBox("Skrill - MoneyBookers", Color.Purple, Me.RichTextBoxInfo, FontStyle.Bold)
    End Sub

    Private Sub Link_Clicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBoxInfo.LinkClicked
        ' The clicked link text is passed straight to the shell, which opens it with its default
        ' handler.
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    ''' <summary>
    ''' Each pass calls Find from prevIndex to select the next case-sensitive match, then styles
    ''' that selection, then moves prevIndex one past the match start. For example, with text "ab
    ''' ab" and "ab", lastIndex is 3. The first pass styles index 0 and sets prevIndex to 1. Because
    ''' 1 &lt; 3, the second pass styles index 3 and sets prevIndex to 4, which ends the loop.
    ''' </summary>
    Public Sub SetTextColorInRichTextBox(ByVal selectedText As String, ByVal strColor As Color, ByVal RichTextBoxControl As RichTextBox, Optional ByVal fontType As FontStyle = FontStyle.Bold)
        Dim endSearchAt As Integer = RichTextBoxControl.TextLength
        Dim prevIndex As Integer = 0
        Dim lastIndex As Integer = RichTextBoxControl.Text.LastIndexOf(selectedText)

        Do While (prevIndex < lastIndex)
            RichTextBoxControl.Find(selectedText, prevIndex, endSearchAt, RichTextBoxFinds.MatchCase)
            RichTextBoxControl.SelectionColor = strColor
            RichTextBoxControl.SelectionFont = New System.Drawing.Font(RichTextBoxControl.Font, fontType)
            prevIndex = RichTextBoxControl.Text.IndexOf(selectedText, prevIndex) + 1
        Loop

        ' Collapsing the selection leaves the caret in place without the last styled match shown
        ' as selected.
        RichTextBoxControl.SelectionLength = 0
    End Sub

    Private Sub ButtonGetLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetLicense.Click
        ' If launching the page throws, the exception is caught and the user sees a message box
        ' instead.
        Try
            Process.Start("https://www.site.example/batchsubtitlesconverter")
        Catch ex As Exception
            MsgBox("Cannot open URL!" & vbCrLf & vbCrLf & "If any error message appears, and you want to get a licence" & vbCrLf & "Please visit the site also you can contact me at author@site.example", MsgBoxStyle.Exclamation, "Error opening url!")
        End Try
    End Sub

    Private Sub ButtonCheckPrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckPrices.Click
        Try
            Process.Start("https://www.site.example")
        Catch ex As Exception
            MsgBox("Cannot open URL!" & vbCrLf & vbCrLf & "If any error message appears, and you want to check for price" & vbCrLf & "Please visit the site also you can contact me at author@site.example", MsgBoxStyle.Exclamation, "Error opening url!")
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
End Namespace
