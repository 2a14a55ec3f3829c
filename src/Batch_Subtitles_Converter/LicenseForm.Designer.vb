Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.CheckBoxWordwrap = New System.Windows.Forms.CheckBox()
        Me.RichBoxLicense = New System.Windows.Forms.RichTextBox()
        Me.ButtonAgree = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(507, 337)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'CheckBoxWordwrap
        '
        Me.CheckBoxWordwrap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxWordwrap.AutoSize = True
        Me.CheckBoxWordwrap.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWordwrap.Checked = True
        Me.CheckBoxWordwrap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWordwrap.Location = New System.Drawing.Point(12, 340)
        Me.CheckBoxWordwrap.Name = "CheckBoxWordwrap"
        Me.CheckBoxWordwrap.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxWordwrap.TabIndex = 3
        Me.CheckBoxWordwrap.Text = "Word wrap"
        Me.CheckBoxWordwrap.UseVisualStyleBackColor = False
        '
        'RichBoxLicense
        '
        Me.RichBoxLicense.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichBoxLicense.BackColor = System.Drawing.Color.White
        Me.RichBoxLicense.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichBoxLicense.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichBoxLicense.ForeColor = System.Drawing.Color.Black
        Me.RichBoxLicense.Location = New System.Drawing.Point(12, 12)
        Me.RichBoxLicense.Name = "RichBoxLicense"
        Me.RichBoxLicense.ReadOnly = True
        Me.RichBoxLicense.Size = New System.Drawing.Size(570, 315)
        Me.RichBoxLicense.TabIndex = 2
        Me.RichBoxLicense.Text = ""
        '
        'ButtonAgree
        '
        Me.ButtonAgree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAgree.Location = New System.Drawing.Point(426, 337)
        Me.ButtonAgree.Name = "ButtonAgree"
        Me.ButtonAgree.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAgree.TabIndex = 1
        Me.ButtonAgree.Text = "Agree"
        Me.ButtonAgree.UseVisualStyleBackColor = True
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(594, 371)
        Me.Controls.Add(Me.ButtonAgree)
        Me.Controls.Add(Me.RichBoxLicense)
        Me.Controls.Add(Me.CheckBoxWordwrap)
        Me.Controls.Add(Me.ButtonClose)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 340)
        Me.Name = "LicenseForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents CheckBoxWordwrap As System.Windows.Forms.CheckBox
    Friend WithEvents RichBoxLicense As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonAgree As System.Windows.Forms.Button
End Class
End Namespace
