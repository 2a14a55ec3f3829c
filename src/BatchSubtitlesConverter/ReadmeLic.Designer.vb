Namespace BatchSubtitlesConverter
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ReadmeLic
        Inherits System.Windows.Forms.Form

        Friend WithEvents RichTextBoxInfos As System.Windows.Forms.RichTextBox
        Friend WithEvents Button_Accept As System.Windows.Forms.Button
        Friend WithEvents Button_OK As System.Windows.Forms.Button

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.RichTextBoxInfos = New System.Windows.Forms.RichTextBox
            Me.Button_Accept = New System.Windows.Forms.Button
            Me.Button_OK = New System.Windows.Forms.Button
            Me.SuspendLayout()
            '
            'RichTextBoxInfos
            '
            Me.RichTextBoxInfos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.RichTextBoxInfos.Location = New System.Drawing.Point(12, 12)
            Me.RichTextBoxInfos.Name = "RichTextBoxInfos"
            Me.RichTextBoxInfos.ReadOnly = True
            Me.RichTextBoxInfos.Size = New System.Drawing.Size(460, 300)
            Me.RichTextBoxInfos.TabIndex = 0
            '
            'Button_Accept
            '
            Me.Button_Accept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button_Accept.Location = New System.Drawing.Point(316, 322)
            Me.Button_Accept.Name = "Button_Accept"
            Me.Button_Accept.Size = New System.Drawing.Size(75, 25)
            Me.Button_Accept.TabIndex = 1
            Me.Button_Accept.Text = "Accept"
            '
            'Button_OK
            '
            Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button_OK.Location = New System.Drawing.Point(397, 322)
            Me.Button_OK.Name = "Button_OK"
            Me.Button_OK.Size = New System.Drawing.Size(75, 25)
            Me.Button_OK.TabIndex = 2
            Me.Button_OK.Text = "OK"
            '
            'ReadmeLic
            '
            Me.ClientSize = New System.Drawing.Size(484, 359)
            Me.Controls.Add(Me.RichTextBoxInfos)
            Me.Controls.Add(Me.Button_Accept)
            Me.Controls.Add(Me.Button_OK)
            Me.Name = "ReadmeLic"
            Me.ResumeLayout(False)
        End Sub
    End Class
End Namespace
