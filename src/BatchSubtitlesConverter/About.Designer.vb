Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Text
Imports System.Runtime.InteropServices
Namespace BatchSubtitlesConverter
	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	Partial Class About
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
        Friend WithEvents Label_About As System.Windows.Forms.Label


		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
            Me.Label_About = New System.Windows.Forms.Label
            Me.Button_OK = New System.Windows.Forms.Button
            Me.Button_Donate = New System.Windows.Forms.Button
            Me.LinkLabel_Site = New System.Windows.Forms.LinkLabel
            Me.SuspendLayout()
            '
            'Label_About
            '
            Me.Label_About.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Label_About.BackColor = System.Drawing.Color.White
            Me.Label_About.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Label_About.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
            Me.Label_About.ForeColor = System.Drawing.Color.Black
            Me.Label_About.Location = New System.Drawing.Point(12, 11)
            Me.Label_About.Name = "Label_About"
            Me.Label_About.Size = New System.Drawing.Size(390, 170)
            Me.Label_About.TabIndex = 0
            Me.Label_About.Text = resources.GetString("Label_About.Text")
            Me.Label_About.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Button_OK
            '
            Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.Button_OK.AutoSize = True
            Me.Button_OK.Location = New System.Drawing.Point(328, 195)
            Me.Button_OK.Name = "Button_OK"
            Me.Button_OK.Size = New System.Drawing.Size(75, 23)
            Me.Button_OK.TabIndex = 1
            Me.Button_OK.Text = "OK"
            Me.Button_OK.UseVisualStyleBackColor = True
            '
            'Button_Donate
            '
            Me.Button_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.Button_Donate.AutoSize = True
            Me.Button_Donate.Location = New System.Drawing.Point(11, 195)
            Me.Button_Donate.Name = "Button_Donate"
            Me.Button_Donate.Size = New System.Drawing.Size(75, 23)
            Me.Button_Donate.TabIndex = 2
            Me.Button_Donate.Text = "Donate"
            Me.Button_Donate.UseVisualStyleBackColor = True
            '
            'LinkLabel_Site
            '
            Me.LinkLabel_Site.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.LinkLabel_Site.AutoSize = True
            Me.LinkLabel_Site.Location = New System.Drawing.Point(103, 199)
            Me.LinkLabel_Site.Name = "LinkLabel_Site"
            Me.LinkLabel_Site.Size = New System.Drawing.Size(206, 13)
            Me.LinkLabel_Site.TabIndex = 5
            Me.LinkLabel_Site.TabStop = True
            Me.LinkLabel_Site.Text = "https://project-site.example/"
            '
            'About
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoSize = True
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(414, 231)
            Me.Controls.Add(Me.LinkLabel_Site)
            Me.Controls.Add(Me.Button_Donate)
            Me.Controls.Add(Me.Button_OK)
            Me.Controls.Add(Me.Label_About)
            Me.ForeColor = System.Drawing.Color.Black
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.MinimumSize = New System.Drawing.Size(420, 260)
            Me.Name = "About"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "About"
            Me.TopMost = True
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents Button_OK As System.Windows.Forms.Button
        Friend WithEvents Button_Donate As System.Windows.Forms.Button
        Friend WithEvents LinkLabel_Site As System.Windows.Forms.LinkLabel

    End Class
End Namespace
