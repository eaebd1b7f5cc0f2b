Partial Class frmEditVideo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditVideo))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.player = New StreamingVideoRecorder.ctl_player()
        Me.PanelControl = New System.Windows.Forms.Panel()
        Me.lblPlayedTime = New System.Windows.Forms.Label()
        Me.btnStopPlay = New System.Windows.Forms.Button()
        Me.TrackBarVolume = New System.Windows.Forms.TrackBar()
        Me.btnVolume = New System.Windows.Forms.Button()
        Me.player_trackbar = New StreamingVideoRecorder.ctl_trimbar()
        Me.btnStartPlay = New System.Windows.Forms.Button()
        Me.PanelBG = New System.Windows.Forms.Panel()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.TabControlActions = New System.Windows.Forms.TabControl()
        Me.TabPageTrim = New System.Windows.Forms.TabPage()
        Me.PanelTrim = New System.Windows.Forms.Panel()
        Me.btnResetTrim = New System.Windows.Forms.Button()
        Me.dtpTrimEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpTrimStartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblTrimDuration = New System.Windows.Forms.Label()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.btnPlaySelection = New System.Windows.Forms.Button()
        Me.lblTrimStartTime = New System.Windows.Forms.Label()
        Me.lblTrimEndTime = New System.Windows.Forms.Label()
        Me.cbTrim = New System.Windows.Forms.CheckBox()
        Me.TabPageCrop = New System.Windows.Forms.TabPage()
        Me.PanelCrop = New System.Windows.Forms.Panel()
        Me.btnResetCrop = New System.Windows.Forms.Button()
        Me.lblTopMargin = New System.Windows.Forms.Label()
        Me.lblOriginalSize = New System.Windows.Forms.Label()
        Me.nudCropAreaHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblLeftMargin = New System.Windows.Forms.Label()
        Me.nudCropAreaWidth = New System.Windows.Forms.NumericUpDown()
        Me.nudTopMargin = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudLeftMargin = New System.Windows.Forms.NumericUpDown()
        Me.lblCropAreaSize = New System.Windows.Forms.Label()
        Me.lblPositionCropArea = New System.Windows.Forms.Label()
        Me.lblOrginalSize = New System.Windows.Forms.Label()
        Me.cbCrop = New System.Windows.Forms.CheckBox()
        Me.TabPageEffects = New System.Windows.Forms.TabPage()
        Me.PanelEffect = New System.Windows.Forms.Panel()
        Me.btnResetEffect = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblAudioDelayTips = New System.Windows.Forms.Label()
        Me.nudAudioDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblDelay = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblContrast = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblBrightness = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSaturation = New System.Windows.Forms.Label()
        Me.TrackBarcontrast = New System.Windows.Forms.TrackBar()
        Me.nudsaturation = New System.Windows.Forms.NumericUpDown()
        Me.TrackBarbrightness = New System.Windows.Forms.TrackBar()
        Me.nudbrightness = New System.Windows.Forms.NumericUpDown()
        Me.TrackBarsaturation = New System.Windows.Forms.TrackBar()
        Me.nudcontrast = New System.Windows.Forms.NumericUpDown()
        Me.cbEffect = New System.Windows.Forms.CheckBox()
        Me.TabPageSubtitles = New System.Windows.Forms.TabPage()
        Me.PanelSubtitle = New System.Windows.Forms.Panel()
        Me.llCodePageHelp = New System.Windows.Forms.LinkLabel()
        Me.fontComboBoxSubtitle = New System.Windows.Forms.ComboBox()
        Me.lblSubtitlePos = New System.Windows.Forms.Label()
        Me.nudSubtitlePos = New System.Windows.Forms.NumericUpDown()
        Me.cbCodePage = New System.Windows.Forms.ComboBox()
        Me.lblCodePage = New System.Windows.Forms.Label()
        Me.rbSubtitleBuildIn = New System.Windows.Forms.RadioButton()
        Me.rbSubtitlePlugIn = New System.Windows.Forms.RadioButton()
        Me.cbSubtitleBuildIn = New System.Windows.Forms.ComboBox()
        Me.txtSubtitlePath = New System.Windows.Forms.TextBox()
        Me.lblSubtitleSize = New System.Windows.Forms.Label()
        Me.btnBrowseSubtitle = New System.Windows.Forms.Button()
        Me.lblSubtitleDelay = New System.Windows.Forms.Label()
        Me.lblFontName = New System.Windows.Forms.Label()
        Me.nudSubtitleSize = New System.Windows.Forms.NumericUpDown()
        Me.nudSubtitleDelay = New System.Windows.Forms.NumericUpDown()
        Me.cbSubtitle = New System.Windows.Forms.CheckBox()
        Me.PanelLeftMenu = New System.Windows.Forms.Panel()
        Me.Ctl_options_menu_Subtitle = New StreamingVideoRecorder.ctl_options_menu()
        Me.Ctl_options_menu_Effect = New StreamingVideoRecorder.ctl_options_menu()
        Me.Ctl_options_menu_Crop = New StreamingVideoRecorder.ctl_options_menu()
        Me.Ctl_options_menu_Trim = New StreamingVideoRecorder.ctl_options_menu()
        Me.cbKeepAspect = New System.Windows.Forms.CheckBox()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.btnCancel = New StreamingVideoRecorder.UC_Button()
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.llDownloadVideoEditor = New System.Windows.Forms.LinkLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.PanelControl.SuspendLayout()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBG.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.TabControlActions.SuspendLayout()
        Me.TabPageTrim.SuspendLayout()
        Me.PanelTrim.SuspendLayout()
        Me.TabPageCrop.SuspendLayout()
        Me.PanelCrop.SuspendLayout()
        CType(Me.nudCropAreaHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCropAreaWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageEffects.SuspendLayout()
        Me.PanelEffect.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAudioDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarcontrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudsaturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarbrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudbrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarsaturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudcontrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSubtitles.SuspendLayout()
        Me.PanelSubtitle.SuspendLayout()
        CType(Me.nudSubtitlePos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSubtitleSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSubtitleDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeftMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 26)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.player)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PanelControl)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelBG)
        Me.SplitContainer1.Size = New System.Drawing.Size(896, 685)
        Me.SplitContainer1.SplitterDistance = 560
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'player
        '
        Me.player.cInfo = Nothing
        Me.player.Dock = System.Windows.Forms.DockStyle.Fill
        Me.player.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.player.KeepAspect = True
        Me.player.Location = New System.Drawing.Point(0, 0)
        Me.player.MediaInfo = Nothing
        Me.player.MediaType = StreamingVideoRecorder.Zenvitor.Mplayer.MediaFileType.BothVideoAndAudio
        Me.player.Name = "player"
        Me.player.PlayedSeconds = 0
        Me.player.ShowCrop = False
        Me.player.Size = New System.Drawing.Size(896, 595)
        Me.player.TabIndex = 8
        Me.player.VideoHeight = 720
        Me.player.VideoWidth = 1280
        '
        'PanelControl
        '
        Me.PanelControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelControl.Controls.Add(Me.lblPlayedTime)
        Me.PanelControl.Controls.Add(Me.btnStopPlay)
        Me.PanelControl.Controls.Add(Me.TrackBarVolume)
        Me.PanelControl.Controls.Add(Me.btnVolume)
        Me.PanelControl.Controls.Add(Me.player_trackbar)
        Me.PanelControl.Controls.Add(Me.btnStartPlay)
        Me.PanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl.Location = New System.Drawing.Point(0, 595)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(896, 39)
        Me.PanelControl.TabIndex = 7
        '
        'lblPlayedTime
        '
        Me.lblPlayedTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPlayedTime.AutoSize = True
        Me.lblPlayedTime.Location = New System.Drawing.Point(654, 14)
        Me.lblPlayedTime.Name = "lblPlayedTime"
        Me.lblPlayedTime.Size = New System.Drawing.Size(105, 13)
        Me.lblPlayedTime.TabIndex = 11
        Me.lblPlayedTime.Text = "00:02:22 / 01:54:34"
        '
        'btnStopPlay
        '
        Me.btnStopPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStopPlay.Image = My.Resources.Resources.FullScreen_stop
        Me.btnStopPlay.Location = New System.Drawing.Point(38, 8)
        Me.btnStopPlay.Name = "btnStopPlay"
        Me.btnStopPlay.Size = New System.Drawing.Size(31, 23)
        Me.btnStopPlay.TabIndex = 3
        Me.btnStopPlay.UseVisualStyleBackColor = True
        '
        'TrackBarVolume
        '
        Me.TrackBarVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarVolume.AutoSize = False
        Me.TrackBarVolume.Location = New System.Drawing.Point(799, 9)
        Me.TrackBarVolume.Maximum = 100
        Me.TrackBarVolume.Name = "TrackBarVolume"
        Me.TrackBarVolume.Size = New System.Drawing.Size(86, 23)
        Me.TrackBarVolume.TabIndex = 5
        Me.TrackBarVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarVolume.Value = 100
        '
        'btnVolume
        '
        Me.btnVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVolume.AutoSize = True
        Me.btnVolume.Image = My.Resources.Resources.VolumeOn
        Me.btnVolume.Location = New System.Drawing.Point(768, 9)
        Me.btnVolume.Name = "btnVolume"
        Me.btnVolume.Size = New System.Drawing.Size(31, 23)
        Me.btnVolume.TabIndex = 4
        Me.btnVolume.UseVisualStyleBackColor = True
        '
        'player_trackbar
        '
        Me.player_trackbar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.player_trackbar.BackColor = System.Drawing.Color.Transparent
        Me.player_trackbar.canMove_Mark = False
        Me.player_trackbar.ColorRange = System.Drawing.Color.Blue
        Me.player_trackbar.ColorTrackbar = System.Drawing.Color.Blue
        Me.player_trackbar.EnableRange = True
        Me.player_trackbar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.player_trackbar.Location = New System.Drawing.Point(75, 10)
        Me.player_trackbar.Max = 100
        Me.player_trackbar.Min = 0
        Me.player_trackbar.MinbetweenSelectedRangeMinAndMax = 1
        Me.player_trackbar.Name = "player_trackbar"
        Me.player_trackbar.SelectedRangeMax = 100
        Me.player_trackbar.SelectedRangeMin = 0
        Me.player_trackbar.ShowRange = True
        Me.player_trackbar.Size = New System.Drawing.Size(573, 32)
        Me.player_trackbar.TabIndex = 1
        Me.player_trackbar.Value = 0
        '
        'btnStartPlay
        '
        Me.btnStartPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStartPlay.Image = My.Resources.Resources.FullScreen_play
        Me.btnStartPlay.Location = New System.Drawing.Point(4, 8)
        Me.btnStartPlay.Name = "btnStartPlay"
        Me.btnStartPlay.Size = New System.Drawing.Size(31, 23)
        Me.btnStartPlay.TabIndex = 2
        Me.btnStartPlay.UseVisualStyleBackColor = True
        '
        'PanelBG
        '
        Me.PanelBG.Controls.Add(Me.PanelRight)
        Me.PanelBG.Controls.Add(Me.PanelLeftMenu)
        Me.PanelBG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBG.Location = New System.Drawing.Point(0, 0)
        Me.PanelBG.Name = "PanelBG"
        Me.PanelBG.Size = New System.Drawing.Size(896, 50)
        Me.PanelBG.TabIndex = 0
        '
        'PanelRight
        '
        Me.PanelRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRight.Controls.Add(Me.TabControlActions)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(124, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(772, 50)
        Me.PanelRight.TabIndex = 3
        '
        'TabControlActions
        '
        Me.TabControlActions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlActions.Controls.Add(Me.TabPageTrim)
        Me.TabControlActions.Controls.Add(Me.TabPageCrop)
        Me.TabControlActions.Controls.Add(Me.TabPageEffects)
        Me.TabControlActions.Controls.Add(Me.TabPageSubtitles)
        Me.TabControlActions.Location = New System.Drawing.Point(-11, -26)
        Me.TabControlActions.Name = "TabControlActions"
        Me.TabControlActions.SelectedIndex = 0
        Me.TabControlActions.Size = New System.Drawing.Size(819, 94)
        Me.TabControlActions.TabIndex = 0
        '
        'TabPageTrim
        '
        Me.TabPageTrim.BackColor = System.Drawing.Color.White
        Me.TabPageTrim.Controls.Add(Me.PanelTrim)
        Me.TabPageTrim.Controls.Add(Me.cbTrim)
        Me.TabPageTrim.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTrim.Name = "TabPageTrim"
        Me.TabPageTrim.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTrim.Size = New System.Drawing.Size(811, 68)
        Me.TabPageTrim.TabIndex = 0
        Me.TabPageTrim.Text = "Trim"
        '
        'PanelTrim
        '
        Me.PanelTrim.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTrim.Controls.Add(Me.btnResetTrim)
        Me.PanelTrim.Controls.Add(Me.dtpTrimEndTime)
        Me.PanelTrim.Controls.Add(Me.dtpTrimStartTime)
        Me.PanelTrim.Controls.Add(Me.lblTrimDuration)
        Me.PanelTrim.Controls.Add(Me.lblDuration)
        Me.PanelTrim.Controls.Add(Me.btnPlaySelection)
        Me.PanelTrim.Controls.Add(Me.lblTrimStartTime)
        Me.PanelTrim.Controls.Add(Me.lblTrimEndTime)
        Me.PanelTrim.Location = New System.Drawing.Point(14, 28)
        Me.PanelTrim.Name = "PanelTrim"
        Me.PanelTrim.Size = New System.Drawing.Size(753, 44)
        Me.PanelTrim.TabIndex = 9
        '
        'btnResetTrim
        '
        Me.btnResetTrim.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetTrim.AutoSize = True
        Me.btnResetTrim.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetTrim.Location = New System.Drawing.Point(667, 8)
        Me.btnResetTrim.Name = "btnResetTrim"
        Me.btnResetTrim.Size = New System.Drawing.Size(79, 28)
        Me.btnResetTrim.TabIndex = 123
        Me.btnResetTrim.Text = "Reset"
        Me.btnResetTrim.UseVisualStyleBackColor = True
        '
        'dtpTrimEndTime
        '
        Me.dtpTrimEndTime.CustomFormat = "HH:mm:ss"
        Me.dtpTrimEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTrimEndTime.Location = New System.Drawing.Point(273, 9)
        Me.dtpTrimEndTime.Name = "dtpTrimEndTime"
        Me.dtpTrimEndTime.ShowUpDown = True
        Me.dtpTrimEndTime.Size = New System.Drawing.Size(82, 21)
        Me.dtpTrimEndTime.TabIndex = 122
        '
        'dtpTrimStartTime
        '
        Me.dtpTrimStartTime.CustomFormat = "HH:mm:ss"
        Me.dtpTrimStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTrimStartTime.Location = New System.Drawing.Point(89, 9)
        Me.dtpTrimStartTime.Name = "dtpTrimStartTime"
        Me.dtpTrimStartTime.ShowUpDown = True
        Me.dtpTrimStartTime.Size = New System.Drawing.Size(91, 21)
        Me.dtpTrimStartTime.TabIndex = 121
        '
        'lblTrimDuration
        '
        Me.lblTrimDuration.AutoSize = True
        Me.lblTrimDuration.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimDuration.ForeColor = System.Drawing.Color.Black
        Me.lblTrimDuration.Location = New System.Drawing.Point(89, 40)
        Me.lblTrimDuration.Name = "lblTrimDuration"
        Me.lblTrimDuration.Size = New System.Drawing.Size(55, 13)
        Me.lblTrimDuration.TabIndex = 119
        Me.lblTrimDuration.Text = "02:00:34"
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.ForeColor = System.Drawing.Color.Black
        Me.lblDuration.Location = New System.Drawing.Point(15, 39)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(52, 13)
        Me.lblDuration.TabIndex = 118
        Me.lblDuration.Text = "Duration:"
        '
        'btnPlaySelection
        '
        Me.btnPlaySelection.AutoSize = True
        Me.btnPlaySelection.Location = New System.Drawing.Point(368, 8)
        Me.btnPlaySelection.Name = "btnPlaySelection"
        Me.btnPlaySelection.Size = New System.Drawing.Size(81, 23)
        Me.btnPlaySelection.TabIndex = 9
        Me.btnPlaySelection.Text = "Play section"
        Me.btnPlaySelection.UseVisualStyleBackColor = True
        '
        'lblTrimStartTime
        '
        Me.lblTrimStartTime.AutoEllipsis = True
        Me.lblTrimStartTime.AutoSize = True
        Me.lblTrimStartTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTrimStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblTrimStartTime.Location = New System.Drawing.Point(15, 10)
        Me.lblTrimStartTime.Name = "lblTrimStartTime"
        Me.lblTrimStartTime.Size = New System.Drawing.Size(76, 13)
        Me.lblTrimStartTime.TabIndex = 114
        Me.lblTrimStartTime.Text = "Set start time:"
        '
        'lblTrimEndTime
        '
        Me.lblTrimEndTime.AutoEllipsis = True
        Me.lblTrimEndTime.AutoSize = True
        Me.lblTrimEndTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTrimEndTime.ForeColor = System.Drawing.Color.Black
        Me.lblTrimEndTime.Location = New System.Drawing.Point(193, 13)
        Me.lblTrimEndTime.Name = "lblTrimEndTime"
        Me.lblTrimEndTime.Size = New System.Drawing.Size(71, 13)
        Me.lblTrimEndTime.TabIndex = 115
        Me.lblTrimEndTime.Text = "Set end time:"
        '
        'cbTrim
        '
        Me.cbTrim.AutoSize = True
        Me.cbTrim.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbTrim.ForeColor = System.Drawing.Color.Black
        Me.cbTrim.Location = New System.Drawing.Point(14, 10)
        Me.cbTrim.Name = "cbTrim"
        Me.cbTrim.Size = New System.Drawing.Size(92, 17)
        Me.cbTrim.TabIndex = 120
        Me.cbTrim.Text = "Enable Trim"
        Me.cbTrim.UseVisualStyleBackColor = True
        '
        'TabPageCrop
        '
        Me.TabPageCrop.BackColor = System.Drawing.Color.White
        Me.TabPageCrop.Controls.Add(Me.PanelCrop)
        Me.TabPageCrop.Controls.Add(Me.cbCrop)
        Me.TabPageCrop.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCrop.Name = "TabPageCrop"
        Me.TabPageCrop.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCrop.Size = New System.Drawing.Size(811, 68)
        Me.TabPageCrop.TabIndex = 1
        Me.TabPageCrop.Text = "Crop"
        '
        'PanelCrop
        '
        Me.PanelCrop.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCrop.Controls.Add(Me.btnResetCrop)
        Me.PanelCrop.Controls.Add(Me.lblTopMargin)
        Me.PanelCrop.Controls.Add(Me.lblOriginalSize)
        Me.PanelCrop.Controls.Add(Me.nudCropAreaHeight)
        Me.PanelCrop.Controls.Add(Me.lblLeftMargin)
        Me.PanelCrop.Controls.Add(Me.nudCropAreaWidth)
        Me.PanelCrop.Controls.Add(Me.nudTopMargin)
        Me.PanelCrop.Controls.Add(Me.Label14)
        Me.PanelCrop.Controls.Add(Me.nudLeftMargin)
        Me.PanelCrop.Controls.Add(Me.lblCropAreaSize)
        Me.PanelCrop.Controls.Add(Me.lblPositionCropArea)
        Me.PanelCrop.Controls.Add(Me.lblOrginalSize)
        Me.PanelCrop.Location = New System.Drawing.Point(14, 28)
        Me.PanelCrop.Name = "PanelCrop"
        Me.PanelCrop.Size = New System.Drawing.Size(753, 68)
        Me.PanelCrop.TabIndex = 9
        '
        'btnResetCrop
        '
        Me.btnResetCrop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetCrop.AutoSize = True
        Me.btnResetCrop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetCrop.Location = New System.Drawing.Point(667, 32)
        Me.btnResetCrop.Name = "btnResetCrop"
        Me.btnResetCrop.Size = New System.Drawing.Size(79, 28)
        Me.btnResetCrop.TabIndex = 119
        Me.btnResetCrop.Text = "Reset"
        Me.btnResetCrop.UseVisualStyleBackColor = True
        '
        'lblTopMargin
        '
        Me.lblTopMargin.AutoEllipsis = True
        Me.lblTopMargin.AutoSize = True
        Me.lblTopMargin.Location = New System.Drawing.Point(344, 57)
        Me.lblTopMargin.Name = "lblTopMargin"
        Me.lblTopMargin.Size = New System.Drawing.Size(64, 13)
        Me.lblTopMargin.TabIndex = 14
        Me.lblTopMargin.Text = "Top Margin:"
        '
        'lblOriginalSize
        '
        Me.lblOriginalSize.AutoEllipsis = True
        Me.lblOriginalSize.AutoSize = True
        Me.lblOriginalSize.Location = New System.Drawing.Point(15, 11)
        Me.lblOriginalSize.Name = "lblOriginalSize"
        Me.lblOriginalSize.Size = New System.Drawing.Size(69, 13)
        Me.lblOriginalSize.TabIndex = 2
        Me.lblOriginalSize.Text = "Original Size:"
        '
        'nudCropAreaHeight
        '
        Me.nudCropAreaHeight.Location = New System.Drawing.Point(111, 54)
        Me.nudCropAreaHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCropAreaHeight.Name = "nudCropAreaHeight"
        Me.nudCropAreaHeight.Size = New System.Drawing.Size(58, 21)
        Me.nudCropAreaHeight.TabIndex = 8
        Me.nudCropAreaHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCropAreaHeight.Value = New Decimal(New Integer() {240, 0, 0, 0})
        '
        'lblLeftMargin
        '
        Me.lblLeftMargin.AutoEllipsis = True
        Me.lblLeftMargin.AutoSize = True
        Me.lblLeftMargin.Location = New System.Drawing.Point(197, 57)
        Me.lblLeftMargin.Name = "lblLeftMargin"
        Me.lblLeftMargin.Size = New System.Drawing.Size(65, 13)
        Me.lblLeftMargin.TabIndex = 13
        Me.lblLeftMargin.Text = "Left Margin:"
        '
        'nudCropAreaWidth
        '
        Me.nudCropAreaWidth.Location = New System.Drawing.Point(33, 54)
        Me.nudCropAreaWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudCropAreaWidth.Name = "nudCropAreaWidth"
        Me.nudCropAreaWidth.Size = New System.Drawing.Size(58, 21)
        Me.nudCropAreaWidth.TabIndex = 7
        Me.nudCropAreaWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCropAreaWidth.Value = New Decimal(New Integer() {320, 0, 0, 0})
        '
        'nudTopMargin
        '
        Me.nudTopMargin.Location = New System.Drawing.Point(421, 54)
        Me.nudTopMargin.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudTopMargin.Name = "nudTopMargin"
        Me.nudTopMargin.Size = New System.Drawing.Size(58, 21)
        Me.nudTopMargin.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(96, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "x"
        '
        'nudLeftMargin
        '
        Me.nudLeftMargin.Location = New System.Drawing.Point(274, 54)
        Me.nudLeftMargin.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLeftMargin.Name = "nudLeftMargin"
        Me.nudLeftMargin.Size = New System.Drawing.Size(58, 21)
        Me.nudLeftMargin.TabIndex = 11
        '
        'lblCropAreaSize
        '
        Me.lblCropAreaSize.AutoSize = True
        Me.lblCropAreaSize.Location = New System.Drawing.Point(15, 33)
        Me.lblCropAreaSize.Name = "lblCropAreaSize"
        Me.lblCropAreaSize.Size = New System.Drawing.Size(82, 13)
        Me.lblCropAreaSize.TabIndex = 6
        Me.lblCropAreaSize.Text = "Crop Area Size:"
        '
        'lblPositionCropArea
        '
        Me.lblPositionCropArea.AutoSize = True
        Me.lblPositionCropArea.Location = New System.Drawing.Point(189, 33)
        Me.lblPositionCropArea.Name = "lblPositionCropArea"
        Me.lblPositionCropArea.Size = New System.Drawing.Size(113, 13)
        Me.lblPositionCropArea.TabIndex = 10
        Me.lblPositionCropArea.Text = "Position of Crop Area:"
        '
        'lblOrginalSize
        '
        Me.lblOrginalSize.AutoSize = True
        Me.lblOrginalSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrginalSize.Location = New System.Drawing.Point(105, 11)
        Me.lblOrginalSize.Name = "lblOrginalSize"
        Me.lblOrginalSize.Size = New System.Drawing.Size(56, 13)
        Me.lblOrginalSize.TabIndex = 3
        Me.lblOrginalSize.Text = "720x576"
        '
        'cbCrop
        '
        Me.cbCrop.AutoSize = True
        Me.cbCrop.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbCrop.ForeColor = System.Drawing.Color.Black
        Me.cbCrop.Location = New System.Drawing.Point(14, 10)
        Me.cbCrop.Name = "cbCrop"
        Me.cbCrop.Size = New System.Drawing.Size(92, 17)
        Me.cbCrop.TabIndex = 116
        Me.cbCrop.Text = "Enable Crop"
        Me.cbCrop.UseVisualStyleBackColor = True
        '
        'TabPageEffects
        '
        Me.TabPageEffects.BackColor = System.Drawing.Color.White
        Me.TabPageEffects.Controls.Add(Me.PanelEffect)
        Me.TabPageEffects.Controls.Add(Me.cbEffect)
        Me.TabPageEffects.Location = New System.Drawing.Point(4, 22)
        Me.TabPageEffects.Name = "TabPageEffects"
        Me.TabPageEffects.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEffects.Size = New System.Drawing.Size(811, 68)
        Me.TabPageEffects.TabIndex = 2
        Me.TabPageEffects.Text = "Effects"
        '
        'PanelEffect
        '
        Me.PanelEffect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelEffect.Controls.Add(Me.btnResetEffect)
        Me.PanelEffect.Controls.Add(Me.PictureBox4)
        Me.PanelEffect.Controls.Add(Me.lblAudioDelayTips)
        Me.PanelEffect.Controls.Add(Me.nudAudioDelay)
        Me.PanelEffect.Controls.Add(Me.lblDelay)
        Me.PanelEffect.Controls.Add(Me.PictureBox3)
        Me.PanelEffect.Controls.Add(Me.lblContrast)
        Me.PanelEffect.Controls.Add(Me.PictureBox2)
        Me.PanelEffect.Controls.Add(Me.lblBrightness)
        Me.PanelEffect.Controls.Add(Me.PictureBox1)
        Me.PanelEffect.Controls.Add(Me.lblSaturation)
        Me.PanelEffect.Controls.Add(Me.TrackBarcontrast)
        Me.PanelEffect.Controls.Add(Me.nudsaturation)
        Me.PanelEffect.Controls.Add(Me.TrackBarbrightness)
        Me.PanelEffect.Controls.Add(Me.nudbrightness)
        Me.PanelEffect.Controls.Add(Me.TrackBarsaturation)
        Me.PanelEffect.Controls.Add(Me.nudcontrast)
        Me.PanelEffect.Location = New System.Drawing.Point(14, 28)
        Me.PanelEffect.Name = "PanelEffect"
        Me.PanelEffect.Size = New System.Drawing.Size(753, 65)
        Me.PanelEffect.TabIndex = 9
        '
        'btnResetEffect
        '
        Me.btnResetEffect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetEffect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetEffect.Location = New System.Drawing.Point(667, 29)
        Me.btnResetEffect.Name = "btnResetEffect"
        Me.btnResetEffect.Size = New System.Drawing.Size(79, 28)
        Me.btnResetEffect.TabIndex = 118
        Me.btnResetEffect.Text = "Reset"
        Me.btnResetEffect.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Audio_Delay
        Me.PictureBox4.Location = New System.Drawing.Point(405, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 124
        Me.PictureBox4.TabStop = False
        '
        'lblAudioDelayTips
        '
        Me.lblAudioDelayTips.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAudioDelayTips.AutoEllipsis = True
        Me.lblAudioDelayTips.ForeColor = System.Drawing.Color.Gray
        Me.lblAudioDelayTips.Location = New System.Drawing.Point(402, 27)
        Me.lblAudioDelayTips.Name = "lblAudioDelayTips"
        Me.lblAudioDelayTips.Size = New System.Drawing.Size(344, 9)
        Me.lblAudioDelayTips.TabIndex = 123
        Me.lblAudioDelayTips.Text = "Audio delay in seconds (positive or negative float value)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Negative values delay the audio, and p" & _
            "ositive values delay the video."
        '
        'nudAudioDelay
        '
        Me.nudAudioDelay.DecimalPlaces = 1
        Me.nudAudioDelay.Location = New System.Drawing.Point(499, 4)
        Me.nudAudioDelay.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudAudioDelay.Name = "nudAudioDelay"
        Me.nudAudioDelay.Size = New System.Drawing.Size(69, 21)
        Me.nudAudioDelay.TabIndex = 122
        Me.nudAudioDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDelay
        '
        Me.lblDelay.AutoSize = True
        Me.lblDelay.Location = New System.Drawing.Point(432, 7)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.Size = New System.Drawing.Size(62, 13)
        Me.lblDelay.TabIndex = 121
        Me.lblDelay.Text = "Delay(sec):"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(15, 59)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 120
        Me.PictureBox3.TabStop = False
        '
        'lblContrast
        '
        Me.lblContrast.AutoSize = True
        Me.lblContrast.Location = New System.Drawing.Point(52, 9)
        Me.lblContrast.Name = "lblContrast"
        Me.lblContrast.Size = New System.Drawing.Size(53, 13)
        Me.lblContrast.TabIndex = 12
        Me.lblContrast.Text = "Contrast:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Brightness
        Me.PictureBox2.Location = New System.Drawing.Point(15, 32)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 119
        Me.PictureBox2.TabStop = False
        '
        'lblBrightness
        '
        Me.lblBrightness.AutoSize = True
        Me.lblBrightness.Location = New System.Drawing.Point(52, 38)
        Me.lblBrightness.Name = "lblBrightness"
        Me.lblBrightness.Size = New System.Drawing.Size(61, 13)
        Me.lblBrightness.TabIndex = 13
        Me.lblBrightness.Text = "Brightness:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Contrast
        Me.PictureBox1.Location = New System.Drawing.Point(15, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 118
        Me.PictureBox1.TabStop = False
        '
        'lblSaturation
        '
        Me.lblSaturation.AutoSize = True
        Me.lblSaturation.Location = New System.Drawing.Point(52, 66)
        Me.lblSaturation.Name = "lblSaturation"
        Me.lblSaturation.Size = New System.Drawing.Size(61, 13)
        Me.lblSaturation.TabIndex = 14
        Me.lblSaturation.Text = "Saturation:"
        '
        'TrackBarcontrast
        '
        Me.TrackBarcontrast.AutoSize = False
        Me.TrackBarcontrast.Location = New System.Drawing.Point(120, 6)
        Me.TrackBarcontrast.Maximum = 90
        Me.TrackBarcontrast.Minimum = -90
        Me.TrackBarcontrast.Name = "TrackBarcontrast"
        Me.TrackBarcontrast.Size = New System.Drawing.Size(210, 22)
        Me.TrackBarcontrast.TabIndex = 15
        Me.TrackBarcontrast.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'nudsaturation
        '
        Me.nudsaturation.Enabled = False
        Me.nudsaturation.Location = New System.Drawing.Point(335, 66)
        Me.nudsaturation.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudsaturation.Name = "nudsaturation"
        Me.nudsaturation.Size = New System.Drawing.Size(42, 21)
        Me.nudsaturation.TabIndex = 20
        Me.nudsaturation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBarbrightness
        '
        Me.TrackBarbrightness.AutoSize = False
        Me.TrackBarbrightness.Location = New System.Drawing.Point(120, 37)
        Me.TrackBarbrightness.Maximum = 90
        Me.TrackBarbrightness.Minimum = -90
        Me.TrackBarbrightness.Name = "TrackBarbrightness"
        Me.TrackBarbrightness.Size = New System.Drawing.Size(210, 22)
        Me.TrackBarbrightness.TabIndex = 16
        Me.TrackBarbrightness.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'nudbrightness
        '
        Me.nudbrightness.Enabled = False
        Me.nudbrightness.Location = New System.Drawing.Point(335, 37)
        Me.nudbrightness.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudbrightness.Name = "nudbrightness"
        Me.nudbrightness.Size = New System.Drawing.Size(42, 21)
        Me.nudbrightness.TabIndex = 19
        Me.nudbrightness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrackBarsaturation
        '
        Me.TrackBarsaturation.AutoSize = False
        Me.TrackBarsaturation.Location = New System.Drawing.Point(120, 66)
        Me.TrackBarsaturation.Maximum = 90
        Me.TrackBarsaturation.Minimum = -90
        Me.TrackBarsaturation.Name = "TrackBarsaturation"
        Me.TrackBarsaturation.Size = New System.Drawing.Size(210, 22)
        Me.TrackBarsaturation.TabIndex = 17
        Me.TrackBarsaturation.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'nudcontrast
        '
        Me.nudcontrast.Enabled = False
        Me.nudcontrast.Location = New System.Drawing.Point(335, 7)
        Me.nudcontrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudcontrast.Name = "nudcontrast"
        Me.nudcontrast.Size = New System.Drawing.Size(42, 21)
        Me.nudcontrast.TabIndex = 18
        Me.nudcontrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbEffect
        '
        Me.cbEffect.AutoSize = True
        Me.cbEffect.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbEffect.ForeColor = System.Drawing.Color.Black
        Me.cbEffect.Location = New System.Drawing.Point(14, 10)
        Me.cbEffect.Name = "cbEffect"
        Me.cbEffect.Size = New System.Drawing.Size(98, 17)
        Me.cbEffect.TabIndex = 117
        Me.cbEffect.Text = "Enable Effect"
        Me.cbEffect.UseVisualStyleBackColor = True
        '
        'TabPageSubtitles
        '
        Me.TabPageSubtitles.BackColor = System.Drawing.Color.White
        Me.TabPageSubtitles.Controls.Add(Me.PanelSubtitle)
        Me.TabPageSubtitles.Controls.Add(Me.cbSubtitle)
        Me.TabPageSubtitles.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSubtitles.Name = "TabPageSubtitles"
        Me.TabPageSubtitles.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSubtitles.Size = New System.Drawing.Size(811, 68)
        Me.TabPageSubtitles.TabIndex = 3
        Me.TabPageSubtitles.Text = "Subtitles"
        '
        'PanelSubtitle
        '
        Me.PanelSubtitle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSubtitle.Controls.Add(Me.llCodePageHelp)
        Me.PanelSubtitle.Controls.Add(Me.fontComboBoxSubtitle)
        Me.PanelSubtitle.Controls.Add(Me.lblSubtitlePos)
        Me.PanelSubtitle.Controls.Add(Me.nudSubtitlePos)
        Me.PanelSubtitle.Controls.Add(Me.cbCodePage)
        Me.PanelSubtitle.Controls.Add(Me.lblCodePage)
        Me.PanelSubtitle.Controls.Add(Me.rbSubtitleBuildIn)
        Me.PanelSubtitle.Controls.Add(Me.rbSubtitlePlugIn)
        Me.PanelSubtitle.Controls.Add(Me.cbSubtitleBuildIn)
        Me.PanelSubtitle.Controls.Add(Me.txtSubtitlePath)
        Me.PanelSubtitle.Controls.Add(Me.lblSubtitleSize)
        Me.PanelSubtitle.Controls.Add(Me.btnBrowseSubtitle)
        Me.PanelSubtitle.Controls.Add(Me.lblSubtitleDelay)
        Me.PanelSubtitle.Controls.Add(Me.lblFontName)
        Me.PanelSubtitle.Controls.Add(Me.nudSubtitleSize)
        Me.PanelSubtitle.Controls.Add(Me.nudSubtitleDelay)
        Me.PanelSubtitle.Location = New System.Drawing.Point(14, 28)
        Me.PanelSubtitle.Name = "PanelSubtitle"
        Me.PanelSubtitle.Size = New System.Drawing.Size(753, 77)
        Me.PanelSubtitle.TabIndex = 9
        '
        'llCodePageHelp
        '
        Me.llCodePageHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llCodePageHelp.AutoSize = True
        Me.llCodePageHelp.Location = New System.Drawing.Point(691, 2)
        Me.llCodePageHelp.Name = "llCodePageHelp"
        Me.llCodePageHelp.Size = New System.Drawing.Size(12, 13)
        Me.llCodePageHelp.TabIndex = 128
        Me.llCodePageHelp.TabStop = True
        Me.llCodePageHelp.Text = "?"
        '
        'fontComboBoxSubtitle
        '
        Me.fontComboBoxSubtitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fontComboBoxSubtitle.FormattingEnabled = True
        Me.fontComboBoxSubtitle.Location = New System.Drawing.Point(376, 12)
        Me.fontComboBoxSubtitle.Name = "fontComboBoxSubtitle"
        Me.fontComboBoxSubtitle.Size = New System.Drawing.Size(310, 21)
        Me.fontComboBoxSubtitle.TabIndex = 127
        '
        'lblSubtitlePos
        '
        Me.lblSubtitlePos.AutoSize = True
        Me.lblSubtitlePos.Location = New System.Drawing.Point(588, 66)
        Me.lblSubtitlePos.Name = "lblSubtitlePos"
        Me.lblSubtitlePos.Size = New System.Drawing.Size(48, 13)
        Me.lblSubtitlePos.TabIndex = 125
        Me.lblSubtitlePos.Text = "Position:"
        '
        'nudSubtitlePos
        '
        Me.nudSubtitlePos.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSubtitlePos.InterceptArrowKeys = False
        Me.nudSubtitlePos.Location = New System.Drawing.Point(639, 63)
        Me.nudSubtitlePos.Name = "nudSubtitlePos"
        Me.nudSubtitlePos.Size = New System.Drawing.Size(46, 21)
        Me.nudSubtitlePos.TabIndex = 126
        Me.nudSubtitlePos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSubtitlePos.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'cbCodePage
        '
        Me.cbCodePage.DropDownHeight = 300
        Me.cbCodePage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCodePage.DropDownWidth = 300
        Me.cbCodePage.ForeColor = System.Drawing.Color.Black
        Me.cbCodePage.FormattingEnabled = True
        Me.cbCodePage.IntegralHeight = False
        Me.cbCodePage.Location = New System.Drawing.Point(434, 36)
        Me.cbCodePage.Name = "cbCodePage"
        Me.cbCodePage.Size = New System.Drawing.Size(252, 21)
        Me.cbCodePage.TabIndex = 124
        '
        'lblCodePage
        '
        Me.lblCodePage.AutoEllipsis = True
        Me.lblCodePage.AutoSize = True
        Me.lblCodePage.BackColor = System.Drawing.Color.Transparent
        Me.lblCodePage.ForeColor = System.Drawing.Color.Black
        Me.lblCodePage.Location = New System.Drawing.Point(337, 41)
        Me.lblCodePage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCodePage.Name = "lblCodePage"
        Me.lblCodePage.Size = New System.Drawing.Size(93, 13)
        Me.lblCodePage.TabIndex = 123
        Me.lblCodePage.Text = "Subtitle encoding:"
        '
        'rbSubtitleBuildIn
        '
        Me.rbSubtitleBuildIn.AutoSize = True
        Me.rbSubtitleBuildIn.Checked = True
        Me.rbSubtitleBuildIn.Location = New System.Drawing.Point(15, 40)
        Me.rbSubtitleBuildIn.Name = "rbSubtitleBuildIn"
        Me.rbSubtitleBuildIn.Size = New System.Drawing.Size(59, 17)
        Me.rbSubtitleBuildIn.TabIndex = 122
        Me.rbSubtitleBuildIn.TabStop = True
        Me.rbSubtitleBuildIn.Text = "Build-in"
        Me.rbSubtitleBuildIn.UseVisualStyleBackColor = True
        '
        'rbSubtitlePlugIn
        '
        Me.rbSubtitlePlugIn.AutoSize = True
        Me.rbSubtitlePlugIn.Location = New System.Drawing.Point(15, 10)
        Me.rbSubtitlePlugIn.Name = "rbSubtitlePlugIn"
        Me.rbSubtitlePlugIn.Size = New System.Drawing.Size(57, 17)
        Me.rbSubtitlePlugIn.TabIndex = 121
        Me.rbSubtitlePlugIn.Text = "Plug-in"
        Me.rbSubtitlePlugIn.UseVisualStyleBackColor = True
        '
        'cbSubtitleBuildIn
        '
        Me.cbSubtitleBuildIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSubtitleBuildIn.FormattingEnabled = True
        Me.cbSubtitleBuildIn.Location = New System.Drawing.Point(79, 39)
        Me.cbSubtitleBuildIn.Name = "cbSubtitleBuildIn"
        Me.cbSubtitleBuildIn.Size = New System.Drawing.Size(234, 21)
        Me.cbSubtitleBuildIn.TabIndex = 120
        '
        'txtSubtitlePath
        '
        Me.txtSubtitlePath.Location = New System.Drawing.Point(81, 11)
        Me.txtSubtitlePath.Name = "txtSubtitlePath"
        Me.txtSubtitlePath.Size = New System.Drawing.Size(192, 21)
        Me.txtSubtitlePath.TabIndex = 28
        '
        'lblSubtitleSize
        '
        Me.lblSubtitleSize.AutoSize = True
        Me.lblSubtitleSize.Location = New System.Drawing.Point(337, 66)
        Me.lblSubtitleSize.Name = "lblSubtitleSize"
        Me.lblSubtitleSize.Size = New System.Drawing.Size(30, 13)
        Me.lblSubtitleSize.TabIndex = 21
        Me.lblSubtitleSize.Text = "Size:"
        '
        'btnBrowseSubtitle
        '
        Me.btnBrowseSubtitle.AutoSize = True
        Me.btnBrowseSubtitle.Location = New System.Drawing.Point(278, 10)
        Me.btnBrowseSubtitle.Name = "btnBrowseSubtitle"
        Me.btnBrowseSubtitle.Size = New System.Drawing.Size(35, 23)
        Me.btnBrowseSubtitle.TabIndex = 27
        Me.btnBrowseSubtitle.Text = "..."
        Me.btnBrowseSubtitle.UseVisualStyleBackColor = True
        '
        'lblSubtitleDelay
        '
        Me.lblSubtitleDelay.AutoSize = True
        Me.lblSubtitleDelay.Location = New System.Drawing.Point(434, 66)
        Me.lblSubtitleDelay.Name = "lblSubtitleDelay"
        Me.lblSubtitleDelay.Size = New System.Drawing.Size(85, 13)
        Me.lblSubtitleDelay.TabIndex = 22
        Me.lblSubtitleDelay.Text = "Delay(seconds):"
        '
        'lblFontName
        '
        Me.lblFontName.AutoSize = True
        Me.lblFontName.Location = New System.Drawing.Point(337, 15)
        Me.lblFontName.Name = "lblFontName"
        Me.lblFontName.Size = New System.Drawing.Size(33, 13)
        Me.lblFontName.TabIndex = 26
        Me.lblFontName.Text = "Font:"
        '
        'nudSubtitleSize
        '
        Me.nudSubtitleSize.Location = New System.Drawing.Point(372, 63)
        Me.nudSubtitleSize.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.nudSubtitleSize.Name = "nudSubtitleSize"
        Me.nudSubtitleSize.Size = New System.Drawing.Size(40, 21)
        Me.nudSubtitleSize.TabIndex = 24
        Me.nudSubtitleSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSubtitleSize.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'nudSubtitleDelay
        '
        Me.nudSubtitleDelay.DecimalPlaces = 1
        Me.nudSubtitleDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudSubtitleDelay.Location = New System.Drawing.Point(527, 63)
        Me.nudSubtitleDelay.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.nudSubtitleDelay.Minimum = New Decimal(New Integer() {1200, 0, 0, -2147483648})
        Me.nudSubtitleDelay.Name = "nudSubtitleDelay"
        Me.nudSubtitleDelay.Size = New System.Drawing.Size(48, 21)
        Me.nudSubtitleDelay.TabIndex = 25
        Me.nudSubtitleDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbSubtitle
        '
        Me.cbSubtitle.AutoSize = True
        Me.cbSubtitle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbSubtitle.ForeColor = System.Drawing.Color.Black
        Me.cbSubtitle.Location = New System.Drawing.Point(14, 10)
        Me.cbSubtitle.Name = "cbSubtitle"
        Me.cbSubtitle.Size = New System.Drawing.Size(110, 17)
        Me.cbSubtitle.TabIndex = 118
        Me.cbSubtitle.Text = "Enable Subtitle"
        Me.cbSubtitle.UseVisualStyleBackColor = True
        '
        'PanelLeftMenu
        '
        Me.PanelLeftMenu.BackColor = System.Drawing.Color.White
        Me.PanelLeftMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeftMenu.Controls.Add(Me.Ctl_options_menu_Subtitle)
        Me.PanelLeftMenu.Controls.Add(Me.Ctl_options_menu_Effect)
        Me.PanelLeftMenu.Controls.Add(Me.Ctl_options_menu_Crop)
        Me.PanelLeftMenu.Controls.Add(Me.Ctl_options_menu_Trim)
        Me.PanelLeftMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeftMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeftMenu.Name = "PanelLeftMenu"
        Me.PanelLeftMenu.Size = New System.Drawing.Size(124, 50)
        Me.PanelLeftMenu.TabIndex = 2
        '
        'Ctl_options_menu_Subtitle
        '
        Me.Ctl_options_menu_Subtitle.BackColor = System.Drawing.Color.White
        Me.Ctl_options_menu_Subtitle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_options_menu_Subtitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_options_menu_Subtitle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Ctl_options_menu_Subtitle.Location = New System.Drawing.Point(0, 90)
        Me.Ctl_options_menu_Subtitle.MenuImage = CType(resources.GetObject("Ctl_options_menu_Subtitle.MenuImage"), System.Drawing.Image)
        Me.Ctl_options_menu_Subtitle.MenuTitle = "Subtitle"
        Me.Ctl_options_menu_Subtitle.Name = "Ctl_options_menu_Subtitle"
        Me.Ctl_options_menu_Subtitle.Selected = False
        Me.Ctl_options_menu_Subtitle.Size = New System.Drawing.Size(122, 30)
        Me.Ctl_options_menu_Subtitle.TabIndex = 3
        '
        'Ctl_options_menu_Effect
        '
        Me.Ctl_options_menu_Effect.BackColor = System.Drawing.Color.White
        Me.Ctl_options_menu_Effect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_options_menu_Effect.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_options_menu_Effect.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Ctl_options_menu_Effect.Location = New System.Drawing.Point(0, 60)
        Me.Ctl_options_menu_Effect.MenuImage = My.Resources.Resources.edit_menu_effects
        Me.Ctl_options_menu_Effect.MenuTitle = "Effect"
        Me.Ctl_options_menu_Effect.Name = "Ctl_options_menu_Effect"
        Me.Ctl_options_menu_Effect.Selected = False
        Me.Ctl_options_menu_Effect.Size = New System.Drawing.Size(122, 30)
        Me.Ctl_options_menu_Effect.TabIndex = 2
        '
        'Ctl_options_menu_Crop
        '
        Me.Ctl_options_menu_Crop.BackColor = System.Drawing.Color.White
        Me.Ctl_options_menu_Crop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_options_menu_Crop.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_options_menu_Crop.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Ctl_options_menu_Crop.Location = New System.Drawing.Point(0, 30)
        Me.Ctl_options_menu_Crop.MenuImage = My.Resources.Resources.edit_menu_crop
        Me.Ctl_options_menu_Crop.MenuTitle = "Crop"
        Me.Ctl_options_menu_Crop.Name = "Ctl_options_menu_Crop"
        Me.Ctl_options_menu_Crop.Selected = False
        Me.Ctl_options_menu_Crop.Size = New System.Drawing.Size(122, 30)
        Me.Ctl_options_menu_Crop.TabIndex = 1
        '
        'Ctl_options_menu_Trim
        '
        Me.Ctl_options_menu_Trim.BackColor = System.Drawing.Color.White
        Me.Ctl_options_menu_Trim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_options_menu_Trim.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_options_menu_Trim.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Ctl_options_menu_Trim.Location = New System.Drawing.Point(0, 0)
        Me.Ctl_options_menu_Trim.MenuImage = CType(resources.GetObject("Ctl_options_menu_Trim.MenuImage"), System.Drawing.Image)
        Me.Ctl_options_menu_Trim.MenuTitle = "Trim"
        Me.Ctl_options_menu_Trim.Name = "Ctl_options_menu_Trim"
        Me.Ctl_options_menu_Trim.Selected = False
        Me.Ctl_options_menu_Trim.Size = New System.Drawing.Size(122, 30)
        Me.Ctl_options_menu_Trim.TabIndex = 0
        '
        'cbKeepAspect
        '
        Me.cbKeepAspect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbKeepAspect.AutoSize = True
        Me.cbKeepAspect.Checked = True
        Me.cbKeepAspect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbKeepAspect.Location = New System.Drawing.Point(7, 724)
        Me.cbKeepAspect.Name = "cbKeepAspect"
        Me.cbKeepAspect.Size = New System.Drawing.Size(151, 17)
        Me.cbKeepAspect.TabIndex = 121
        Me.cbKeepAspect.Text = "Keep aspect when playing"
        Me.cbKeepAspect.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(731, 721)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 126
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(809, 721)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 125
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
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
        Me.Commform1.ShowMaxButton = True
        Me.Commform1.ShowMinButton = False
        Me.Commform1.ShowResizeButton = True
        Me.Commform1.Size = New System.Drawing.Size(900, 750)
        Me.Commform1.TabIndex = 1
        Me.Commform1.Title = "Title"
        '
        'llDownloadVideoEditor
        '
        Me.llDownloadVideoEditor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llDownloadVideoEditor.AutoSize = True
        Me.llDownloadVideoEditor.Location = New System.Drawing.Point(578, 726)
        Me.llDownloadVideoEditor.Name = "llDownloadVideoEditor"
        Me.llDownloadVideoEditor.Size = New System.Drawing.Size(144, 13)
        Me.llDownloadVideoEditor.TabIndex = 127
        Me.llDownloadVideoEditor.TabStop = True
        Me.llDownloadVideoEditor.Text = "Try professional video editor"
        '
        'frmEditVideo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(900, 750)
        Me.Controls.Add(Me.llDownloadVideoEditor)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cbKeepAspect)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 700)
        Me.Name = "frmEditVideo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video Eidt"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.PanelControl.ResumeLayout(False)
        Me.PanelControl.PerformLayout()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBG.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.TabControlActions.ResumeLayout(False)
        Me.TabPageTrim.ResumeLayout(False)
        Me.TabPageTrim.PerformLayout()
        Me.PanelTrim.ResumeLayout(False)
        Me.PanelTrim.PerformLayout()
        Me.TabPageCrop.ResumeLayout(False)
        Me.TabPageCrop.PerformLayout()
        Me.PanelCrop.ResumeLayout(False)
        Me.PanelCrop.PerformLayout()
        CType(Me.nudCropAreaHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCropAreaWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageEffects.ResumeLayout(False)
        Me.TabPageEffects.PerformLayout()
        Me.PanelEffect.ResumeLayout(False)
        Me.PanelEffect.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAudioDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarcontrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudsaturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarbrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudbrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarsaturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudcontrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSubtitles.ResumeLayout(False)
        Me.TabPageSubtitles.PerformLayout()
        Me.PanelSubtitle.ResumeLayout(False)
        Me.PanelSubtitle.PerformLayout()
        CType(Me.nudSubtitlePos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSubtitleSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSubtitleDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeftMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelControl As System.Windows.Forms.Panel
    Friend WithEvents lblPlayedTime As System.Windows.Forms.Label
    Friend WithEvents btnStopPlay As System.Windows.Forms.Button
    Friend WithEvents TrackBarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents btnVolume As System.Windows.Forms.Button
    Friend WithEvents player_trackbar As StreamingVideoRecorder.ctl_trimbar
    Friend WithEvents btnStartPlay As System.Windows.Forms.Button
    Friend WithEvents PanelBG As System.Windows.Forms.Panel
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents TabControlActions As System.Windows.Forms.TabControl
    Friend WithEvents TabPageTrim As System.Windows.Forms.TabPage
    Friend WithEvents PanelTrim As System.Windows.Forms.Panel
    Friend WithEvents btnResetTrim As System.Windows.Forms.Button
    Friend WithEvents dtpTrimEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTrimStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTrimDuration As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents btnPlaySelection As System.Windows.Forms.Button
    Friend WithEvents lblTrimStartTime As System.Windows.Forms.Label
    Friend WithEvents lblTrimEndTime As System.Windows.Forms.Label
    Friend WithEvents cbTrim As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageCrop As System.Windows.Forms.TabPage
    Friend WithEvents PanelCrop As System.Windows.Forms.Panel
    Friend WithEvents btnResetCrop As System.Windows.Forms.Button
    Friend WithEvents lblTopMargin As System.Windows.Forms.Label
    Friend WithEvents lblOriginalSize As System.Windows.Forms.Label
    Friend WithEvents lblLeftMargin As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblCropAreaSize As System.Windows.Forms.Label
    Friend WithEvents lblPositionCropArea As System.Windows.Forms.Label
    Friend WithEvents lblOrginalSize As System.Windows.Forms.Label
    Friend WithEvents TabPageEffects As System.Windows.Forms.TabPage
    Friend WithEvents btnResetEffect As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAudioDelayTips As System.Windows.Forms.Label
    Friend WithEvents lblDelay As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblContrast As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBrightness As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSaturation As System.Windows.Forms.Label
    Friend WithEvents TabPageSubtitles As System.Windows.Forms.TabPage
    Friend WithEvents llCodePageHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSubtitlePos As System.Windows.Forms.Label
    Friend WithEvents lblCodePage As System.Windows.Forms.Label
    Friend WithEvents lblSubtitleSize As System.Windows.Forms.Label
    Friend WithEvents lblSubtitleDelay As System.Windows.Forms.Label
    Friend WithEvents lblFontName As System.Windows.Forms.Label
    Friend WithEvents PanelLeftMenu As System.Windows.Forms.Panel
    Friend WithEvents Ctl_options_menu_Subtitle As StreamingVideoRecorder.ctl_options_menu
    Friend WithEvents Ctl_options_menu_Effect As StreamingVideoRecorder.ctl_options_menu
    Friend WithEvents Ctl_options_menu_Crop As StreamingVideoRecorder.ctl_options_menu
    Friend WithEvents Ctl_options_menu_Trim As StreamingVideoRecorder.ctl_options_menu
    Friend WithEvents cbKeepAspect As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnCancel As StreamingVideoRecorder.UC_Button
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents llDownloadVideoEditor As System.Windows.Forms.LinkLabel
End Class
