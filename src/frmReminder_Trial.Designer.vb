<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReminder_Trial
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
        Me.llLearMore = New System.Windows.Forms.LinkLabel()
        Me.timerCountdown = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxBenefits = New System.Windows.Forms.GroupBox()
        Me.lblBenefits5 = New System.Windows.Forms.Label()
        Me.lblBenefits4 = New System.Windows.Forms.Label()
        Me.lblBenefits3 = New System.Windows.Forms.Label()
        Me.lblBenefits2 = New System.Windows.Forms.Label()
        Me.lblBenefits1 = New System.Windows.Forms.Label()
        Me.GroupBoxLimit = New System.Windows.Forms.GroupBox()
        Me.lblExpireDesc = New System.Windows.Forms.Label()
        Me.btnOrder = New StreamingVideoRecorder.UC_Button()
        Me.btnEvaluate = New StreamingVideoRecorder.UC_Button()
        Me.g = New StreamingVideoRecorder.commMain()
        Me.lblDaysLeft = New System.Windows.Forms.Label()
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.btnRegister = New StreamingVideoRecorder.UC_Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxBenefits.SuspendLayout()
        Me.GroupBoxLimit.SuspendLayout()
        Me.g.SuspendLayout()
        Me.SuspendLayout()
        '
        'llLearMore
        '
        Me.llLearMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llLearMore.AutoSize = True
        Me.llLearMore.BackColor = System.Drawing.Color.Transparent
        Me.llLearMore.Location = New System.Drawing.Point(12, 330)
        Me.llLearMore.Name = "llLearMore"
        Me.llLearMore.Size = New System.Drawing.Size(98, 13)
        Me.llLearMore.TabIndex = 39
        Me.llLearMore.TabStop = True
        Me.llLearMore.Text = "learn more about it"
        '
        'timerCountdown
        '
        Me.timerCountdown.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.j
        Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(69, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 72
        Me.PictureBox1.TabStop = False
        '
        'GroupBoxBenefits
        '
        Me.GroupBoxBenefits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxBenefits.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxBenefits.Controls.Add(Me.lblBenefits5)
        Me.GroupBoxBenefits.Controls.Add(Me.lblBenefits4)
        Me.GroupBoxBenefits.Controls.Add(Me.lblBenefits3)
        Me.GroupBoxBenefits.Controls.Add(Me.lblBenefits2)
        Me.GroupBoxBenefits.Controls.Add(Me.lblBenefits1)
        Me.GroupBoxBenefits.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxBenefits.Location = New System.Drawing.Point(19, 94)
        Me.GroupBoxBenefits.Name = "GroupBoxBenefits"
        Me.GroupBoxBenefits.Size = New System.Drawing.Size(425, 144)
        Me.GroupBoxBenefits.TabIndex = 73
        Me.GroupBoxBenefits.TabStop = False
        Me.GroupBoxBenefits.Text = "Purchase now and get these benefits:"
        '
        'lblBenefits5
        '
        Me.lblBenefits5.AutoEllipsis = True
        Me.lblBenefits5.AutoSize = True
        Me.lblBenefits5.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblBenefits5.Location = New System.Drawing.Point(19, 117)
        Me.lblBenefits5.Name = "lblBenefits5"
        Me.lblBenefits5.Size = New System.Drawing.Size(171, 13)
        Me.lblBenefits5.TabIndex = 4
        Me.lblBenefits5.Text = "5, 30-day money back guarantee."
        '
        'lblBenefits4
        '
        Me.lblBenefits4.AutoEllipsis = True
        Me.lblBenefits4.AutoSize = True
        Me.lblBenefits4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblBenefits4.Location = New System.Drawing.Point(19, 95)
        Me.lblBenefits4.Name = "lblBenefits4"
        Me.lblBenefits4.Size = New System.Drawing.Size(210, 13)
        Me.lblBenefits4.TabIndex = 3
        Me.lblBenefits4.Text = "4, Free lifetime technical support by email."
        '
        'lblBenefits3
        '
        Me.lblBenefits3.AutoEllipsis = True
        Me.lblBenefits3.AutoSize = True
        Me.lblBenefits3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblBenefits3.Location = New System.Drawing.Point(19, 73)
        Me.lblBenefits3.Name = "lblBenefits3"
        Me.lblBenefits3.Size = New System.Drawing.Size(234, 13)
        Me.lblBenefits3.TabIndex = 2
        Me.lblBenefits3.Text = "3, Free updates within the same major version."
        '
        'lblBenefits2
        '
        Me.lblBenefits2.AutoEllipsis = True
        Me.lblBenefits2.AutoSize = True
        Me.lblBenefits2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblBenefits2.Location = New System.Drawing.Point(19, 51)
        Me.lblBenefits2.Name = "lblBenefits2"
        Me.lblBenefits2.Size = New System.Drawing.Size(221, 13)
        Me.lblBenefits2.TabIndex = 1
        Me.lblBenefits2.Text = "2, All trial version limitations will be removed."
        '
        'lblBenefits1
        '
        Me.lblBenefits1.AutoEllipsis = True
        Me.lblBenefits1.AutoSize = True
        Me.lblBenefits1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblBenefits1.Location = New System.Drawing.Point(19, 29)
        Me.lblBenefits1.Name = "lblBenefits1"
        Me.lblBenefits1.Size = New System.Drawing.Size(196, 13)
        Me.lblBenefits1.TabIndex = 0
        Me.lblBenefits1.Text = "1, You will not see any more reminders."
        '
        'GroupBoxLimit
        '
        Me.GroupBoxLimit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxLimit.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxLimit.Controls.Add(Me.lblExpireDesc)
        Me.GroupBoxLimit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxLimit.Location = New System.Drawing.Point(92, 14)
        Me.GroupBoxLimit.Name = "GroupBoxLimit"
        Me.GroupBoxLimit.Size = New System.Drawing.Size(352, 71)
        Me.GroupBoxLimit.TabIndex = 74
        Me.GroupBoxLimit.TabStop = False
        Me.GroupBoxLimit.Text = "Limited of trial version"
        '
        'lblExpireDesc
        '
        Me.lblExpireDesc.AutoEllipsis = True
        Me.lblExpireDesc.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblExpireDesc.ForeColor = System.Drawing.Color.Red
        Me.lblExpireDesc.Location = New System.Drawing.Point(14, 21)
        Me.lblExpireDesc.Name = "lblExpireDesc"
        Me.lblExpireDesc.Size = New System.Drawing.Size(327, 40)
        Me.lblExpireDesc.TabIndex = 72
        Me.lblExpireDesc.Text = "Your Video Download Capture has expired and you will no longer be able to use it."& _ 
    ""
        Me.lblExpireDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOrder
        '
        Me.btnOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOrder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOrder.Location = New System.Drawing.Point(306, 324)
        Me.btnOrder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(79, 25)
        Me.btnOrder.TabIndex = 71
        Me.btnOrder.Title = "Order Now"
        Me.btnOrder.UseVisualStyleBackColor = False
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEvaluate.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnEvaluate.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEvaluate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEvaluate.Location = New System.Drawing.Point(396, 324)
        Me.btnEvaluate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(74, 25)
        Me.btnEvaluate.TabIndex = 70
        Me.btnEvaluate.Title = "Evaluate"
        Me.btnEvaluate.UseVisualStyleBackColor = False
        '
        'g
        '
        Me.g.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.g.Controls.Add(Me.lblDaysLeft)
        Me.g.Controls.Add(Me.PictureBox1)
        Me.g.Controls.Add(Me.GroupBoxLimit)
        Me.g.Controls.Add(Me.GroupBoxBenefits)
        Me.g.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.g.Location = New System.Drawing.Point(11, 32)
        Me.g.Name = "g"
        Me.g.Size = New System.Drawing.Size(459, 283)
        Me.g.TabIndex = 34
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDaysLeft.AutoEllipsis = True
        Me.lblDaysLeft.AutoSize = True
        Me.lblDaysLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblDaysLeft.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysLeft.ForeColor = System.Drawing.Color.Red
        Me.lblDaysLeft.Location = New System.Drawing.Point(142, 245)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(117, 23)
        Me.lblDaysLeft.TabIndex = 75
        Me.lblDaysLeft.Text = "3 Days Left"
        '
        'Commform1
        '
        Me.Commform1.CanClose = True
        Me.Commform1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Commform1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Commform1.Form = Me
        Me.Commform1.formDisposed = False
        Me.Commform1.Location = New System.Drawing.Point(0, 0)
        Me.Commform1.Name = "Commform1"
        Me.Commform1.ShowHelpButton = False
        Me.Commform1.ShowMaxButton = False
        Me.Commform1.ShowMinButton = False
        Me.Commform1.ShowResizeButton = False
        Me.Commform1.Size = New System.Drawing.Size(482, 359)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Trial Version Reminder"
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnRegister.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegister.Location = New System.Drawing.Point(226, 324)
        Me.btnRegister.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(74, 25)
        Me.btnRegister.TabIndex = 76
        Me.btnRegister.Title = "Register"
        Me.btnRegister.UseVisualStyleBackColor = False
        '
        'frmReminder_Trial
        '
        Me.AcceptButton = Me.btnEvaluate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CancelButton = Me.btnEvaluate
        Me.ClientSize = New System.Drawing.Size(482, 359)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.btnOrder)
        Me.Controls.Add(Me.btnEvaluate)
        Me.Controls.Add(Me.llLearMore)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.Commform1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReminder_Trial"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Trial Version Reminder"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxBenefits.ResumeLayout(False)
        Me.GroupBoxBenefits.PerformLayout()
        Me.GroupBoxLimit.ResumeLayout(False)
        Me.g.ResumeLayout(False)
        Me.g.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents g As StreamingVideoRecorder.commMain
    Friend WithEvents llLearMore As System.Windows.Forms.LinkLabel
    Friend WithEvents timerCountdown As System.Windows.Forms.Timer
    Friend WithEvents btnOrder As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnEvaluate As StreamingVideoRecorder.UC_Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxBenefits As System.Windows.Forms.GroupBox
    Friend WithEvents lblBenefits5 As System.Windows.Forms.Label
    Friend WithEvents lblBenefits4 As System.Windows.Forms.Label
    Friend WithEvents lblBenefits3 As System.Windows.Forms.Label
    Friend WithEvents lblBenefits2 As System.Windows.Forms.Label
    Friend WithEvents lblBenefits1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxLimit As System.Windows.Forms.GroupBox
    Friend WithEvents lblDaysLeft As System.Windows.Forms.Label
    Friend WithEvents lblExpireDesc As System.Windows.Forms.Label
    Friend WithEvents btnRegister As StreamingVideoRecorder.UC_Button
End Class
