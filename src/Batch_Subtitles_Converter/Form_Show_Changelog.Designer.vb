Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Show_Changelog
    Inherits System.Windows.Forms.Form

    'Formı bırak geçersiz kılmaları temizlemek için
    'dispose yöntemi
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

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisinde değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.CheckBoxWordwrap = New System.Windows.Forms.CheckBox()
        Me.rtChangelog = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(507, 338)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'CheckBoxWordwrap
        '
        Me.CheckBoxWordwrap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxWordwrap.AutoSize = True
        Me.CheckBoxWordwrap.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWordwrap.Checked = True
        Me.CheckBoxWordwrap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWordwrap.Location = New System.Drawing.Point(11, 340)
        Me.CheckBoxWordwrap.Name = "CheckBoxWordwrap"
        Me.CheckBoxWordwrap.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxWordwrap.TabIndex = 1
        Me.CheckBoxWordwrap.Text = "Word wrap"
        Me.CheckBoxWordwrap.UseVisualStyleBackColor = False
        '
        'rtChangelog
        '
        Me.rtChangelog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtChangelog.BackColor = System.Drawing.Color.White
        Me.rtChangelog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtChangelog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtChangelog.ForeColor = System.Drawing.Color.Black
        Me.rtChangelog.Location = New System.Drawing.Point(11, 11)
        Me.rtChangelog.Name = "rtChangelog"
        Me.rtChangelog.ReadOnly = True
        Me.rtChangelog.Size = New System.Drawing.Size(570, 315)
        Me.rtChangelog.TabIndex = 2
        Me.rtChangelog.Text = ""
        '
        'Form_Show_Changelog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(593, 372)
        Me.Controls.Add(Me.rtChangelog)
        Me.Controls.Add(Me.CheckBoxWordwrap)
        Me.Controls.Add(Me.ButtonOK)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 340)
        Me.Name = "Form_Show_Changelog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Changelog"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents CheckBoxWordwrap As System.Windows.Forms.CheckBox
    Friend WithEvents rtChangelog As System.Windows.Forms.RichTextBox
End Class
End Namespace
