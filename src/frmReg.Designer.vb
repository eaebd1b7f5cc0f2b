<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxSupport = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.llChangecode = New System.Windows.Forms.LinkLabel()
        Me.llsupportEmail = New System.Windows.Forms.LinkLabel()
        Me.lblTechSupport = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.btnBuyNow = New StreamingVideoRecorder.UC_Button()
        Me.btnRegister = New StreamingVideoRecorder.UC_Button()
        Me.GroupBoxRegisteredInfo = New System.Windows.Forms.GroupBox()
        Me.lblregInfo = New System.Windows.Forms.Label()
        Me.GroupBoxUnRegistered = New System.Windows.Forms.GroupBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtLicense = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.GroupBoxSupport.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxRegisteredInfo.SuspendLayout()
        Me.GroupBoxUnRegistered.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxSupport
        '
        Me.GroupBoxSupport.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxSupport.Controls.Add(Me.PictureBox1)
        Me.GroupBoxSupport.Controls.Add(Me.llChangecode)
        Me.GroupBoxSupport.Controls.Add(Me.llsupportEmail)
        Me.GroupBoxSupport.Controls.Add(Me.lblTechSupport)
        Me.GroupBoxSupport.Controls.Add(Me.lblDesc)
        Me.GroupBoxSupport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.GroupBoxSupport.Location = New System.Drawing.Point(27, 43)
        Me.GroupBoxSupport.Name = "GroupBoxSupport"
        Me.GroupBoxSupport.Size = New System.Drawing.Size(451, 116)
        Me.GroupBoxSupport.TabIndex = 19
        Me.GroupBoxSupport.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.register
        Me.PictureBox1.Location = New System.Drawing.Point(17, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'llChangecode
        '
        Me.llChangecode.AutoSize = True
        Me.llChangecode.Location = New System.Drawing.Point(270, 84)
        Me.llChangecode.Name = "llChangecode"
        Me.llChangecode.Size = New System.Drawing.Size(105, 13)
        Me.llChangecode.TabIndex = 5
        Me.llChangecode.TabStop = True
        Me.llChangecode.Text = "Change license code"
        Me.llChangecode.Visible = False
        '
        'llsupportEmail
        '
        Me.llsupportEmail.AutoSize = True
        Me.llsupportEmail.Location = New System.Drawing.Point(125, 84)
        Me.llsupportEmail.Name = "llsupportEmail"
        Me.llsupportEmail.Size = New System.Drawing.Size(132, 13)
        Me.llsupportEmail.TabIndex = 4
        Me.llsupportEmail.TabStop = True
        Me.llsupportEmail.Text = "support@vendor.example"
        '
        'lblTechSupport
        '
        Me.lblTechSupport.AutoSize = True
        Me.lblTechSupport.Location = New System.Drawing.Point(17, 84)
        Me.lblTechSupport.Name = "lblTechSupport"
        Me.lblTechSupport.Size = New System.Drawing.Size(95, 13)
        Me.lblTechSupport.TabIndex = 2
        Me.lblTechSupport.Text = "Technical support:"
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(70, 21)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(366, 53)
        Me.lblDesc.TabIndex = 0
        Me.lblDesc.Text = "Registration can enable you to use full function of the software and keep you inf" & _
            "ormed about upgrades, new information of our products."
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(9, 30)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(488, 327)
        Me.CommMain1.TabIndex = 24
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
        Me.Commform1.Size = New System.Drawing.Size(505, 397)
        Me.Commform1.TabIndex = 23
        Me.Commform1.Title = "Register"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(423, 364)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Title = "Later"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnBuyNow
        '
        Me.btnBuyNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuyNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnBuyNow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuyNow.Location = New System.Drawing.Point(333, 364)
        Me.btnBuyNow.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBuyNow.Name = "btnBuyNow"
        Me.btnBuyNow.Size = New System.Drawing.Size(79, 25)
        Me.btnBuyNow.TabIndex = 4
        Me.btnBuyNow.Title = "Order Now"
        Me.btnBuyNow.UseVisualStyleBackColor = False
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnRegister.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegister.Location = New System.Drawing.Point(251, 364)
        Me.btnRegister.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(74, 25)
        Me.btnRegister.TabIndex = 3
        Me.btnRegister.Title = "Register"
        Me.btnRegister.UseVisualStyleBackColor = False
        '
        'GroupBoxRegisteredInfo
        '
        Me.GroupBoxRegisteredInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxRegisteredInfo.Controls.Add(Me.lblregInfo)
        Me.GroupBoxRegisteredInfo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxRegisteredInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBoxRegisteredInfo.Location = New System.Drawing.Point(27, 415)
        Me.GroupBoxRegisteredInfo.Name = "GroupBoxRegisteredInfo"
        Me.GroupBoxRegisteredInfo.Size = New System.Drawing.Size(451, 150)
        Me.GroupBoxRegisteredInfo.TabIndex = 29
        Me.GroupBoxRegisteredInfo.TabStop = False
        Me.GroupBoxRegisteredInfo.Text = "Thank you for registration"
        Me.GroupBoxRegisteredInfo.Visible = False
        '
        'lblregInfo
        '
        Me.lblregInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblregInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblregInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblregInfo.ForeColor = System.Drawing.Color.Black
        Me.lblregInfo.Location = New System.Drawing.Point(3, 16)
        Me.lblregInfo.Name = "lblregInfo"
        Me.lblregInfo.Size = New System.Drawing.Size(445, 131)
        Me.lblregInfo.TabIndex = 0
        Me.lblregInfo.Text = "注册成功后显示的信息"
        Me.lblregInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxUnRegistered
        '
        Me.GroupBoxUnRegistered.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.GroupBoxUnRegistered.Controls.Add(Me.txtEmail)
        Me.GroupBoxUnRegistered.Controls.Add(Me.txtLicense)
        Me.GroupBoxUnRegistered.Controls.Add(Me.lblEmail)
        Me.GroupBoxUnRegistered.Controls.Add(Me.lblLicense)
        Me.GroupBoxUnRegistered.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxUnRegistered.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBoxUnRegistered.Location = New System.Drawing.Point(27, 181)
        Me.GroupBoxUnRegistered.Name = "GroupBoxUnRegistered"
        Me.GroupBoxUnRegistered.Size = New System.Drawing.Size(451, 150)
        Me.GroupBoxUnRegistered.TabIndex = 28
        Me.GroupBoxUnRegistered.TabStop = False
        Me.GroupBoxUnRegistered.Text = "Note: E-mail address is case-sensitive."
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(17, 49)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(416, 22)
        Me.txtEmail.TabIndex = 1
        '
        'txtLicense
        '
        Me.txtLicense.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtLicense.ForeColor = System.Drawing.Color.Black
        Me.txtLicense.Location = New System.Drawing.Point(17, 103)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(416, 22)
        Me.txtLicense.TabIndex = 2
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblEmail.Location = New System.Drawing.Point(17, 33)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(94, 13)
        Me.lblEmail.TabIndex = 10
        Me.lblEmail.Text = "1. E-mail Address:"
        '
        'lblLicense
        '
        Me.lblLicense.AutoSize = True
        Me.lblLicense.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblLicense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLicense.Location = New System.Drawing.Point(17, 85)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(110, 13)
        Me.lblLicense.TabIndex = 16
        Me.lblLicense.Text = "2. Registration Code:"
        '
        'picLoading
        '
        Me.picLoading.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.picLoading.Image = My.Resources.Resources.loading_small
        Me.picLoading.Location = New System.Drawing.Point(229, 367)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(16, 16)
        Me.picLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoading.TabIndex = 31
        Me.picLoading.TabStop = False
        '
        'frmReg
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.info_bg
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(505, 397)
        Me.Controls.Add(Me.picLoading)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.btnBuyNow)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBoxRegisteredInfo)
        Me.Controls.Add(Me.GroupBoxUnRegistered)
        Me.Controls.Add(Me.GroupBoxSupport)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Register"
        Me.GroupBoxSupport.ResumeLayout(False)
        Me.GroupBoxSupport.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxRegisteredInfo.ResumeLayout(False)
        Me.GroupBoxUnRegistered.ResumeLayout(False)
        Me.GroupBoxUnRegistered.PerformLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxSupport As System.Windows.Forms.GroupBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblTechSupport As System.Windows.Forms.Label
    Friend WithEvents llsupportEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents llChangecode As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRegister As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnBuyNow As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxRegisteredInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblregInfo As System.Windows.Forms.Label
    Friend WithEvents GroupBoxUnRegistered As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtLicense As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents picLoading As System.Windows.Forms.PictureBox
End Class
