Namespace Batch_Subtitles_Converter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ASSStylesFontResizer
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ASSStylesFontResizer))
        Me.LabelStylesFontSize = New System.Windows.Forms.Label()
        Me.ButtonResize = New System.Windows.Forms.Button()
        Me.ComboBoxStylesFontSize = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownStylesFontSize = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxStylesFontSizeApplyTo = New System.Windows.Forms.ComboBox()
        Me.ListViewFiles = New System.Windows.Forms.ListView()
        Me._ColumnFiles = New System.Windows.Forms.ColumnHeader()
        Me._ColumnStatus = New System.Windows.Forms.ColumnHeader()
        Me.ImageListIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.BackgroundWorkerResize = New System.ComponentModel.BackgroundWorker()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonClear = New System.Windows.Forms.Button()
        CType(Me.NumericUpDownStylesFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelStylesFontSize
        '
        Me.LabelStylesFontSize.AutoSize = True
        Me.LabelStylesFontSize.Location = New System.Drawing.Point(10, 10)
        Me.LabelStylesFontSize.Name = "LabelStylesFontSize"
        Me.LabelStylesFontSize.Size = New System.Drawing.Size(223, 13)
        Me.LabelStylesFontSize.TabIndex = 0
        Me.LabelStylesFontSize.Text = "Change Font Size in Styles ( Decimal Value ) :"
        '
        'ButtonResize
        '
        Me.ButtonResize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonResize.Enabled = False
        Me.ButtonResize.Location = New System.Drawing.Point(575, 29)
        Me.ButtonResize.Name = "ButtonResize"
        Me.ButtonResize.Size = New System.Drawing.Size(187, 23)
        Me.ButtonResize.TabIndex = 2
        Me.ButtonResize.Text = "Resize"
        Me.ButtonResize.UseVisualStyleBackColor = True
        '
        'ComboBoxStylesFontSize
        '
        Me.ComboBoxStylesFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStylesFontSize.FormattingEnabled = True
        Me.ComboBoxStylesFontSize.Items.AddRange(New Object() {"Increase Size By :", "Decrease Size By :"})
        Me.ComboBoxStylesFontSize.Location = New System.Drawing.Point(12, 30)
        Me.ComboBoxStylesFontSize.Name = "ComboBoxStylesFontSize"
        Me.ComboBoxStylesFontSize.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxStylesFontSize.TabIndex = 3
        '
        'NumericUpDownStylesFontSize
        '
        Me.NumericUpDownStylesFontSize.Location = New System.Drawing.Point(138, 30)
        Me.NumericUpDownStylesFontSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NumericUpDownStylesFontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownStylesFontSize.Name = "NumericUpDownStylesFontSize"
        Me.NumericUpDownStylesFontSize.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDownStylesFontSize.TabIndex = 48
        Me.NumericUpDownStylesFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownStylesFontSize.ThousandsSeparator = True
        Me.NumericUpDownStylesFontSize.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'ComboBoxStylesFontSizeApplyTo
        '
        Me.ComboBoxStylesFontSizeApplyTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStylesFontSizeApplyTo.FormattingEnabled = True
        Me.ComboBoxStylesFontSizeApplyTo.Items.AddRange(New Object() {"Apply to All Styles", "Apply to Default Style Only"})
        Me.ComboBoxStylesFontSizeApplyTo.Location = New System.Drawing.Point(214, 30)
        Me.ComboBoxStylesFontSizeApplyTo.Name = "ComboBoxStylesFontSizeApplyTo"
        Me.ComboBoxStylesFontSizeApplyTo.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxStylesFontSizeApplyTo.TabIndex = 49
        '
        'ListViewFiles
        '
        Me.ListViewFiles.AllowDrop = True
        Me.ListViewFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.ListViewFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ColumnFiles, Me._ColumnStatus})
        Me.ListViewFiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewFiles.ForeColor = System.Drawing.Color.Black
        Me.ListViewFiles.FullRowSelect = True
        Me.ListViewFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewFiles.HideSelection = False
        Me.ListViewFiles.LabelWrap = False
        Me.ListViewFiles.LargeImageList = Me.ImageListIcons
        Me.ListViewFiles.Location = New System.Drawing.Point(12, 60)
        Me.ListViewFiles.Name = "ListViewFiles"
        Me.ListViewFiles.Size = New System.Drawing.Size(750, 350)
        Me.ListViewFiles.SmallImageList = Me.ImageListIcons
        Me.ListViewFiles.TabIndex = 50
        Me.ListViewFiles.UseCompatibleStateImageBehavior = False
        Me.ListViewFiles.View = System.Windows.Forms.View.Details
        '
        '_ColumnFiles
        '
        Me._ColumnFiles.Text = "Files"
        Me._ColumnFiles.Width = 535
        '
        '_ColumnStatus
        '
        Me._ColumnStatus.Text = "Status"
        Me._ColumnStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._ColumnStatus.Width = 180
        '
        'ImageListIcons
        '
        Me.ImageListIcons.ImageStream = CType(resources.GetObject("ImageListIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListIcons.Images.SetKeyName(0, "empty_16x16.png")
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoEllipsis = True
        Me.LabelStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelStatus.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(0, 415)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Padding = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me.LabelStatus.Size = New System.Drawing.Size(774, 26)
        Me.LabelStatus.TabIndex = 51
        Me.LabelStatus.Text = "( CTRL+F to add ASS\SSA Files )"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackgroundWorkerResize
        '
        Me.BackgroundWorkerResize.WorkerReportsProgress = True
        Me.BackgroundWorkerResize.WorkerSupportsCancellation = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(390, 29)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAdd.TabIndex = 52
        Me.ButtonAdd.Text = "Add files"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(480, 29)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(89, 23)
        Me.ButtonClear.TabIndex = 53
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ASSStylesFontResizer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(774, 441)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.ListViewFiles)
        Me.Controls.Add(Me.ComboBoxStylesFontSizeApplyTo)
        Me.Controls.Add(Me.NumericUpDownStylesFontSize)
        Me.Controls.Add(Me.ComboBoxStylesFontSize)
        Me.Controls.Add(Me.ButtonResize)
        Me.Controls.Add(Me.LabelStylesFontSize)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(580, 380)
        Me.Name = "ASSStylesFontResizer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ASS-SSA Styles Font Resizer"
        CType(Me.NumericUpDownStylesFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents LabelStylesFontSize As System.Windows.Forms.Label
    Friend WithEvents ButtonResize As System.Windows.Forms.Button
    Friend WithEvents ComboBoxStylesFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownStylesFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxStylesFontSizeApplyTo As System.Windows.Forms.ComboBox
    Friend WithEvents ListViewFiles As System.Windows.Forms.ListView
    Friend WithEvents _ColumnFiles As System.Windows.Forms.ColumnHeader
    Friend WithEvents _ColumnStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageListIcons As System.Windows.Forms.ImageList
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorkerResize As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
End Class
End Namespace
