<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecordingTips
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecordingTips))
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.lblTrialVersion = New System.Windows.Forms.Label()
        Me.lblPause = New System.Windows.Forms.Label()
        Me.GroupBoxUnreg = New System.Windows.Forms.GroupBox()
        Me.lblLimitation = New System.Windows.Forms.Label()
        Me.lblStop = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.cbShowAgain = New System.Windows.Forms.CheckBox()
        Me.CommMain1.SuspendLayout()
        Me.GroupBoxUnreg.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Commform1.Size = New System.Drawing.Size(482, 228)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Confirmation"
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Controls.Add(Me.lblTrialVersion)
        Me.CommMain1.Controls.Add(Me.lblPause)
        Me.CommMain1.Controls.Add(Me.GroupBoxUnreg)
        Me.CommMain1.Controls.Add(Me.lblStop)
        Me.CommMain1.Controls.Add(Me.PictureBox2)
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(11, 37)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(458, 152)
        Me.CommMain1.TabIndex = 1
        '
        'lblTrialVersion
        '
        Me.lblTrialVersion.AutoEllipsis = True
        Me.lblTrialVersion.AutoSize = True
        Me.lblTrialVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblTrialVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrialVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTrialVersion.Location = New System.Drawing.Point(80, 23)
        Me.lblTrialVersion.Name = "lblTrialVersion"
        Me.lblTrialVersion.Size = New System.Drawing.Size(143, 14)
        Me.lblTrialVersion.TabIndex = 14
        Me.lblTrialVersion.Text = "Trial Version Reminder"
        Me.lblTrialVersion.Visible = False
        '
        'lblPause
        '
        Me.lblPause.AutoEllipsis = True
        Me.lblPause.AutoSize = True
        Me.lblPause.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblPause.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPause.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPause.Location = New System.Drawing.Point(81, 37)
        Me.lblPause.Name = "lblPause"
        Me.lblPause.Size = New System.Drawing.Size(185, 14)
        Me.lblPause.TabIndex = 10
        Me.lblPause.Text = "Press F10 to pause recording"
        '
        'GroupBoxUnreg
        '
        Me.GroupBoxUnreg.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxUnreg.Controls.Add(Me.lblLimitation)
        Me.GroupBoxUnreg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxUnreg.Location = New System.Drawing.Point(17, 77)
        Me.GroupBoxUnreg.Name = "GroupBoxUnreg"
        Me.GroupBoxUnreg.Size = New System.Drawing.Size(423, 61)
        Me.GroupBoxUnreg.TabIndex = 13
        Me.GroupBoxUnreg.TabStop = False
        Me.GroupBoxUnreg.Text = "Limitations of trial version"
        '
        'lblLimitation
        '
        Me.lblLimitation.AutoEllipsis = True
        Me.lblLimitation.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblLimitation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimitation.Location = New System.Drawing.Point(12, 20)
        Me.lblLimitation.Name = "lblLimitation"
        Me.lblLimitation.Size = New System.Drawing.Size(384, 34)
        Me.lblLimitation.TabIndex = 13
        Me.lblLimitation.Text = "You can only record 3 minutes audio and music"
        Me.lblLimitation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStop
        '
        Me.lblStop.AutoEllipsis = True
        Me.lblStop.AutoSize = True
        Me.lblStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblStop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStop.Location = New System.Drawing.Point(81, 16)
        Me.lblStop.Name = "lblStop"
        Me.lblStop.Size = New System.Drawing.Size(169, 14)
        Me.lblStop.TabIndex = 9
        Me.lblStop.Text = "Press F7 to stop recording"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(32, 23)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(396, 196)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cbShowAgain
        '
        Me.cbShowAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbShowAgain.AutoSize = True
        Me.cbShowAgain.BackColor = System.Drawing.Color.Transparent
        Me.cbShowAgain.Location = New System.Drawing.Point(14, 200)
        Me.cbShowAgain.Name = "cbShowAgain"
        Me.cbShowAgain.Size = New System.Drawing.Size(132, 17)
        Me.cbShowAgain.TabIndex = 8
        Me.cbShowAgain.Text = "Don't show this again."
        Me.cbShowAgain.UseVisualStyleBackColor = False
        '
        'frmRecordingTips
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(482, 228)
        Me.Controls.Add(Me.cbShowAgain)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmRecordingTips"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation"
        Me.TopMost = True
        Me.CommMain1.ResumeLayout(False)
        Me.CommMain1.PerformLayout()
        Me.GroupBoxUnreg.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents cbShowAgain As System.Windows.Forms.CheckBox
    Friend WithEvents lblPause As System.Windows.Forms.Label
    Friend WithEvents lblStop As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxUnreg As System.Windows.Forms.GroupBox
    Friend WithEvents lblLimitation As System.Windows.Forms.Label
    Friend WithEvents lblTrialVersion As System.Windows.Forms.Label
End Class
