Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.GroupBox_About = New System.Windows.Forms.GroupBox
        Me.LinkLabelAbout = New System.Windows.Forms.LinkLabel
        Me.LabelAbout = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBoxInfo = New System.Windows.Forms.GroupBox
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.PictureBoxCodedByVALRILIX = New System.Windows.Forms.PictureBox
        Me.PictureBoxIcon = New System.Windows.Forms.PictureBox
        Me.LinkLabelSite = New System.Windows.Forms.LinkLabel
        Me.GroupBoxSite = New System.Windows.Forms.GroupBox
        Me.GroupBox_About.SuspendLayout()
        Me.GroupBoxInfo.SuspendLayout()
        CType(Me.PictureBoxCodedByVALRILIX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSite.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_About
        '
        Me.GroupBox_About.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_About.Controls.Add(Me.LinkLabelAbout)
        Me.GroupBox_About.Controls.Add(Me.LabelAbout)
        Me.GroupBox_About.Location = New System.Drawing.Point(70, 10)
        Me.GroupBox_About.Name = "GroupBox_About"
        Me.GroupBox_About.Size = New System.Drawing.Size(392, 133)
        Me.GroupBox_About.TabIndex = 1
        Me.GroupBox_About.TabStop = False
        '
        'LinkLabelAbout
        '
        Me.LinkLabelAbout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelAbout.Location = New System.Drawing.Point(6, 106)
        Me.LinkLabelAbout.Name = "LinkLabelAbout"
        Me.LinkLabelAbout.Size = New System.Drawing.Size(380, 24)
        Me.LinkLabelAbout.TabIndex = 1
        Me.LinkLabelAbout.TabStop = True
        Me.LinkLabelAbout.Text = "EVNEFEN Official Homepage"
        Me.LinkLabelAbout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAbout
        '
        Me.LabelAbout.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelAbout.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAbout.ForeColor = System.Drawing.Color.Black
        Me.LabelAbout.Location = New System.Drawing.Point(3, 16)
        Me.LabelAbout.Name = "LabelAbout"
        Me.LabelAbout.Size = New System.Drawing.Size(386, 89)
        Me.LabelAbout.TabIndex = 0
        Me.LabelAbout.Text = "Batch Subtitles Converter v2.1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright 2012-2017 EVNEFEN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All Rights R" & _
            "eserved." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CONTACT@MAIL.EXAMPLE"
        Me.LabelAbout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(381, 272)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(81, 37)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBoxInfo
        '
        Me.GroupBoxInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxInfo.Controls.Add(Me.LabelInfo)
        Me.GroupBoxInfo.Location = New System.Drawing.Point(70, 149)
        Me.GroupBoxInfo.Name = "GroupBoxInfo"
        Me.GroupBoxInfo.Size = New System.Drawing.Size(392, 112)
        Me.GroupBoxInfo.TabIndex = 3
        Me.GroupBoxInfo.TabStop = False
        '
        'LabelInfo
        '
        Me.LabelInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo.ForeColor = System.Drawing.Color.Black
        Me.LabelInfo.Location = New System.Drawing.Point(3, 16)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(386, 93)
        Me.LabelInfo.TabIndex = 1
        Me.LabelInfo.Text = resources.GetString("LabelInfo.Text")
        Me.LabelInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBoxCodedByVALRILIX
        '
        Me.PictureBoxCodedByVALRILIX.Image = My.Resources.Resources.VALRILIX
        Me.PictureBoxCodedByVALRILIX.Location = New System.Drawing.Point(7, 75)
        Me.PictureBoxCodedByVALRILIX.Name = "PictureBoxCodedByVALRILIX"
        Me.PictureBoxCodedByVALRILIX.Size = New System.Drawing.Size(57, 187)
        Me.PictureBoxCodedByVALRILIX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxCodedByVALRILIX.TabIndex = 4
        Me.PictureBoxCodedByVALRILIX.TabStop = False
        '
        'PictureBoxIcon
        '
        Me.PictureBoxIcon.Image = My.Resources.Resources.iconv2_48x48
        Me.PictureBoxIcon.Location = New System.Drawing.Point(7, 11)
        Me.PictureBoxIcon.Name = "PictureBoxIcon"
        Me.PictureBoxIcon.Size = New System.Drawing.Size(57, 58)
        Me.PictureBoxIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxIcon.TabIndex = 0
        Me.PictureBoxIcon.TabStop = False
        '
        'LinkLabelSite
        '
        Me.LinkLabelSite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabelSite.Location = New System.Drawing.Point(3, 16)
        Me.LinkLabelSite.Name = "LinkLabelSite"
        Me.LinkLabelSite.Size = New System.Drawing.Size(362, 23)
        Me.LinkLabelSite.TabIndex = 5
        Me.LinkLabelSite.TabStop = True
        Me.LinkLabelSite.Text = "https://homepage.example/"
        Me.LinkLabelSite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxSite
        '
        Me.GroupBoxSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSite.Controls.Add(Me.LinkLabelSite)
        Me.GroupBoxSite.Location = New System.Drawing.Point(7, 267)
        Me.GroupBoxSite.Name = "GroupBoxSite"
        Me.GroupBoxSite.Size = New System.Drawing.Size(368, 42)
        Me.GroupBoxSite.TabIndex = 6
        Me.GroupBoxSite.TabStop = False
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(474, 321)
        Me.Controls.Add(Me.GroupBoxSite)
        Me.Controls.Add(Me.PictureBoxCodedByVALRILIX)
        Me.Controls.Add(Me.GroupBoxInfo)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox_About)
        Me.Controls.Add(Me.PictureBoxIcon)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 340)
        Me.Name = "AboutForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.GroupBox_About.ResumeLayout(False)
        Me.GroupBoxInfo.ResumeLayout(False)
        CType(Me.PictureBoxCodedByVALRILIX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSite.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_About As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents LinkLabelAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAbout As System.Windows.Forms.Label
    Friend WithEvents GroupBoxInfo As System.Windows.Forms.GroupBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBoxCodedByVALRILIX As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabelSite As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBoxSite As System.Windows.Forms.GroupBox

End Class
End Namespace
