Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetaLic
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GetaLic))
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.RichTextBoxInfo = New System.Windows.Forms.RichTextBox
        Me.ButtonGetLicense = New System.Windows.Forms.Button
        Me.ButtonCheckPrices = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(333, 146)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(94, 23)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'RichTextBoxInfo
        '
        Me.RichTextBoxInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxInfo.BackColor = System.Drawing.Color.White
        Me.RichTextBoxInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RichTextBoxInfo.ForeColor = System.Drawing.Color.Black
        Me.RichTextBoxInfo.Location = New System.Drawing.Point(12, 12)
        Me.RichTextBoxInfo.Name = "RichTextBoxInfo"
        Me.RichTextBoxInfo.ReadOnly = True
        Me.RichTextBoxInfo.Size = New System.Drawing.Size(415, 128)
        Me.RichTextBoxInfo.TabIndex = 1
        Me.RichTextBoxInfo.Text = resources.GetString("RichTextBoxInfo.Text")
        Me.RichTextBoxInfo.WordWrap = False
        '
        'ButtonGetLicense
        '
        Me.ButtonGetLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonGetLicense.Location = New System.Drawing.Point(12, 146)
        Me.ButtonGetLicense.Name = "ButtonGetLicense"
        Me.ButtonGetLicense.Size = New System.Drawing.Size(124, 23)
        Me.ButtonGetLicense.TabIndex = 3
        Me.ButtonGetLicense.Text = "Get a License"
        Me.ButtonGetLicense.UseMnemonic = False
        Me.ButtonGetLicense.UseVisualStyleBackColor = True
        '
        'ButtonCheckPrices
        '
        Me.ButtonCheckPrices.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheckPrices.Location = New System.Drawing.Point(142, 146)
        Me.ButtonCheckPrices.Name = "ButtonCheckPrices"
        Me.ButtonCheckPrices.Size = New System.Drawing.Size(185, 23)
        Me.ButtonCheckPrices.TabIndex = 4
        Me.ButtonCheckPrices.Text = "Visit Homepage"
        Me.ButtonCheckPrices.UseMnemonic = False
        Me.ButtonCheckPrices.UseVisualStyleBackColor = True
        '
        'GetaLic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(439, 181)
        Me.Controls.Add(Me.ButtonCheckPrices)
        Me.Controls.Add(Me.ButtonGetLicense)
        Me.Controls.Add(Me.RichTextBoxInfo)
        Me.Controls.Add(Me.ButtonClose)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(445, 210)
        Me.Name = "GetaLic"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Get a License"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonGetLicense As System.Windows.Forms.Button
    Friend WithEvents ButtonCheckPrices As System.Windows.Forms.Button
End Class
End Namespace
