<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl_video_quality_item_dailymotion
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblResolution = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.picSelected = New System.Windows.Forms.PictureBox
        Me.picFormat = New System.Windows.Forms.PictureBox
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(65, 10)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(40, 13)
        Me.lblDesc.TabIndex = 0
        Me.lblDesc.Text = "Full HD"
        '
        'lblResolution
        '
        Me.lblResolution.AutoSize = True
        Me.lblResolution.Location = New System.Drawing.Point(120, 10)
        Me.lblResolution.Name = "lblResolution"
        Me.lblResolution.Size = New System.Drawing.Size(37, 13)
        Me.lblResolution.TabIndex = 1
        Me.lblResolution.Text = "1080P"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Full HD"
        '
        'picSelected
        '
        Me.picSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSelected.Image = My.Resources.Resources.convert_complete
        Me.picSelected.Location = New System.Drawing.Point(323, 9)
        Me.picSelected.Name = "picSelected"
        Me.picSelected.Size = New System.Drawing.Size(16, 16)
        Me.picSelected.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSelected.TabIndex = 6
        Me.picSelected.TabStop = False
        '
        'picFormat
        '
        Me.picFormat.Image = My.Resources.Resources.video_quality_hd
        Me.picFormat.Location = New System.Drawing.Point(10, 5)
        Me.picFormat.Name = "picFormat"
        Me.picFormat.Size = New System.Drawing.Size(46, 23)
        Me.picFormat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picFormat.TabIndex = 8
        Me.picFormat.TabStop = False
        '
        'ctl_video_quality_item_dailymotion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picFormat)
        Me.Controls.Add(Me.picSelected)
        Me.Controls.Add(Me.lblResolution)
        Me.Controls.Add(Me.lblDesc)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctl_video_quality_item_dailymotion"
        Me.Size = New System.Drawing.Size(350, 33)
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblResolution As System.Windows.Forms.Label
    Friend WithEvents picSelected As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picFormat As System.Windows.Forms.PictureBox

End Class
