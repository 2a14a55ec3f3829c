Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditWhiteList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditWhiteList))
        Me.LabelDefaultExtenstions = New System.Windows.Forms.Label
        Me.TextBoxWhiteList = New System.Windows.Forms.TextBox
        Me.LabelNote = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonReset = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelDefaultExtenstions
        '
        Me.LabelDefaultExtenstions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDefaultExtenstions.AutoSize = True
        Me.LabelDefaultExtenstions.Location = New System.Drawing.Point(12, 9)
        Me.LabelDefaultExtenstions.Name = "LabelDefaultExtenstions"
        Me.LabelDefaultExtenstions.Size = New System.Drawing.Size(105, 13)
        Me.LabelDefaultExtenstions.TabIndex = 2
        Me.LabelDefaultExtenstions.Text = "Default extenstions:"
        '
        'TextBoxWhiteList
        '
        Me.TextBoxWhiteList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextBoxWhiteList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TextBoxWhiteList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.TextBoxWhiteList.Location = New System.Drawing.Point(15, 29)
        Me.TextBoxWhiteList.Multiline = True
        Me.TextBoxWhiteList.Name = "TextBoxWhiteList"
        Me.TextBoxWhiteList.Size = New System.Drawing.Size(462, 123)
        Me.TextBoxWhiteList.TabIndex = 3
        Me.TextBoxWhiteList.Text = resources.GetString("TextBoxWhiteList.Text")
        '
        'LabelNote
        '
        Me.LabelNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNote.AutoSize = True
        Me.LabelNote.Location = New System.Drawing.Point(12, 159)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(447, 13)
        Me.LabelNote.TabIndex = 4
        Me.LabelNote.Text = "Note: Add '*.' before file's extention and Separate each extention with ';' ( ex." & _
            " *.srt;*.ass )" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(402, 186)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonReset
        '
        Me.ButtonReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonReset.Location = New System.Drawing.Point(15, 186)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(194, 23)
        Me.ButtonReset.TabIndex = 1
        Me.ButtonReset.Text = "Restore default extenstions"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'EditWhiteList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(489, 221)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.TextBoxWhiteList)
        Me.Controls.Add(Me.LabelDefaultExtenstions)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(495, 250)
        Me.Name = "EditWhiteList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit White-List Files"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelDefaultExtenstions As System.Windows.Forms.Label
    Friend WithEvents TextBoxWhiteList As System.Windows.Forms.TextBox
    Friend WithEvents LabelNote As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
End Class
End Namespace
