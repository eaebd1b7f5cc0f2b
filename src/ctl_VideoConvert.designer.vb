<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl_VideoConvert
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctl_VideoConvert))
        Me.ContextMenuStrip_Convert = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelJobs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblConvert_Output = New System.Windows.Forms.ToolStripStatusLabel()
        Me.llDownloadDVDBurner = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cbShutdownAfterConverting = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cbMergeToOneFile = New System.Windows.Forms.CheckBox()
        Me.PanelConvertItems = New System.Windows.Forms.FlowLayoutPanel()
        Me.progressTotal = New MG.Controls.BarLib.iBar()
        Me.PanelTotalProgressBar = New System.Windows.Forms.Panel()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Panel_Player_bg = New System.Windows.Forms.Panel()
        Me.btnFull = New System.Windows.Forms.PictureBox()
        Me.btnStop = New System.Windows.Forms.PictureBox()
        Me.Panel_VideoPlayer = New System.Windows.Forms.Panel()
        Me.picAD = New System.Windows.Forms.PictureBox()
        Me.picPreviewImage = New System.Windows.Forms.PictureBox()
        Me.MediaPlayer = New StreamingVideoRecorder.ctl_player()
        Me.btnPlay = New System.Windows.Forms.PictureBox()
        Me.lblPlayedTime = New System.Windows.Forms.Label()
        Me.player_trackbar = New MelvotorTrackbar.ColorSlider()
        Me.TimerGetPreview = New System.Windows.Forms.Timer(Me.components)
        Me.ctlProfile = New StreamingVideoRecorder.ctl_profile()
        Me.panelFileInformation = New StreamingVideoRecorder.ctl_panel_textbox()
        Me.rtbFileInformation = New System.Windows.Forms.RichTextBox()
        Me.panelProfile = New StreamingVideoRecorder.ctl_panel_textbox()
        Me.cmbProfile = New StreamingVideoRecorder.ctl_profile_combobox()
        Me.Ctl_getting_started1 = New StreamingVideoRecorder.ctl_getting_started()
        Me.btnConvert = New StreamingVideoRecorder.UC_StartStopButton()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.btnClear = New StreamingVideoRecorder.UC_Button()
        Me.btnVideoEdit = New StreamingVideoRecorder.UC_Button()
        Me.btnRemove = New StreamingVideoRecorder.UC_Button()
        Me.btnOpen = New StreamingVideoRecorder.UC_Button()
        Me.btnSetting = New StreamingVideoRecorder.UC_Button()
        Me.panelOutput = New StreamingVideoRecorder.ctl_panel_textbox()
        Me.btnBrowse = New System.Windows.Forms.PictureBox()
        Me.txtOutPath = New System.Windows.Forms.TextBox()
        Me.btnAdd = New StreamingVideoRecorder.UC_Button()
        Me.menuITunes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Convert.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelTotalProgressBar.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Player_bg.SuspendLayout()
        CType(Me.btnFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_VideoPlayer.SuspendLayout()
        CType(Me.picAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreviewImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelFileInformation.SuspendLayout()
        Me.panelProfile.SuspendLayout()
        Me.panelOutput.SuspendLayout()
        CType(Me.btnBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip_Convert
        '
        Me.ContextMenuStrip_Convert.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.ContextMenuStrip_Convert.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFilesToolStripMenuItem, Me.ToolStripSeparator1, Me.RemoveSelectedToolStripMenuItem, Me.ClearToolStripMenuItem, Me.ToolStripMenuItem1, Me.PlayToolStripMenuItem, Me.VideoEditToolStripMenuItem, Me.menuITunes, Me.StartConvertToolStripMenuItem, Me.StopConvertToolStripMenuItem, Me.ToolStripMenuItem2, Me.ViewLogsToolStripMenuItem, Me.FileInformationToolStripMenuItem})
        Me.ContextMenuStrip_Convert.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_Convert.Size = New System.Drawing.Size(172, 264)
        '
        'AddFilesToolStripMenuItem
        '
        Me.AddFilesToolStripMenuItem.Enabled = False
        Me.AddFilesToolStripMenuItem.Image = My.Resources.Resources.menu_add_videos
        Me.AddFilesToolStripMenuItem.Name = "AddFilesToolStripMenuItem"
        Me.AddFilesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.AddFilesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.AddFilesToolStripMenuItem.Text = "Add files..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(168, 6)
        '
        'RemoveSelectedToolStripMenuItem
        '
        Me.RemoveSelectedToolStripMenuItem.Enabled = False
        Me.RemoveSelectedToolStripMenuItem.Image = My.Resources.Resources.remove
        Me.RemoveSelectedToolStripMenuItem.Name = "RemoveSelectedToolStripMenuItem"
        Me.RemoveSelectedToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.RemoveSelectedToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.RemoveSelectedToolStripMenuItem.Text = "Remove"
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Enabled = False
        Me.ClearToolStripMenuItem.Image = My.Resources.Resources.no_audio_subtitle
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 6)
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.Enabled = False
        Me.PlayToolStripMenuItem.Image = My.Resources.Resources.FullScreen_play
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.PlayToolStripMenuItem.Text = "Play"
        '
        'VideoEditToolStripMenuItem
        '
        Me.VideoEditToolStripMenuItem.Enabled = False
        Me.VideoEditToolStripMenuItem.Image = My.Resources.Resources.edit_menu_effects
        Me.VideoEditToolStripMenuItem.Name = "VideoEditToolStripMenuItem"
        Me.VideoEditToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.VideoEditToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.VideoEditToolStripMenuItem.Text = "Edit..."
        '
        'StartConvertToolStripMenuItem
        '
        Me.StartConvertToolStripMenuItem.Enabled = False
        Me.StartConvertToolStripMenuItem.Image = My.Resources.Resources.convert_converting
        Me.StartConvertToolStripMenuItem.Name = "StartConvertToolStripMenuItem"
        Me.StartConvertToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.StartConvertToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.StartConvertToolStripMenuItem.Text = "Start converting"
        '
        'StopConvertToolStripMenuItem
        '
        Me.StopConvertToolStripMenuItem.Enabled = False
        Me.StopConvertToolStripMenuItem.Image = My.Resources.Resources.recording_stop
        Me.StopConvertToolStripMenuItem.Name = "StopConvertToolStripMenuItem"
        Me.StopConvertToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.StopConvertToolStripMenuItem.Text = "Stop converting"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(168, 6)
        '
        'ViewLogsToolStripMenuItem
        '
        Me.ViewLogsToolStripMenuItem.Enabled = False
        Me.ViewLogsToolStripMenuItem.Name = "ViewLogsToolStripMenuItem"
        Me.ViewLogsToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ViewLogsToolStripMenuItem.Text = "View logs..."
        '
        'FileInformationToolStripMenuItem
        '
        Me.FileInformationToolStripMenuItem.Enabled = False
        Me.FileInformationToolStripMenuItem.Image = My.Resources.Resources.video_info_time
        Me.FileInformationToolStripMenuItem.Name = "FileInformationToolStripMenuItem"
        Me.FileInformationToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.FileInformationToolStripMenuItem.Text = "File information..."
        '
        'lblProfile
        '
        Me.lblProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProfile.AutoEllipsis = True
        Me.lblProfile.AutoSize = True
        Me.lblProfile.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblProfile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.lblProfile.Location = New System.Drawing.Point(16, 425)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(46, 13)
        Me.lblProfile.TabIndex = 127
        Me.lblProfile.Text = "Profile:"
        '
        'lblOutput
        '
        Me.lblOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOutput.AutoEllipsis = True
        Me.lblOutput.AutoSize = True
        Me.lblOutput.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblOutput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.lblOutput.Location = New System.Drawing.Point(14, 461)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(49, 13)
        Me.lblOutput.TabIndex = 128
        Me.lblOutput.Text = "Output:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelJobs, Me.ToolStripStatusLabel2, Me.lblConvert_Output, Me.llDownloadDVDBurner, Me.cbShutdownAfterConverting})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 491)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(872, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 129
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelJobs
        '
        Me.ToolStripStatusLabelJobs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStripStatusLabelJobs.Name = "ToolStripStatusLabelJobs"
        Me.ToolStripStatusLabelJobs.Size = New System.Drawing.Size(50, 17)
        Me.ToolStripStatusLabelJobs.Text = "Job(s): 0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Enabled = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel2.Text = " | "
        '
        'lblConvert_Output
        '
        Me.lblConvert_Output.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblConvert_Output.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblConvert_Output.Name = "lblConvert_Output"
        Me.lblConvert_Output.Size = New System.Drawing.Size(447, 17)
        Me.lblConvert_Output.Spring = True
        Me.lblConvert_Output.Text = "Ready"
        Me.lblConvert_Output.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'llDownloadDVDBurner
        '
        Me.llDownloadDVDBurner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llDownloadDVDBurner.IsLink = True
        Me.llDownloadDVDBurner.Margin = New System.Windows.Forms.Padding(0, 3, 10, 2)
        Me.llDownloadDVDBurner.Name = "llDownloadDVDBurner"
        Me.llDownloadDVDBurner.Size = New System.Drawing.Size(123, 17)
        Me.llDownloadDVDBurner.Text = "Try Video to DVD Burner"
        '
        'cbShutdownAfterConverting
        '
        Me.cbShutdownAfterConverting.Image = My.Resources.Resources.gouxuan1
        Me.cbShutdownAfterConverting.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cbShutdownAfterConverting.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cbShutdownAfterConverting.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.cbShutdownAfterConverting.Name = "cbShutdownAfterConverting"
        Me.cbShutdownAfterConverting.Size = New System.Drawing.Size(210, 17)
        Me.cbShutdownAfterConverting.Tag = "0"
        Me.cbShutdownAfterConverting.Text = "Show down computer after converting"
        Me.cbShutdownAfterConverting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblTitle.Location = New System.Drawing.Point(539, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(325, 21)
        Me.lblTitle.TabIndex = 132
        Me.lblTitle.Text = "Enjoy online videos On The Go"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbMergeToOneFile
        '
        Me.cbMergeToOneFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbMergeToOneFile.AutoSize = True
        Me.cbMergeToOneFile.Enabled = False
        Me.cbMergeToOneFile.Location = New System.Drawing.Point(415, 367)
        Me.cbMergeToOneFile.Name = "cbMergeToOneFile"
        Me.cbMergeToOneFile.Size = New System.Drawing.Size(115, 17)
        Me.cbMergeToOneFile.TabIndex = 133
        Me.cbMergeToOneFile.Text = "Merge into one file"
        Me.cbMergeToOneFile.UseVisualStyleBackColor = True
        '
        'PanelConvertItems
        '
        Me.PanelConvertItems.AllowDrop = True
        Me.PanelConvertItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelConvertItems.AutoScroll = True
        Me.PanelConvertItems.BackColor = System.Drawing.Color.White
        Me.PanelConvertItems.ContextMenuStrip = Me.ContextMenuStrip_Convert
        Me.PanelConvertItems.Location = New System.Drawing.Point(9, 8)
        Me.PanelConvertItems.Name = "PanelConvertItems"
        Me.PanelConvertItems.Size = New System.Drawing.Size(521, 335)
        Me.PanelConvertItems.TabIndex = 142
        '
        'progressTotal
        '
        Me.progressTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progressTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.progressTotal.BarBackgroundDark = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.progressTotal.BarBackgroundLight = System.Drawing.Color.WhiteSmoke
        Me.progressTotal.BarBorderColor = System.Drawing.Color.DarkGray
        Me.progressTotal.BarBorderWidth = 1.25!
        Me.progressTotal.BarDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.progressTotal.BarFillProcent = 0.0!
        Me.progressTotal.BarLight = System.Drawing.Color.ForestGreen
        Me.progressTotal.BarMirrorOpacity = 0.0!
        Me.progressTotal.BarType = MG.Controls.BarLib.BarType.Continuous
        Me.progressTotal.Location = New System.Drawing.Point(-3, 0)
        Me.progressTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.progressTotal.Name = "progressTotal"
        Me.progressTotal.Size = New System.Drawing.Size(529, 33)
        Me.progressTotal.StepInterval = 100
        Me.progressTotal.StepSize = 0.0!
        Me.progressTotal.TabIndex = 146
        '
        'PanelTotalProgressBar
        '
        Me.PanelTotalProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTotalProgressBar.Controls.Add(Me.progressTotal)
        Me.PanelTotalProgressBar.Location = New System.Drawing.Point(7, 343)
        Me.PanelTotalProgressBar.Name = "PanelTotalProgressBar"
        Me.PanelTotalProgressBar.Size = New System.Drawing.Size(526, 12)
        Me.PanelTotalProgressBar.TabIndex = 147
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Image = My.Resources.Resources.conver_line
        Me.PictureBox6.Location = New System.Drawing.Point(0, 400)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(872, 3)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 98
        Me.PictureBox6.TabStop = False
        '
        'Panel_Player_bg
        '
        Me.Panel_Player_bg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Player_bg.BackgroundImage = CType(resources.GetObject("Panel_Player_bg.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Player_bg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Player_bg.Controls.Add(Me.btnFull)
        Me.Panel_Player_bg.Controls.Add(Me.btnStop)
        Me.Panel_Player_bg.Controls.Add(Me.Panel_VideoPlayer)
        Me.Panel_Player_bg.Controls.Add(Me.btnPlay)
        Me.Panel_Player_bg.Controls.Add(Me.lblPlayedTime)
        Me.Panel_Player_bg.Controls.Add(Me.player_trackbar)
        Me.Panel_Player_bg.Location = New System.Drawing.Point(539, 30)
        Me.Panel_Player_bg.Name = "Panel_Player_bg"
        Me.Panel_Player_bg.Size = New System.Drawing.Size(327, 323)
        Me.Panel_Player_bg.TabIndex = 108
        '
        'btnFull
        '
        Me.btnFull.BackColor = System.Drawing.Color.Transparent
        Me.btnFull.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFull.Image = My.Resources.Resources.full_screen1
        Me.btnFull.Location = New System.Drawing.Point(93, 284)
        Me.btnFull.Name = "btnFull"
        Me.btnFull.Size = New System.Drawing.Size(24, 24)
        Me.btnFull.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnFull.TabIndex = 112
        Me.btnFull.TabStop = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop.Enabled = False
        Me.btnStop.Image = My.Resources.Resources.stop1
        Me.btnStop.Location = New System.Drawing.Point(45, 276)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(38, 38)
        Me.btnStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnStop.TabIndex = 110
        Me.btnStop.TabStop = False
        '
        'Panel_VideoPlayer
        '
        Me.Panel_VideoPlayer.BackColor = System.Drawing.Color.Black
        Me.Panel_VideoPlayer.Controls.Add(Me.picAD)
        Me.Panel_VideoPlayer.Controls.Add(Me.picPreviewImage)
        Me.Panel_VideoPlayer.Controls.Add(Me.MediaPlayer)
        Me.Panel_VideoPlayer.Location = New System.Drawing.Point(6, 5)
        Me.Panel_VideoPlayer.Name = "Panel_VideoPlayer"
        Me.Panel_VideoPlayer.Size = New System.Drawing.Size(315, 244)
        Me.Panel_VideoPlayer.TabIndex = 29
        '
        'picAD
        '
        Me.picAD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAD.Image = My.Resources.Resources.ad
        Me.picAD.Location = New System.Drawing.Point(0, 0)
        Me.picAD.Name = "picAD"
        Me.picAD.Size = New System.Drawing.Size(315, 244)
        Me.picAD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAD.TabIndex = 1
        Me.picAD.TabStop = False
        '
        'picPreviewImage
        '
        Me.picPreviewImage.BackColor = System.Drawing.Color.Transparent
        Me.picPreviewImage.Location = New System.Drawing.Point(3, 3)
        Me.picPreviewImage.Name = "picPreviewImage"
        Me.picPreviewImage.Size = New System.Drawing.Size(29, 23)
        Me.picPreviewImage.TabIndex = 10
        Me.picPreviewImage.TabStop = False
        Me.picPreviewImage.Visible = False
        '
        'MediaPlayer
        '
        Me.MediaPlayer.cInfo = Nothing
        Me.MediaPlayer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MediaPlayer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MediaPlayer.KeepAspect = True
        Me.MediaPlayer.Location = New System.Drawing.Point(0, 0)
        Me.MediaPlayer.MediaInfo = Nothing
        Me.MediaPlayer.MediaType = StreamingVideoRecorder.Zenvitor.Mplayer.MediaFileType.BothVideoAndAudio
        Me.MediaPlayer.Name = "MediaPlayer"
        Me.MediaPlayer.PlayedSeconds = 0
        Me.MediaPlayer.ShowCrop = False
        Me.MediaPlayer.Size = New System.Drawing.Size(315, 244)
        Me.MediaPlayer.TabIndex = 9
        Me.MediaPlayer.VideoHeight = 720
        Me.MediaPlayer.VideoWidth = 1280
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.Color.Transparent
        Me.btnPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay.Enabled = False
        Me.btnPlay.Image = My.Resources.Resources.play_bt1
        Me.btnPlay.Location = New System.Drawing.Point(6, 276)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(38, 38)
        Me.btnPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPlay.TabIndex = 109
        Me.btnPlay.TabStop = False
        '
        'lblPlayedTime
        '
        Me.lblPlayedTime.AutoSize = True
        Me.lblPlayedTime.BackColor = System.Drawing.Color.Transparent
        Me.lblPlayedTime.ForeColor = System.Drawing.Color.White
        Me.lblPlayedTime.Location = New System.Drawing.Point(214, 287)
        Me.lblPlayedTime.Name = "lblPlayedTime"
        Me.lblPlayedTime.Size = New System.Drawing.Size(105, 13)
        Me.lblPlayedTime.TabIndex = 91
        Me.lblPlayedTime.Text = "00:00:00 / 00:05:34"
        '
        'player_trackbar
        '
        Me.player_trackbar.BackColor = System.Drawing.Color.Transparent
        Me.player_trackbar.BarInnerColor = System.Drawing.Color.Transparent
        Me.player_trackbar.BarOuterColor = System.Drawing.Color.Transparent
        Me.player_trackbar.BorderRoundRectSize = New System.Drawing.Size(1, 1)
        Me.player_trackbar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.player_trackbar.DrawFocusRectangle = False
        Me.player_trackbar.DrawSemitransparentThumb = False
        Me.player_trackbar.ElapsedInnerColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.player_trackbar.ElapsedOuterColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.player_trackbar.LargeChange = CType(5UI, UInteger)
        Me.player_trackbar.Location = New System.Drawing.Point(6, 255)
        Me.player_trackbar.MouseEffects = False
        Me.player_trackbar.Name = "player_trackbar"
        Me.player_trackbar.Size = New System.Drawing.Size(313, 16)
        Me.player_trackbar.SmallChange = CType(1UI, UInteger)
        Me.player_trackbar.TabIndex = 92
        Me.player_trackbar.ThumbInnerColor = System.Drawing.Color.White
        Me.player_trackbar.ThumbOuterColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.player_trackbar.ThumbRoundRectSize = New System.Drawing.Size(3, 3)
        Me.player_trackbar.ThumbSize = 8
        '
        'TimerGetPreview
        '
        Me.TimerGetPreview.Interval = 5000
        '
        'ctlProfile
        '
        Me.ctlProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ctlProfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.ctlProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctlProfile.CurrentProfileInfo = Nothing
        Me.ctlProfile.CurrentProfileLeft = Nothing
        Me.ctlProfile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlProfile.Location = New System.Drawing.Point(89, 397)
        Me.ctlProfile.Name = "ctlProfile"
        Me.ctlProfile.ProfileLeftHeigh = 0
        Me.ctlProfile.Showed = False
        Me.ctlProfile.Size = New System.Drawing.Size(566, 22)
        Me.ctlProfile.TabIndex = 145
        '
        'panelFileInformation
        '
        Me.panelFileInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFileInformation.Controls.Add(Me.rtbFileInformation)
        Me.panelFileInformation.Location = New System.Drawing.Point(539, 356)
        Me.panelFileInformation.Name = "panelFileInformation"
        Me.panelFileInformation.Size = New System.Drawing.Size(327, 20)
        Me.panelFileInformation.TabIndex = 151
        Me.panelFileInformation.Visible = False
        '
        'rtbFileInformation
        '
        Me.rtbFileInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbFileInformation.BackColor = System.Drawing.Color.White
        Me.rtbFileInformation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbFileInformation.Location = New System.Drawing.Point(6, 4)
        Me.rtbFileInformation.Name = "rtbFileInformation"
        Me.rtbFileInformation.ReadOnly = True
        Me.rtbFileInformation.Size = New System.Drawing.Size(315, 13)
        Me.rtbFileInformation.TabIndex = 150
        Me.rtbFileInformation.Text = ""
        '
        'panelProfile
        '
        Me.panelProfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelProfile.Controls.Add(Me.cmbProfile)
        Me.panelProfile.Location = New System.Drawing.Point(90, 421)
        Me.panelProfile.Name = "panelProfile"
        Me.panelProfile.Size = New System.Drawing.Size(490, 30)
        Me.panelProfile.TabIndex = 149
        '
        'cmbProfile
        '
        Me.cmbProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.cmbProfile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbProfile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProfile.Location = New System.Drawing.Point(3, 5)
        Me.cmbProfile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbProfile.Name = "cmbProfile"
        Me.cmbProfile.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.cmbProfile.Preset = Nothing
        Me.cmbProfile.Profile = Nothing
        Me.cmbProfile.Size = New System.Drawing.Size(484, 20)
        Me.cmbProfile.TabIndex = 144
        '
        'Ctl_getting_started1
        '
        Me.Ctl_getting_started1.AllowDrop = True
        Me.Ctl_getting_started1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_getting_started1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_getting_started1.ContextMenuStrip = Me.ContextMenuStrip_Convert
        Me.Ctl_getting_started1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_getting_started1.Location = New System.Drawing.Point(9, 8)
        Me.Ctl_getting_started1.Name = "Ctl_getting_started1"
        Me.Ctl_getting_started1.Size = New System.Drawing.Size(521, 334)
        Me.Ctl_getting_started1.TabIndex = 148
        '
        'btnConvert
        '
        Me.btnConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConvert.BackColor = System.Drawing.Color.Transparent
        Me.btnConvert.BackgroundImage = CType(resources.GetObject("btnConvert.BackgroundImage"), System.Drawing.Image)
        Me.btnConvert.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.Location = New System.Drawing.Point(697, 431)
        Me.btnConvert.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(161, 43)
        Me.btnConvert.TabIndex = 126
        Me.btnConvert.Title = "Start"
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.Transparent
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(6, 5)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(527, 351)
        Me.CommMain1.TabIndex = 143
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnClear.Enabled = False
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(168, 362)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(74, 25)
        Me.btnClear.TabIndex = 131
        Me.btnClear.Title = "Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnVideoEdit
        '
        Me.btnVideoEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVideoEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnVideoEdit.Enabled = False
        Me.btnVideoEdit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoEdit.Location = New System.Drawing.Point(248, 362)
        Me.btnVideoEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnVideoEdit.Name = "btnVideoEdit"
        Me.btnVideoEdit.Size = New System.Drawing.Size(76, 25)
        Me.btnVideoEdit.TabIndex = 130
        Me.btnVideoEdit.Title = "Video Edit"
        Me.btnVideoEdit.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(88, 362)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(74, 25)
        Me.btnRemove.TabIndex = 120
        Me.btnRemove.Title = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOpen.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOpen.Location = New System.Drawing.Point(591, 458)
        Me.btnOpen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(74, 25)
        Me.btnOpen.TabIndex = 124
        Me.btnOpen.Title = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'btnSetting
        '
        Me.btnSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnSetting.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnSetting.Location = New System.Drawing.Point(591, 422)
        Me.btnSetting.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(74, 25)
        Me.btnSetting.TabIndex = 121
        Me.btnSetting.Title = "Settings"
        Me.btnSetting.UseVisualStyleBackColor = False
        '
        'panelOutput
        '
        Me.panelOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelOutput.Controls.Add(Me.btnBrowse)
        Me.panelOutput.Controls.Add(Me.txtOutPath)
        Me.panelOutput.Location = New System.Drawing.Point(90, 456)
        Me.panelOutput.Name = "panelOutput"
        Me.panelOutput.Size = New System.Drawing.Size(490, 27)
        Me.panelOutput.TabIndex = 107
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Image = My.Resources.Resources.browse1
        Me.btnBrowse.Location = New System.Drawing.Point(466, 3)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(21, 20)
        Me.btnBrowse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnBrowse.TabIndex = 108
        Me.btnBrowse.TabStop = False
        '
        'txtOutPath
        '
        Me.txtOutPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtOutPath.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOutPath.Location = New System.Drawing.Point(9, 7)
        Me.txtOutPath.Name = "txtOutPath"
        Me.txtOutPath.ReadOnly = True
        Me.txtOutPath.Size = New System.Drawing.Size(451, 13)
        Me.txtOutPath.TabIndex = 6
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(8, 362)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(74, 25)
        Me.btnAdd.TabIndex = 119
        Me.btnAdd.Title = "Add"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'menuITunes
        '
        Me.menuITunes.Enabled = False
        Me.menuITunes.Image = My.Resources.Resources.iTunes_16
        Me.menuITunes.Name = "menuITunes"
        Me.menuITunes.Size = New System.Drawing.Size(171, 22)
        Me.menuITunes.Text = "Add to iTunes..."
        '
        'ctl_VideoConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Controls.Add(Me.ctlProfile)
        Me.Controls.Add(Me.panelFileInformation)
        Me.Controls.Add(Me.panelProfile)
        Me.Controls.Add(Me.Ctl_getting_started1)
        Me.Controls.Add(Me.PanelTotalProgressBar)
        Me.Controls.Add(Me.btnConvert)
        Me.Controls.Add(Me.PanelConvertItems)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.cbMergeToOneFile)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnVideoEdit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblOutput)
        Me.Controls.Add(Me.lblProfile)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.panelOutput)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Panel_Player_bg)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Name = "ctl_VideoConvert"
        Me.Size = New System.Drawing.Size(872, 513)
        Me.ContextMenuStrip_Convert.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelTotalProgressBar.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Player_bg.ResumeLayout(False)
        Me.Panel_Player_bg.PerformLayout()
        CType(Me.btnFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_VideoPlayer.ResumeLayout(False)
        CType(Me.picAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreviewImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelFileInformation.ResumeLayout(False)
        Me.panelProfile.ResumeLayout(False)
        Me.panelOutput.ResumeLayout(False)
        Me.panelOutput.PerformLayout()
        CType(Me.btnBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip_Convert As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StartConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents panelOutput As StreamingVideoRecorder.ctl_panel_textbox
    Friend WithEvents txtOutPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents picAD As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdd As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnRemove As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnSetting As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnOpen As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnConvert As StreamingVideoRecorder.UC_StartStopButton
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblConvert_Output As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnVideoEdit As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnClear As StreamingVideoRecorder.UC_Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents player_trackbar As MelvotorTrackbar.ColorSlider
    Friend WithEvents lblPlayedTime As System.Windows.Forms.Label
    Friend WithEvents btnPlay As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_VideoPlayer As System.Windows.Forms.Panel
    Friend WithEvents btnStop As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Player_bg As System.Windows.Forms.Panel
    Friend WithEvents cbMergeToOneFile As System.Windows.Forms.CheckBox
    Friend WithEvents btnFull As System.Windows.Forms.PictureBox
    Friend WithEvents PanelConvertItems As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents ToolStripStatusLabelJobs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmbProfile As StreamingVideoRecorder.ctl_profile_combobox
    Friend WithEvents ctlProfile As StreamingVideoRecorder.ctl_profile
    Friend WithEvents MediaPlayer As StreamingVideoRecorder.ctl_player
    Friend WithEvents picPreviewImage As System.Windows.Forms.PictureBox
    Friend WithEvents VideoEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents progressTotal As MG.Controls.BarLib.iBar
    Friend WithEvents PanelTotalProgressBar As System.Windows.Forms.Panel
    Friend WithEvents cbShutdownAfterConverting As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ctl_getting_started1 As StreamingVideoRecorder.ctl_getting_started
    Friend WithEvents TimerGetPreview As System.Windows.Forms.Timer
    Friend WithEvents panelProfile As StreamingVideoRecorder.ctl_panel_textbox
    Friend WithEvents rtbFileInformation As System.Windows.Forms.RichTextBox
    Friend WithEvents panelFileInformation As StreamingVideoRecorder.ctl_panel_textbox
    Friend WithEvents llDownloadDVDBurner As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuITunes As System.Windows.Forms.ToolStripMenuItem

End Class
