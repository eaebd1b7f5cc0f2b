Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.lblOutputDownload = New System.Windows.Forms.Label()
        Me.lblOutputConvert = New System.Windows.Forms.Label()
        Me.txtConvertPath = New System.Windows.Forms.TextBox()
        Me.cbConfirmBeforeExiting = New System.Windows.Forms.CheckBox()
        Me.cb_DownloadAuto = New System.Windows.Forms.CheckBox()
        Me.cb_DownloadStopConfirm = New System.Windows.Forms.CheckBox()
        Me.cb_DownloadDeleteConfirm = New System.Windows.Forms.CheckBox()
        Me.cb_ConvertStopConfirm = New System.Windows.Forms.CheckBox()
        Me.cb_ConvertDeleteConfirm = New System.Windows.Forms.CheckBox()
        Me.GroupBoxDownload = New System.Windows.Forms.GroupBox()
        Me.nudMaxDownloads = New System.Windows.Forms.NumericUpDown()
        Me.lblMaximumDownloads = New System.Windows.Forms.Label()
        Me.cb_DownloadDisableAdult = New System.Windows.Forms.CheckBox()
        Me.btnBrowseDownloadOutput = New System.Windows.Forms.Button()
        Me.txtDownloadPath = New System.Windows.Forms.TextBox()
        Me.GroupBoxConvert = New System.Windows.Forms.GroupBox()
        Me.btnBrowseConvertOutput = New System.Windows.Forms.Button()
        Me.cb_ConvertOpenFolder = New System.Windows.Forms.CheckBox()
        Me.cmbCpuCoreNumber = New System.Windows.Forms.ComboBox()
        Me.lblCpuCoreNumber = New System.Windows.Forms.Label()
        Me.cb_ConvertFinishedPrompt = New System.Windows.Forms.CheckBox()
        Me.GroupBoxRecording = New System.Windows.Forms.GroupBox()
        Me.cbRecordDecryptHTTPS = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_RecordSizeKB = New System.Windows.Forms.NumericUpDown()
        Me.lblCommaSeparated = New System.Windows.Forms.Label()
        Me.lblOnlyForRTMP = New System.Windows.Forms.Label()
        Me.txtExcludeType = New System.Windows.Forms.TextBox()
        Me.cbRecordExcludeFileType = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_RecordDuration = New System.Windows.Forms.NumericUpDown()
        Me.lblRecordDuration = New System.Windows.Forms.Label()
        Me.cbRecordNotice = New System.Windows.Forms.CheckBox()
        Me.lblRecordSizeKB = New System.Windows.Forms.Label()
        Me.cbRecordAutoStart = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.TabPageScreenRecording = New System.Windows.Forms.TabPage()
        Me.cbShowRecordingBoundary = New System.Windows.Forms.CheckBox()
        Me.gRecordingAudioSource = New System.Windows.Forms.GroupBox()
        Me.btnTestDeviceSound = New System.Windows.Forms.Button()
        Me.imaglistTestButton = New System.Windows.Forms.ImageList(Me.components)
        Me.lblMicrophone = New System.Windows.Forms.Label()
        Me.lblSystemSound = New System.Windows.Forms.Label()
        Me.btnTestSystemSound = New System.Windows.Forms.Button()
        Me.cmbRecordingDevice = New System.Windows.Forms.ComboBox()
        Me.cmbPlaybackDevice = New System.Windows.Forms.ComboBox()
        Me.labelVuMeterLeft = New System.Windows.Forms.Label()
        Me.llOpenSoundDialog = New System.Windows.Forms.LinkLabel()
        Me.labelVuMeterRight = New System.Windows.Forms.Label()
        Me.cbAutoGenerate = New System.Windows.Forms.CheckBox()
        Me.GroupBoxForScreen = New System.Windows.Forms.GroupBox()
        Me.asr = New AudioSoundRecorder.AudioSoundRecorder()
        Me.llMoreCursorSettings = New System.Windows.Forms.LinkLabel()
        Me.cbRecordMouseCursor = New System.Windows.Forms.CheckBox()
        Me.cbMinimizeWhenRecording = New System.Windows.Forms.CheckBox()
        Me.GroupBoxOutputVideoFormat = New System.Windows.Forms.GroupBox()
        Me.lblKbps = New System.Windows.Forms.Label()
        Me.lblVideoCodec = New System.Windows.Forms.Label()
        Me.cmbVideoCodecs = New System.Windows.Forms.ComboBox()
        Me.cbVideoBitrate = New System.Windows.Forms.ComboBox()
        Me.lblBitrate = New System.Windows.Forms.Label()
        Me.cbVideoFPS = New System.Windows.Forms.ComboBox()
        Me.lblFPS = New System.Windows.Forms.Label()
        Me.GroupBoxOutputAudioFormat = New System.Windows.Forms.GroupBox()
        Me.lblAudioCodec = New System.Windows.Forms.Label()
        Me.cmbAudioCodecs = New System.Windows.Forms.ComboBox()
        Me.cmbAudioFormat = New System.Windows.Forms.ComboBox()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.GroupBoxForAudio = New System.Windows.Forms.GroupBox()
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.nudFilter = New System.Windows.Forms.NumericUpDown()
        Me.cbFilter = New System.Windows.Forms.CheckBox()
        Me.cbSplit = New System.Windows.Forms.CheckBox()
        Me.lblMilliseconds = New System.Windows.Forms.Label()
        Me.nudSplit = New System.Windows.Forms.NumericUpDown()
        Me.llSilenceHelp = New System.Windows.Forms.LinkLabel()
        Me.cbSilent = New System.Windows.Forms.CheckBox()
        Me.TabPageHotkey = New System.Windows.Forms.TabPage()
        Me.cbHotkeyEnable = New System.Windows.Forms.CheckBox()
        Me.gHotkey = New System.Windows.Forms.GroupBox()
        Me.llHelpBosskey = New System.Windows.Forms.LinkLabel()
        Me.lblHotkeyPlus7 = New System.Windows.Forms.Label()
        Me.lblBosskey = New System.Windows.Forms.Label()
        Me.cmbHotkeyBoss = New System.Windows.Forms.ComboBox()
        Me.hotkeyBossCtrl = New System.Windows.Forms.CheckBox()
        Me.hotkeyBossAlt = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus8 = New System.Windows.Forms.Label()
        Me.gHotkeyScreenRecording = New System.Windows.Forms.GroupBox()
        Me.cmbHotkeyStop = New System.Windows.Forms.ComboBox()
        Me.lblHotKeyStopRecording = New System.Windows.Forms.Label()
        Me.lblHotKeyStartRecording = New System.Windows.Forms.Label()
        Me.cmbHotkeyPause = New System.Windows.Forms.ComboBox()
        Me.lblHotKeyPauseRecording = New System.Windows.Forms.Label()
        Me.cmbHotkeyStart = New System.Windows.Forms.ComboBox()
        Me.hotkeyStartCtrl = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus6 = New System.Windows.Forms.Label()
        Me.hotkeyStartAlt = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus5 = New System.Windows.Forms.Label()
        Me.lblHotkeyPlus1 = New System.Windows.Forms.Label()
        Me.hotkeyStopAlt = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus2 = New System.Windows.Forms.Label()
        Me.hotkeyStopCtrl = New System.Windows.Forms.CheckBox()
        Me.hotkeyPauseCtrl = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus4 = New System.Windows.Forms.Label()
        Me.hotkeyPauseAlt = New System.Windows.Forms.CheckBox()
        Me.lblHotkeyPlus3 = New System.Windows.Forms.Label()
        Me.tabAccounts = New System.Windows.Forms.TabPage()
        Me.accountVimeo = New StreamingVideoRecorder.ctl_account()
        Me.accountNicovideo = New StreamingVideoRecorder.ctl_account()
        Me.accountFacebook = New StreamingVideoRecorder.ctl_account()
        Me.accountFC2 = New StreamingVideoRecorder.ctl_account()
        Me.accountUdemy = New StreamingVideoRecorder.ctl_account()
        Me.accountLynda = New StreamingVideoRecorder.ctl_account()
        Me.accountYouTube = New StreamingVideoRecorder.ctl_account()
        Me.TabPageAdvanced = New System.Windows.Forms.TabPage()
        Me.GroupBoxAudioRepeater = New System.Windows.Forms.GroupBox()
        Me.rtbAudioRepeater_Tips = New System.Windows.Forms.Label()
        Me.nudAudioRepeater_TotalBuffer = New System.Windows.Forms.NumericUpDown()
        Me.lblAudioRepeater_TotalBuffer = New System.Windows.Forms.Label()
        Me.lblAudioRepeater_Priority = New System.Windows.Forms.Label()
        Me.cbAudioRepeater_Priority = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelBG = New System.Windows.Forms.Panel()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.btnCancel = New StreamingVideoRecorder.UC_Button()
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.GroupBoxDownload.SuspendLayout()
        CType(Me.nudMaxDownloads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConvert.SuspendLayout()
        Me.GroupBoxRecording.SuspendLayout()
        CType(Me.NumericUpDown_RecordSizeKB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_RecordDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TabPageScreenRecording.SuspendLayout()
        Me.gRecordingAudioSource.SuspendLayout()
        Me.GroupBoxForScreen.SuspendLayout()
        Me.GroupBoxOutputVideoFormat.SuspendLayout()
        Me.GroupBoxOutputAudioFormat.SuspendLayout()
        Me.GroupBoxForAudio.SuspendLayout()
        CType(Me.nudFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageHotkey.SuspendLayout()
        Me.gHotkey.SuspendLayout()
        Me.gHotkeyScreenRecording.SuspendLayout()
        Me.tabAccounts.SuspendLayout()
        Me.TabPageAdvanced.SuspendLayout()
        Me.GroupBoxAudioRepeater.SuspendLayout()
        CType(Me.nudAudioRepeater_TotalBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBG.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblOutputDownload
        '
        Me.lblOutputDownload.AutoEllipsis = True
        Me.lblOutputDownload.AutoSize = True
        Me.lblOutputDownload.Location = New System.Drawing.Point(13, 21)
        Me.lblOutputDownload.Name = "lblOutputDownload"
        Me.lblOutputDownload.Size = New System.Drawing.Size(45, 13)
        Me.lblOutputDownload.TabIndex = 2
        Me.lblOutputDownload.Text = "Output:"
        '
        'lblOutputConvert
        '
        Me.lblOutputConvert.AutoEllipsis = True
        Me.lblOutputConvert.AutoSize = True
        Me.lblOutputConvert.Location = New System.Drawing.Point(13, 22)
        Me.lblOutputConvert.Name = "lblOutputConvert"
        Me.lblOutputConvert.Size = New System.Drawing.Size(45, 13)
        Me.lblOutputConvert.TabIndex = 109
        Me.lblOutputConvert.Text = "Output:"
        '
        'txtConvertPath
        '
        Me.txtConvertPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConvertPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtConvertPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConvertPath.Location = New System.Drawing.Point(64, 18)
        Me.txtConvertPath.Name = "txtConvertPath"
        Me.txtConvertPath.ReadOnly = True
        Me.txtConvertPath.Size = New System.Drawing.Size(337, 20)
        Me.txtConvertPath.TabIndex = 6
        '
        'cbConfirmBeforeExiting
        '
        Me.cbConfirmBeforeExiting.AutoSize = True
        Me.cbConfirmBeforeExiting.BackColor = System.Drawing.Color.Transparent
        Me.cbConfirmBeforeExiting.Checked = True
        Me.cbConfirmBeforeExiting.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbConfirmBeforeExiting.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cbConfirmBeforeExiting.Location = New System.Drawing.Point(12, 7)
        Me.cbConfirmBeforeExiting.Name = "cbConfirmBeforeExiting"
        Me.cbConfirmBeforeExiting.Size = New System.Drawing.Size(230, 17)
        Me.cbConfirmBeforeExiting.TabIndex = 110
        Me.cbConfirmBeforeExiting.Text = "Prompt a window when close the program."
        Me.cbConfirmBeforeExiting.UseVisualStyleBackColor = False
        '
        'cb_DownloadAuto
        '
        Me.cb_DownloadAuto.AutoSize = True
        Me.cb_DownloadAuto.Checked = True
        Me.cb_DownloadAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_DownloadAuto.Location = New System.Drawing.Point(13, 42)
        Me.cb_DownloadAuto.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_DownloadAuto.Name = "cb_DownloadAuto"
        Me.cb_DownloadAuto.Size = New System.Drawing.Size(298, 17)
        Me.cb_DownloadAuto.TabIndex = 114
        Me.cb_DownloadAuto.Text = "Automatically start to download when a new task added "
        Me.cb_DownloadAuto.UseVisualStyleBackColor = False
        '
        'cb_DownloadStopConfirm
        '
        Me.cb_DownloadStopConfirm.AutoSize = True
        Me.cb_DownloadStopConfirm.Checked = True
        Me.cb_DownloadStopConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_DownloadStopConfirm.Location = New System.Drawing.Point(13, 80)
        Me.cb_DownloadStopConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_DownloadStopConfirm.Name = "cb_DownloadStopConfirm"
        Me.cb_DownloadStopConfirm.Size = New System.Drawing.Size(171, 17)
        Me.cb_DownloadStopConfirm.TabIndex = 118
        Me.cb_DownloadStopConfirm.Text = "Confirm before stop download"
        Me.cb_DownloadStopConfirm.UseVisualStyleBackColor = False
        '
        'cb_DownloadDeleteConfirm
        '
        Me.cb_DownloadDeleteConfirm.AutoSize = True
        Me.cb_DownloadDeleteConfirm.Checked = True
        Me.cb_DownloadDeleteConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_DownloadDeleteConfirm.Location = New System.Drawing.Point(13, 61)
        Me.cb_DownloadDeleteConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_DownloadDeleteConfirm.Name = "cb_DownloadDeleteConfirm"
        Me.cb_DownloadDeleteConfirm.Size = New System.Drawing.Size(222, 17)
        Me.cb_DownloadDeleteConfirm.TabIndex = 117
        Me.cb_DownloadDeleteConfirm.Text = "Confirm before removing download tasks"
        Me.cb_DownloadDeleteConfirm.UseVisualStyleBackColor = False
        '
        'cb_ConvertStopConfirm
        '
        Me.cb_ConvertStopConfirm.AutoSize = True
        Me.cb_ConvertStopConfirm.Checked = True
        Me.cb_ConvertStopConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertStopConfirm.Location = New System.Drawing.Point(13, 65)
        Me.cb_ConvertStopConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_ConvertStopConfirm.Name = "cb_ConvertStopConfirm"
        Me.cb_ConvertStopConfirm.Size = New System.Drawing.Size(162, 17)
        Me.cb_ConvertStopConfirm.TabIndex = 120
        Me.cb_ConvertStopConfirm.Text = "Confirm before stop convert"
        Me.cb_ConvertStopConfirm.UseVisualStyleBackColor = False
        '
        'cb_ConvertDeleteConfirm
        '
        Me.cb_ConvertDeleteConfirm.AutoSize = True
        Me.cb_ConvertDeleteConfirm.Checked = True
        Me.cb_ConvertDeleteConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertDeleteConfirm.Location = New System.Drawing.Point(13, 45)
        Me.cb_ConvertDeleteConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_ConvertDeleteConfirm.Name = "cb_ConvertDeleteConfirm"
        Me.cb_ConvertDeleteConfirm.Size = New System.Drawing.Size(213, 17)
        Me.cb_ConvertDeleteConfirm.TabIndex = 119
        Me.cb_ConvertDeleteConfirm.Text = "Confirm before removing convert tasks"
        Me.cb_ConvertDeleteConfirm.UseVisualStyleBackColor = False
        '
        'GroupBoxDownload
        '
        Me.GroupBoxDownload.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDownload.Controls.Add(Me.nudMaxDownloads)
        Me.GroupBoxDownload.Controls.Add(Me.lblMaximumDownloads)
        Me.GroupBoxDownload.Controls.Add(Me.cb_DownloadDisableAdult)
        Me.GroupBoxDownload.Controls.Add(Me.btnBrowseDownloadOutput)
        Me.GroupBoxDownload.Controls.Add(Me.cb_DownloadAuto)
        Me.GroupBoxDownload.Controls.Add(Me.cb_DownloadDeleteConfirm)
        Me.GroupBoxDownload.Controls.Add(Me.txtDownloadPath)
        Me.GroupBoxDownload.Controls.Add(Me.cb_DownloadStopConfirm)
        Me.GroupBoxDownload.Controls.Add(Me.lblOutputDownload)
        Me.GroupBoxDownload.Location = New System.Drawing.Point(7, 33)
        Me.GroupBoxDownload.Name = "GroupBoxDownload"
        Me.GroupBoxDownload.Size = New System.Drawing.Size(453, 140)
        Me.GroupBoxDownload.TabIndex = 122
        Me.GroupBoxDownload.TabStop = False
        Me.GroupBoxDownload.Text = "Download"
        '
        'nudMaxDownloads
        '
        Me.nudMaxDownloads.Location = New System.Drawing.Point(190, 117)
        Me.nudMaxDownloads.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudMaxDownloads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMaxDownloads.Name = "nudMaxDownloads"
        Me.nudMaxDownloads.Size = New System.Drawing.Size(61, 20)
        Me.nudMaxDownloads.TabIndex = 175
        Me.nudMaxDownloads.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMaxDownloads.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lblMaximumDownloads
        '
        Me.lblMaximumDownloads.AutoSize = True
        Me.lblMaximumDownloads.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblMaximumDownloads.Location = New System.Drawing.Point(13, 119)
        Me.lblMaximumDownloads.Name = "lblMaximumDownloads"
        Me.lblMaximumDownloads.Size = New System.Drawing.Size(174, 13)
        Me.lblMaximumDownloads.TabIndex = 174
        Me.lblMaximumDownloads.Text = "Maximum simultaneous downloads:"
        '
        'cb_DownloadDisableAdult
        '
        Me.cb_DownloadDisableAdult.AutoSize = True
        Me.cb_DownloadDisableAdult.Location = New System.Drawing.Point(13, 99)
        Me.cb_DownloadDisableAdult.Name = "cb_DownloadDisableAdult"
        Me.cb_DownloadDisableAdult.Size = New System.Drawing.Size(146, 17)
        Me.cb_DownloadDisableAdult.TabIndex = 120
        Me.cb_DownloadDisableAdult.Text = "Don't show adult website"
        Me.cb_DownloadDisableAdult.UseVisualStyleBackColor = True
        '
        'btnBrowseDownloadOutput
        '
        Me.btnBrowseDownloadOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseDownloadOutput.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnBrowseDownloadOutput.Location = New System.Drawing.Point(412, 17)
        Me.btnBrowseDownloadOutput.Name = "btnBrowseDownloadOutput"
        Me.btnBrowseDownloadOutput.Size = New System.Drawing.Size(27, 22)
        Me.btnBrowseDownloadOutput.TabIndex = 119
        Me.btnBrowseDownloadOutput.Text = "..."
        Me.btnBrowseDownloadOutput.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBrowseDownloadOutput.UseVisualStyleBackColor = True
        '
        'txtDownloadPath
        '
        Me.txtDownloadPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDownloadPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtDownloadPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDownloadPath.Location = New System.Drawing.Point(64, 18)
        Me.txtDownloadPath.Name = "txtDownloadPath"
        Me.txtDownloadPath.ReadOnly = True
        Me.txtDownloadPath.Size = New System.Drawing.Size(337, 20)
        Me.txtDownloadPath.TabIndex = 6
        '
        'GroupBoxConvert
        '
        Me.GroupBoxConvert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxConvert.Controls.Add(Me.btnBrowseConvertOutput)
        Me.GroupBoxConvert.Controls.Add(Me.cb_ConvertOpenFolder)
        Me.GroupBoxConvert.Controls.Add(Me.cmbCpuCoreNumber)
        Me.GroupBoxConvert.Controls.Add(Me.lblCpuCoreNumber)
        Me.GroupBoxConvert.Controls.Add(Me.cb_ConvertFinishedPrompt)
        Me.GroupBoxConvert.Controls.Add(Me.cb_ConvertDeleteConfirm)
        Me.GroupBoxConvert.Controls.Add(Me.txtConvertPath)
        Me.GroupBoxConvert.Controls.Add(Me.cb_ConvertStopConfirm)
        Me.GroupBoxConvert.Controls.Add(Me.lblOutputConvert)
        Me.GroupBoxConvert.Location = New System.Drawing.Point(7, 179)
        Me.GroupBoxConvert.Name = "GroupBoxConvert"
        Me.GroupBoxConvert.Size = New System.Drawing.Size(453, 151)
        Me.GroupBoxConvert.TabIndex = 123
        Me.GroupBoxConvert.TabStop = False
        Me.GroupBoxConvert.Text = "Convert"
        '
        'btnBrowseConvertOutput
        '
        Me.btnBrowseConvertOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseConvertOutput.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnBrowseConvertOutput.Location = New System.Drawing.Point(412, 17)
        Me.btnBrowseConvertOutput.Name = "btnBrowseConvertOutput"
        Me.btnBrowseConvertOutput.Size = New System.Drawing.Size(27, 22)
        Me.btnBrowseConvertOutput.TabIndex = 133
        Me.btnBrowseConvertOutput.Text = "..."
        Me.btnBrowseConvertOutput.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnBrowseConvertOutput.UseVisualStyleBackColor = True
        '
        'cb_ConvertOpenFolder
        '
        Me.cb_ConvertOpenFolder.AutoSize = True
        Me.cb_ConvertOpenFolder.Checked = True
        Me.cb_ConvertOpenFolder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertOpenFolder.Location = New System.Drawing.Point(13, 85)
        Me.cb_ConvertOpenFolder.Name = "cb_ConvertOpenFolder"
        Me.cb_ConvertOpenFolder.Size = New System.Drawing.Size(210, 17)
        Me.cb_ConvertOpenFolder.TabIndex = 132
        Me.cb_ConvertOpenFolder.Text = "Open folder after converting complete"
        Me.cb_ConvertOpenFolder.UseVisualStyleBackColor = True
        '
        'cmbCpuCoreNumber
        '
        Me.cmbCpuCoreNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCpuCoreNumber.FormattingEnabled = True
        Me.cmbCpuCoreNumber.Location = New System.Drawing.Point(167, 123)
        Me.cmbCpuCoreNumber.Name = "cmbCpuCoreNumber"
        Me.cmbCpuCoreNumber.Size = New System.Drawing.Size(118, 21)
        Me.cmbCpuCoreNumber.TabIndex = 131
        '
        'lblCpuCoreNumber
        '
        Me.lblCpuCoreNumber.AutoSize = True
        Me.lblCpuCoreNumber.Location = New System.Drawing.Point(13, 125)
        Me.lblCpuCoreNumber.Name = "lblCpuCoreNumber"
        Me.lblCpuCoreNumber.Size = New System.Drawing.Size(146, 13)
        Me.lblCpuCoreNumber.TabIndex = 130
        Me.lblCpuCoreNumber.Text = "Customize CPU core number:"
        '
        'cb_ConvertFinishedPrompt
        '
        Me.cb_ConvertFinishedPrompt.AutoSize = True
        Me.cb_ConvertFinishedPrompt.Checked = True
        Me.cb_ConvertFinishedPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_ConvertFinishedPrompt.Location = New System.Drawing.Point(13, 105)
        Me.cb_ConvertFinishedPrompt.Name = "cb_ConvertFinishedPrompt"
        Me.cb_ConvertFinishedPrompt.Size = New System.Drawing.Size(223, 17)
        Me.cb_ConvertFinishedPrompt.TabIndex = 129
        Me.cb_ConvertFinishedPrompt.Text = "Prompt  popup after converting complete"
        Me.cb_ConvertFinishedPrompt.UseVisualStyleBackColor = True
        '
        'GroupBoxRecording
        '
        Me.GroupBoxRecording.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxRecording.Controls.Add(Me.cbRecordDecryptHTTPS)
        Me.GroupBoxRecording.Controls.Add(Me.NumericUpDown_RecordSizeKB)
        Me.GroupBoxRecording.Controls.Add(Me.lblCommaSeparated)
        Me.GroupBoxRecording.Controls.Add(Me.lblOnlyForRTMP)
        Me.GroupBoxRecording.Controls.Add(Me.txtExcludeType)
        Me.GroupBoxRecording.Controls.Add(Me.cbRecordExcludeFileType)
        Me.GroupBoxRecording.Controls.Add(Me.NumericUpDown_RecordDuration)
        Me.GroupBoxRecording.Controls.Add(Me.lblRecordDuration)
        Me.GroupBoxRecording.Controls.Add(Me.cbRecordNotice)
        Me.GroupBoxRecording.Controls.Add(Me.lblRecordSizeKB)
        Me.GroupBoxRecording.Controls.Add(Me.cbRecordAutoStart)
        Me.GroupBoxRecording.Location = New System.Drawing.Point(7, 335)
        Me.GroupBoxRecording.Name = "GroupBoxRecording"
        Me.GroupBoxRecording.Size = New System.Drawing.Size(453, 159)
        Me.GroupBoxRecording.TabIndex = 126
        Me.GroupBoxRecording.TabStop = False
        Me.GroupBoxRecording.Text = "Recording"
        '
        'cbRecordDecryptHTTPS
        '
        Me.cbRecordDecryptHTTPS.AutoSize = True
        Me.cbRecordDecryptHTTPS.Location = New System.Drawing.Point(15, 43)
        Me.cbRecordDecryptHTTPS.Name = "cbRecordDecryptHTTPS"
        Me.cbRecordDecryptHTTPS.Size = New System.Drawing.Size(130, 17)
        Me.cbRecordDecryptHTTPS.TabIndex = 156
        Me.cbRecordDecryptHTTPS.Text = "Decrypt HTTPS traffic"
        Me.cbRecordDecryptHTTPS.UseVisualStyleBackColor = True
        '
        'NumericUpDown_RecordSizeKB
        '
        Me.NumericUpDown_RecordSizeKB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown_RecordSizeKB.Location = New System.Drawing.Point(184, 84)
        Me.NumericUpDown_RecordSizeKB.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.NumericUpDown_RecordSizeKB.Name = "NumericUpDown_RecordSizeKB"
        Me.NumericUpDown_RecordSizeKB.Size = New System.Drawing.Size(67, 21)
        Me.NumericUpDown_RecordSizeKB.TabIndex = 148
        Me.NumericUpDown_RecordSizeKB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown_RecordSizeKB.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'lblCommaSeparated
        '
        Me.lblCommaSeparated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCommaSeparated.AutoSize = True
        Me.lblCommaSeparated.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblCommaSeparated.Location = New System.Drawing.Point(331, 136)
        Me.lblCommaSeparated.Name = "lblCommaSeparated"
        Me.lblCommaSeparated.Size = New System.Drawing.Size(106, 13)
        Me.lblCommaSeparated.TabIndex = 155
        Me.lblCommaSeparated.Text = "( comma separated )"
        '
        'lblOnlyForRTMP
        '
        Me.lblOnlyForRTMP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOnlyForRTMP.AutoEllipsis = True
        Me.lblOnlyForRTMP.AutoSize = True
        Me.lblOnlyForRTMP.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblOnlyForRTMP.Location = New System.Drawing.Point(286, 110)
        Me.lblOnlyForRTMP.Name = "lblOnlyForRTMP"
        Me.lblOnlyForRTMP.Size = New System.Drawing.Size(88, 13)
        Me.lblOnlyForRTMP.TabIndex = 154
        Me.lblOnlyForRTMP.Text = "( only for RTMP )"
        '
        'txtExcludeType
        '
        Me.txtExcludeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcludeType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExcludeType.Location = New System.Drawing.Point(162, 133)
        Me.txtExcludeType.Name = "txtExcludeType"
        Me.txtExcludeType.Size = New System.Drawing.Size(163, 20)
        Me.txtExcludeType.TabIndex = 153
        Me.ToolTip1.SetToolTip(Me.txtExcludeType, "e.g. swf,mp4,flv")
        '
        'cbRecordExcludeFileType
        '
        Me.cbRecordExcludeFileType.AutoSize = True
        Me.cbRecordExcludeFileType.Location = New System.Drawing.Point(15, 134)
        Me.cbRecordExcludeFileType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbRecordExcludeFileType.Name = "cbRecordExcludeFileType"
        Me.cbRecordExcludeFileType.Size = New System.Drawing.Size(140, 17)
        Me.cbRecordExcludeFileType.TabIndex = 152
        Me.cbRecordExcludeFileType.Text = "Exclude media file type:"
        Me.cbRecordExcludeFileType.UseVisualStyleBackColor = False
        '
        'NumericUpDown_RecordDuration
        '
        Me.NumericUpDown_RecordDuration.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.NumericUpDown_RecordDuration.Location = New System.Drawing.Point(223, 108)
        Me.NumericUpDown_RecordDuration.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown_RecordDuration.Name = "NumericUpDown_RecordDuration"
        Me.NumericUpDown_RecordDuration.Size = New System.Drawing.Size(62, 21)
        Me.NumericUpDown_RecordDuration.TabIndex = 151
        Me.NumericUpDown_RecordDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown_RecordDuration.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblRecordDuration
        '
        Me.lblRecordDuration.AutoSize = True
        Me.lblRecordDuration.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblRecordDuration.Location = New System.Drawing.Point(15, 112)
        Me.lblRecordDuration.Name = "lblRecordDuration"
        Me.lblRecordDuration.Size = New System.Drawing.Size(207, 13)
        Me.lblRecordDuration.TabIndex = 150
        Me.lblRecordDuration.Text = "Force detection above duration (second):"
        '
        'cbRecordNotice
        '
        Me.cbRecordNotice.AutoSize = True
        Me.cbRecordNotice.Location = New System.Drawing.Point(15, 65)
        Me.cbRecordNotice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbRecordNotice.Name = "cbRecordNotice"
        Me.cbRecordNotice.Size = New System.Drawing.Size(249, 17)
        Me.cbRecordNotice.TabIndex = 149
        Me.cbRecordNotice.Text = "Show message (notice) when finding media file"
        Me.cbRecordNotice.UseVisualStyleBackColor = False
        '
        'lblRecordSizeKB
        '
        Me.lblRecordSizeKB.AutoSize = True
        Me.lblRecordSizeKB.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblRecordSizeKB.Location = New System.Drawing.Point(15, 88)
        Me.lblRecordSizeKB.Name = "lblRecordSizeKB"
        Me.lblRecordSizeKB.Size = New System.Drawing.Size(163, 13)
        Me.lblRecordSizeKB.TabIndex = 147
        Me.lblRecordSizeKB.Text = "Force detection above size (KB):"
        '
        'cbRecordAutoStart
        '
        Me.cbRecordAutoStart.AutoSize = True
        Me.cbRecordAutoStart.Location = New System.Drawing.Point(15, 22)
        Me.cbRecordAutoStart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbRecordAutoStart.Name = "cbRecordAutoStart"
        Me.cbRecordAutoStart.Size = New System.Drawing.Size(260, 17)
        Me.cbRecordAutoStart.TabIndex = 119
        Me.cbRecordAutoStart.Text = "Automatically start recording on program startup"
        Me.cbRecordAutoStart.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageScreenRecording)
        Me.TabControl1.Controls.Add(Me.TabPageHotkey)
        Me.TabControl1.Controls.Add(Me.tabAccounts)
        Me.TabControl1.Controls.Add(Me.TabPageAdvanced)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(477, 526)
        Me.TabControl1.TabIndex = 127
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.TabPageGeneral.Controls.Add(Me.GroupBoxRecording)
        Me.TabPageGeneral.Controls.Add(Me.GroupBoxConvert)
        Me.TabPageGeneral.Controls.Add(Me.cbConfirmBeforeExiting)
        Me.TabPageGeneral.Controls.Add(Me.GroupBoxDownload)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(469, 500)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        '
        'TabPageScreenRecording
        '
        Me.TabPageScreenRecording.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.TabPageScreenRecording.Controls.Add(Me.cbShowRecordingBoundary)
        Me.TabPageScreenRecording.Controls.Add(Me.gRecordingAudioSource)
        Me.TabPageScreenRecording.Controls.Add(Me.cbAutoGenerate)
        Me.TabPageScreenRecording.Controls.Add(Me.GroupBoxForScreen)
        Me.TabPageScreenRecording.Controls.Add(Me.GroupBoxForAudio)
        Me.TabPageScreenRecording.Location = New System.Drawing.Point(4, 22)
        Me.TabPageScreenRecording.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageScreenRecording.Name = "TabPageScreenRecording"
        Me.TabPageScreenRecording.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageScreenRecording.Size = New System.Drawing.Size(469, 500)
        Me.TabPageScreenRecording.TabIndex = 1
        Me.TabPageScreenRecording.Text = "Screen Recording"
        '
        'cbShowRecordingBoundary
        '
        Me.cbShowRecordingBoundary.AutoSize = True
        Me.cbShowRecordingBoundary.Checked = True
        Me.cbShowRecordingBoundary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowRecordingBoundary.Location = New System.Drawing.Point(10, 34)
        Me.cbShowRecordingBoundary.Name = "cbShowRecordingBoundary"
        Me.cbShowRecordingBoundary.Size = New System.Drawing.Size(149, 17)
        Me.cbShowRecordingBoundary.TabIndex = 153
        Me.cbShowRecordingBoundary.Text = "Show recording boundary"
        Me.cbShowRecordingBoundary.UseVisualStyleBackColor = True
        '
        'gRecordingAudioSource
        '
        Me.gRecordingAudioSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gRecordingAudioSource.Controls.Add(Me.btnTestDeviceSound)
        Me.gRecordingAudioSource.Controls.Add(Me.lblMicrophone)
        Me.gRecordingAudioSource.Controls.Add(Me.lblSystemSound)
        Me.gRecordingAudioSource.Controls.Add(Me.btnTestSystemSound)
        Me.gRecordingAudioSource.Controls.Add(Me.cmbRecordingDevice)
        Me.gRecordingAudioSource.Controls.Add(Me.cmbPlaybackDevice)
        Me.gRecordingAudioSource.Controls.Add(Me.labelVuMeterLeft)
        Me.gRecordingAudioSource.Controls.Add(Me.llOpenSoundDialog)
        Me.gRecordingAudioSource.Controls.Add(Me.labelVuMeterRight)
        Me.gRecordingAudioSource.Location = New System.Drawing.Point(8, 56)
        Me.gRecordingAudioSource.Name = "gRecordingAudioSource"
        Me.gRecordingAudioSource.Size = New System.Drawing.Size(447, 100)
        Me.gRecordingAudioSource.TabIndex = 132
        Me.gRecordingAudioSource.TabStop = False
        Me.gRecordingAudioSource.Text = "Audio settings"
        '
        'btnTestDeviceSound
        '
        Me.btnTestDeviceSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestDeviceSound.AutoSize = True
        Me.btnTestDeviceSound.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTestDeviceSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTestDeviceSound.ImageIndex = 0
        Me.btnTestDeviceSound.ImageList = Me.imaglistTestButton
        Me.btnTestDeviceSound.Location = New System.Drawing.Point(409, 44)
        Me.btnTestDeviceSound.Name = "btnTestDeviceSound"
        Me.btnTestDeviceSound.Size = New System.Drawing.Size(22, 22)
        Me.btnTestDeviceSound.TabIndex = 128
        Me.btnTestDeviceSound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestDeviceSound.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestDeviceSound.UseVisualStyleBackColor = True
        '
        'imaglistTestButton
        '
        Me.imaglistTestButton.Images.AddRange(New System.Drawing.Image() {My.Resources.Resources.recording_play, My.Resources.Resources.recording_stop})
        Me.imaglistTestButton.TransparentColor = System.Drawing.Color.Transparent
        Me.imaglistTestButton.Images.SetKeyName(0, "recording_play.png")
        Me.imaglistTestButton.Images.SetKeyName(1, "recording_stop.png")
        '
        'lblMicrophone
        '
        Me.lblMicrophone.AutoSize = True
        Me.lblMicrophone.Location = New System.Drawing.Point(17, 46)
        Me.lblMicrophone.Name = "lblMicrophone"
        Me.lblMicrophone.Size = New System.Drawing.Size(66, 13)
        Me.lblMicrophone.TabIndex = 127
        Me.lblMicrophone.Text = "Microphone:"
        '
        'lblSystemSound
        '
        Me.lblSystemSound.AutoSize = True
        Me.lblSystemSound.Location = New System.Drawing.Point(17, 20)
        Me.lblSystemSound.Name = "lblSystemSound"
        Me.lblSystemSound.Size = New System.Drawing.Size(79, 13)
        Me.lblSystemSound.TabIndex = 126
        Me.lblSystemSound.Text = "System Sound:"
        '
        'btnTestSystemSound
        '
        Me.btnTestSystemSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestSystemSound.AutoSize = True
        Me.btnTestSystemSound.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTestSystemSound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTestSystemSound.ImageIndex = 0
        Me.btnTestSystemSound.ImageList = Me.imaglistTestButton
        Me.btnTestSystemSound.Location = New System.Drawing.Point(409, 16)
        Me.btnTestSystemSound.Name = "btnTestSystemSound"
        Me.btnTestSystemSound.Size = New System.Drawing.Size(22, 22)
        Me.btnTestSystemSound.TabIndex = 125
        Me.btnTestSystemSound.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTestSystemSound.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestSystemSound.UseVisualStyleBackColor = True
        '
        'cmbRecordingDevice
        '
        Me.cmbRecordingDevice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRecordingDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRecordingDevice.FormattingEnabled = True
        Me.cmbRecordingDevice.Location = New System.Drawing.Point(100, 44)
        Me.cmbRecordingDevice.Name = "cmbRecordingDevice"
        Me.cmbRecordingDevice.Size = New System.Drawing.Size(300, 21)
        Me.cmbRecordingDevice.TabIndex = 71
        '
        'cmbPlaybackDevice
        '
        Me.cmbPlaybackDevice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlaybackDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlaybackDevice.FormattingEnabled = True
        Me.cmbPlaybackDevice.Location = New System.Drawing.Point(100, 17)
        Me.cmbPlaybackDevice.Name = "cmbPlaybackDevice"
        Me.cmbPlaybackDevice.Size = New System.Drawing.Size(300, 21)
        Me.cmbPlaybackDevice.TabIndex = 70
        '
        'labelVuMeterLeft
        '
        Me.labelVuMeterLeft.BackColor = System.Drawing.Color.Black
        Me.labelVuMeterLeft.Location = New System.Drawing.Point(21, 72)
        Me.labelVuMeterLeft.Name = "labelVuMeterLeft"
        Me.labelVuMeterLeft.Size = New System.Drawing.Size(241, 10)
        Me.labelVuMeterLeft.TabIndex = 68
        Me.labelVuMeterLeft.Visible = False
        '
        'llOpenSoundDialog
        '
        Me.llOpenSoundDialog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llOpenSoundDialog.AutoSize = True
        Me.llOpenSoundDialog.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llOpenSoundDialog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.llOpenSoundDialog.Location = New System.Drawing.Point(314, 75)
        Me.llOpenSoundDialog.Name = "llOpenSoundDialog"
        Me.llOpenSoundDialog.Size = New System.Drawing.Size(116, 13)
        Me.llOpenSoundDialog.TabIndex = 124
        Me.llOpenSoundDialog.TabStop = True
        Me.llOpenSoundDialog.Text = "Open the Sound dialog"
        Me.llOpenSoundDialog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labelVuMeterRight
        '
        Me.labelVuMeterRight.BackColor = System.Drawing.Color.Black
        Me.labelVuMeterRight.Location = New System.Drawing.Point(21, 82)
        Me.labelVuMeterRight.Name = "labelVuMeterRight"
        Me.labelVuMeterRight.Size = New System.Drawing.Size(241, 10)
        Me.labelVuMeterRight.TabIndex = 69
        Me.labelVuMeterRight.Visible = False
        '
        'cbAutoGenerate
        '
        Me.cbAutoGenerate.AutoSize = True
        Me.cbAutoGenerate.Checked = True
        Me.cbAutoGenerate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoGenerate.Location = New System.Drawing.Point(10, 13)
        Me.cbAutoGenerate.Name = "cbAutoGenerate"
        Me.cbAutoGenerate.Size = New System.Drawing.Size(162, 17)
        Me.cbAutoGenerate.TabIndex = 47
        Me.cbAutoGenerate.Text = "Auto-generate the file name"
        Me.cbAutoGenerate.UseVisualStyleBackColor = True
        '
        'GroupBoxForScreen
        '
        Me.GroupBoxForScreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxForScreen.Controls.Add(Me.asr)
        Me.GroupBoxForScreen.Controls.Add(Me.llMoreCursorSettings)
        Me.GroupBoxForScreen.Controls.Add(Me.cbRecordMouseCursor)
        Me.GroupBoxForScreen.Controls.Add(Me.cbMinimizeWhenRecording)
        Me.GroupBoxForScreen.Controls.Add(Me.GroupBoxOutputVideoFormat)
        Me.GroupBoxForScreen.Controls.Add(Me.GroupBoxOutputAudioFormat)
        Me.GroupBoxForScreen.Location = New System.Drawing.Point(8, 159)
        Me.GroupBoxForScreen.Name = "GroupBoxForScreen"
        Me.GroupBoxForScreen.Size = New System.Drawing.Size(447, 218)
        Me.GroupBoxForScreen.TabIndex = 131
        Me.GroupBoxForScreen.TabStop = False
        Me.GroupBoxForScreen.Text = "For recording screen"
        '
        'asr
        '
        Me.asr.EncodeAacCustomString = Nothing
        Me.asr.EncodeAacMode = AudioSoundRecorder.enumAacEncodeModes.vbr
        Me.asr.EncodeAacQuality = 0!
        Me.asr.EncodeAacWrapInMP4 = False
        Me.asr.EncodeFormatForCdRipping = AudioSoundRecorder.enumEncodingFormats.mp3
        Me.asr.EncodeFormatForExporting = AudioSoundRecorder.enumEncodingFormats.mp3
        Me.asr.EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.mp3
        Me.asr.EncodeMp3ABR = 0
        Me.asr.EncodeMp3CBR = 0
        Me.asr.EncodeMp3CustomString = Nothing
        Me.asr.EncodeMp3Downmix = False
        Me.asr.EncodeMp3Mode = AudioSoundRecorder.enumMp3EncodeModes.vbr
        Me.asr.EncodeMp3Presets = AudioSoundRecorder.enumMp3EncodePresets.medium
        Me.asr.EncodeOggBitrate = -1
        Me.asr.EncodeOggCustomString = ""
        Me.asr.EncodeOggDownmix = False
        Me.asr.EncodeOggMode = AudioSoundRecorder.enumOggEncodeModes.vbr
        Me.asr.EncodeOggQuality = 3.0!
        Me.asr.EncodeOggResampleFreq = -1
        Me.asr.EncodeWmaCBR = -1
        Me.asr.EncodeWmaMode = AudioSoundRecorder.enumWmaEncodeModes.vbr
        Me.asr.EncodeWmaVBRQuality = 100
        Me.asr.Location = New System.Drawing.Point(352, 7)
        Me.asr.Name = "asr"
        Me.asr.SilenceThreshold = CType(0, Short)
        Me.asr.Size = New System.Drawing.Size(48, 48)
        Me.asr.TabIndex = 130
        '
        'llMoreCursorSettings
        '
        Me.llMoreCursorSettings.AutoEllipsis = True
        Me.llMoreCursorSettings.AutoSize = True
        Me.llMoreCursorSettings.Enabled = False
        Me.llMoreCursorSettings.Location = New System.Drawing.Point(165, 39)
        Me.llMoreCursorSettings.Name = "llMoreCursorSettings"
        Me.llMoreCursorSettings.Size = New System.Drawing.Size(117, 13)
        Me.llMoreCursorSettings.TabIndex = 131
        Me.llMoreCursorSettings.TabStop = True
        Me.llMoreCursorSettings.Text = "more cursor settings..."
        '
        'cbRecordMouseCursor
        '
        Me.cbRecordMouseCursor.AutoSize = True
        Me.cbRecordMouseCursor.Checked = True
        Me.cbRecordMouseCursor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRecordMouseCursor.Location = New System.Drawing.Point(13, 38)
        Me.cbRecordMouseCursor.Name = "cbRecordMouseCursor"
        Me.cbRecordMouseCursor.Size = New System.Drawing.Size(127, 17)
        Me.cbRecordMouseCursor.TabIndex = 130
        Me.cbRecordMouseCursor.Text = "Record mouse cursor"
        Me.cbRecordMouseCursor.UseVisualStyleBackColor = True
        '
        'cbMinimizeWhenRecording
        '
        Me.cbMinimizeWhenRecording.AutoSize = True
        Me.cbMinimizeWhenRecording.Checked = True
        Me.cbMinimizeWhenRecording.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMinimizeWhenRecording.Location = New System.Drawing.Point(13, 19)
        Me.cbMinimizeWhenRecording.Name = "cbMinimizeWhenRecording"
        Me.cbMinimizeWhenRecording.Size = New System.Drawing.Size(185, 17)
        Me.cbMinimizeWhenRecording.TabIndex = 45
        Me.cbMinimizeWhenRecording.Text = "Minimize to tray during recording "
        Me.cbMinimizeWhenRecording.UseVisualStyleBackColor = True
        '
        'GroupBoxOutputVideoFormat
        '
        Me.GroupBoxOutputVideoFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.lblKbps)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.lblVideoCodec)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.cmbVideoCodecs)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.cbVideoBitrate)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.lblBitrate)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.cbVideoFPS)
        Me.GroupBoxOutputVideoFormat.Controls.Add(Me.lblFPS)
        Me.GroupBoxOutputVideoFormat.Location = New System.Drawing.Point(12, 60)
        Me.GroupBoxOutputVideoFormat.Name = "GroupBoxOutputVideoFormat"
        Me.GroupBoxOutputVideoFormat.Size = New System.Drawing.Size(422, 74)
        Me.GroupBoxOutputVideoFormat.TabIndex = 41
        Me.GroupBoxOutputVideoFormat.TabStop = False
        Me.GroupBoxOutputVideoFormat.Text = "Output Video Format"
        '
        'lblKbps
        '
        Me.lblKbps.AutoSize = True
        Me.lblKbps.Location = New System.Drawing.Point(153, 49)
        Me.lblKbps.Name = "lblKbps"
        Me.lblKbps.Size = New System.Drawing.Size(30, 13)
        Me.lblKbps.TabIndex = 20
        Me.lblKbps.Text = "Kbps"
        '
        'lblVideoCodec
        '
        Me.lblVideoCodec.AutoSize = True
        Me.lblVideoCodec.Location = New System.Drawing.Point(11, 23)
        Me.lblVideoCodec.Name = "lblVideoCodec"
        Me.lblVideoCodec.Size = New System.Drawing.Size(41, 13)
        Me.lblVideoCodec.TabIndex = 19
        Me.lblVideoCodec.Text = "Codec:"
        '
        'cmbVideoCodecs
        '
        Me.cmbVideoCodecs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbVideoCodecs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoCodecs.FormattingEnabled = True
        Me.cmbVideoCodecs.Location = New System.Drawing.Point(63, 20)
        Me.cmbVideoCodecs.Name = "cmbVideoCodecs"
        Me.cmbVideoCodecs.Size = New System.Drawing.Size(342, 21)
        Me.cmbVideoCodecs.TabIndex = 2
        '
        'cbVideoBitrate
        '
        Me.cbVideoBitrate.FormattingEnabled = True
        Me.cbVideoBitrate.Items.AddRange(New Object() {"23.97"})
        Me.cbVideoBitrate.Location = New System.Drawing.Point(63, 45)
        Me.cbVideoBitrate.Name = "cbVideoBitrate"
        Me.cbVideoBitrate.Size = New System.Drawing.Size(88, 21)
        Me.cbVideoBitrate.TabIndex = 17
        Me.cbVideoBitrate.Text = "15000"
        '
        'lblBitrate
        '
        Me.lblBitrate.AutoSize = True
        Me.lblBitrate.Location = New System.Drawing.Point(11, 48)
        Me.lblBitrate.Name = "lblBitrate"
        Me.lblBitrate.Size = New System.Drawing.Size(43, 13)
        Me.lblBitrate.TabIndex = 16
        Me.lblBitrate.Text = "Bitrate:"
        '
        'cbVideoFPS
        '
        Me.cbVideoFPS.FormattingEnabled = True
        Me.cbVideoFPS.Items.AddRange(New Object() {"23.97"})
        Me.cbVideoFPS.Location = New System.Drawing.Point(244, 45)
        Me.cbVideoFPS.Name = "cbVideoFPS"
        Me.cbVideoFPS.Size = New System.Drawing.Size(77, 21)
        Me.cbVideoFPS.TabIndex = 9
        '
        'lblFPS
        '
        Me.lblFPS.AutoSize = True
        Me.lblFPS.Location = New System.Drawing.Point(207, 48)
        Me.lblFPS.Name = "lblFPS"
        Me.lblFPS.Size = New System.Drawing.Size(29, 13)
        Me.lblFPS.TabIndex = 8
        Me.lblFPS.Text = "FPS:"
        '
        'GroupBoxOutputAudioFormat
        '
        Me.GroupBoxOutputAudioFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxOutputAudioFormat.Controls.Add(Me.lblAudioCodec)
        Me.GroupBoxOutputAudioFormat.Controls.Add(Me.cmbAudioCodecs)
        Me.GroupBoxOutputAudioFormat.Controls.Add(Me.cmbAudioFormat)
        Me.GroupBoxOutputAudioFormat.Controls.Add(Me.lblFormat)
        Me.GroupBoxOutputAudioFormat.Location = New System.Drawing.Point(12, 138)
        Me.GroupBoxOutputAudioFormat.Name = "GroupBoxOutputAudioFormat"
        Me.GroupBoxOutputAudioFormat.Size = New System.Drawing.Size(422, 73)
        Me.GroupBoxOutputAudioFormat.TabIndex = 129
        Me.GroupBoxOutputAudioFormat.TabStop = False
        Me.GroupBoxOutputAudioFormat.Text = "Output Audio Format"
        '
        'lblAudioCodec
        '
        Me.lblAudioCodec.AutoSize = True
        Me.lblAudioCodec.Location = New System.Drawing.Point(10, 22)
        Me.lblAudioCodec.Name = "lblAudioCodec"
        Me.lblAudioCodec.Size = New System.Drawing.Size(41, 13)
        Me.lblAudioCodec.TabIndex = 20
        Me.lblAudioCodec.Text = "Codec:"
        '
        'cmbAudioCodecs
        '
        Me.cmbAudioCodecs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAudioCodecs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioCodecs.FormattingEnabled = True
        Me.cmbAudioCodecs.Location = New System.Drawing.Point(63, 19)
        Me.cmbAudioCodecs.Name = "cmbAudioCodecs"
        Me.cmbAudioCodecs.Size = New System.Drawing.Size(336, 21)
        Me.cmbAudioCodecs.TabIndex = 12
        '
        'cmbAudioFormat
        '
        Me.cmbAudioFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAudioFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioFormat.FormattingEnabled = True
        Me.cmbAudioFormat.Location = New System.Drawing.Point(63, 43)
        Me.cmbAudioFormat.Name = "cmbAudioFormat"
        Me.cmbAudioFormat.Size = New System.Drawing.Size(336, 21)
        Me.cmbAudioFormat.TabIndex = 0
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(10, 46)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(45, 13)
        Me.lblFormat.TabIndex = 11
        Me.lblFormat.Text = "Format:"
        '
        'GroupBoxForAudio
        '
        Me.GroupBoxForAudio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxForAudio.Controls.Add(Me.lblSeconds)
        Me.GroupBoxForAudio.Controls.Add(Me.nudFilter)
        Me.GroupBoxForAudio.Controls.Add(Me.cbFilter)
        Me.GroupBoxForAudio.Controls.Add(Me.cbSplit)
        Me.GroupBoxForAudio.Controls.Add(Me.lblMilliseconds)
        Me.GroupBoxForAudio.Controls.Add(Me.nudSplit)
        Me.GroupBoxForAudio.Controls.Add(Me.llSilenceHelp)
        Me.GroupBoxForAudio.Controls.Add(Me.cbSilent)
        Me.GroupBoxForAudio.Location = New System.Drawing.Point(8, 380)
        Me.GroupBoxForAudio.Name = "GroupBoxForAudio"
        Me.GroupBoxForAudio.Size = New System.Drawing.Size(447, 88)
        Me.GroupBoxForAudio.TabIndex = 130
        Me.GroupBoxForAudio.TabStop = False
        Me.GroupBoxForAudio.Text = "For recording audio"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.Location = New System.Drawing.Point(269, 65)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(54, 13)
        Me.lblSeconds.TabIndex = 128
        Me.lblSeconds.Text = "second(s)"
        '
        'nudFilter
        '
        Me.nudFilter.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudFilter.Location = New System.Drawing.Point(212, 61)
        Me.nudFilter.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFilter.Name = "nudFilter"
        Me.nudFilter.Size = New System.Drawing.Size(50, 20)
        Me.nudFilter.TabIndex = 127
        Me.nudFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFilter.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'cbFilter
        '
        Me.cbFilter.AutoSize = True
        Me.cbFilter.Location = New System.Drawing.Point(13, 64)
        Me.cbFilter.Name = "cbFilter"
        Me.cbFilter.Size = New System.Drawing.Size(195, 17)
        Me.cbFilter.TabIndex = 126
        Me.cbFilter.Text = "Do not save if the track is less than"
        Me.cbFilter.UseVisualStyleBackColor = True
        '
        'cbSplit
        '
        Me.cbSplit.AutoSize = True
        Me.cbSplit.Location = New System.Drawing.Point(35, 42)
        Me.cbSplit.Name = "cbSplit"
        Me.cbSplit.Size = New System.Drawing.Size(257, 17)
        Me.cbSplit.TabIndex = 125
        Me.cbSplit.Text = "Automatically split when the silence is more than"
        Me.cbSplit.UseVisualStyleBackColor = True
        '
        'lblMilliseconds
        '
        Me.lblMilliseconds.AutoSize = True
        Me.lblMilliseconds.Location = New System.Drawing.Point(356, 44)
        Me.lblMilliseconds.Name = "lblMilliseconds"
        Me.lblMilliseconds.Size = New System.Drawing.Size(62, 13)
        Me.lblMilliseconds.TabIndex = 11
        Me.lblMilliseconds.Text = "milliseconds"
        '
        'nudSplit
        '
        Me.nudSplit.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudSplit.Location = New System.Drawing.Point(292, 40)
        Me.nudSplit.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudSplit.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudSplit.Name = "nudSplit"
        Me.nudSplit.Size = New System.Drawing.Size(58, 20)
        Me.nudSplit.TabIndex = 10
        Me.nudSplit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSplit.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'llSilenceHelp
        '
        Me.llSilenceHelp.AutoSize = True
        Me.llSilenceHelp.Location = New System.Drawing.Point(297, 21)
        Me.llSilenceHelp.Name = "llSilenceHelp"
        Me.llSilenceHelp.Size = New System.Drawing.Size(28, 13)
        Me.llSilenceHelp.TabIndex = 5
        Me.llSilenceHelp.TabStop = True
        Me.llSilenceHelp.Text = "Help"
        Me.llSilenceHelp.Visible = False
        '
        'cbSilent
        '
        Me.cbSilent.AutoSize = True
        Me.cbSilent.Location = New System.Drawing.Point(13, 20)
        Me.cbSilent.Name = "cbSilent"
        Me.cbSilent.Size = New System.Drawing.Size(273, 17)
        Me.cbSilent.TabIndex = 0
        Me.cbSilent.Text = "Skipping silent passages during a recording session."
        Me.cbSilent.UseVisualStyleBackColor = True
        '
        'TabPageHotkey
        '
        Me.TabPageHotkey.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.TabPageHotkey.Controls.Add(Me.cbHotkeyEnable)
        Me.TabPageHotkey.Controls.Add(Me.gHotkey)
        Me.TabPageHotkey.Location = New System.Drawing.Point(4, 22)
        Me.TabPageHotkey.Name = "TabPageHotkey"
        Me.TabPageHotkey.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageHotkey.Size = New System.Drawing.Size(469, 500)
        Me.TabPageHotkey.TabIndex = 3
        Me.TabPageHotkey.Text = "Hotkeys"
        '
        'cbHotkeyEnable
        '
        Me.cbHotkeyEnable.AutoSize = True
        Me.cbHotkeyEnable.Checked = True
        Me.cbHotkeyEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbHotkeyEnable.Location = New System.Drawing.Point(21, 11)
        Me.cbHotkeyEnable.Name = "cbHotkeyEnable"
        Me.cbHotkeyEnable.Size = New System.Drawing.Size(94, 17)
        Me.cbHotkeyEnable.TabIndex = 158
        Me.cbHotkeyEnable.Text = "Enable hotkey"
        Me.cbHotkeyEnable.UseVisualStyleBackColor = True
        '
        'gHotkey
        '
        Me.gHotkey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gHotkey.Controls.Add(Me.llHelpBosskey)
        Me.gHotkey.Controls.Add(Me.lblHotkeyPlus7)
        Me.gHotkey.Controls.Add(Me.lblBosskey)
        Me.gHotkey.Controls.Add(Me.cmbHotkeyBoss)
        Me.gHotkey.Controls.Add(Me.hotkeyBossCtrl)
        Me.gHotkey.Controls.Add(Me.hotkeyBossAlt)
        Me.gHotkey.Controls.Add(Me.lblHotkeyPlus8)
        Me.gHotkey.Controls.Add(Me.gHotkeyScreenRecording)
        Me.gHotkey.Location = New System.Drawing.Point(7, 11)
        Me.gHotkey.Name = "gHotkey"
        Me.gHotkey.Size = New System.Drawing.Size(449, 188)
        Me.gHotkey.TabIndex = 134
        Me.gHotkey.TabStop = False
        '
        'llHelpBosskey
        '
        Me.llHelpBosskey.AutoEllipsis = True
        Me.llHelpBosskey.AutoSize = True
        Me.llHelpBosskey.Location = New System.Drawing.Point(312, 32)
        Me.llHelpBosskey.Name = "llHelpBosskey"
        Me.llHelpBosskey.Size = New System.Drawing.Size(28, 13)
        Me.llHelpBosskey.TabIndex = 167
        Me.llHelpBosskey.TabStop = True
        Me.llHelpBosskey.Text = "Help"
        '
        'lblHotkeyPlus7
        '
        Me.lblHotkeyPlus7.AutoSize = True
        Me.lblHotkeyPlus7.Location = New System.Drawing.Point(119, 31)
        Me.lblHotkeyPlus7.Name = "lblHotkeyPlus7"
        Me.lblHotkeyPlus7.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus7.TabIndex = 166
        Me.lblHotkeyPlus7.Text = "+"
        '
        'lblBosskey
        '
        Me.lblBosskey.AutoSize = True
        Me.lblBosskey.Location = New System.Drawing.Point(10, 31)
        Me.lblBosskey.Name = "lblBosskey"
        Me.lblBosskey.Size = New System.Drawing.Size(53, 13)
        Me.lblBosskey.TabIndex = 160
        Me.lblBosskey.Text = "Boss key:"
        '
        'cmbHotkeyBoss
        '
        Me.cmbHotkeyBoss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHotkeyBoss.FormattingEnabled = True
        Me.cmbHotkeyBoss.Location = New System.Drawing.Point(209, 28)
        Me.cmbHotkeyBoss.Name = "cmbHotkeyBoss"
        Me.cmbHotkeyBoss.Size = New System.Drawing.Size(95, 21)
        Me.cmbHotkeyBoss.TabIndex = 165
        '
        'hotkeyBossCtrl
        '
        Me.hotkeyBossCtrl.AutoSize = True
        Me.hotkeyBossCtrl.Location = New System.Drawing.Point(69, 30)
        Me.hotkeyBossCtrl.Name = "hotkeyBossCtrl"
        Me.hotkeyBossCtrl.Size = New System.Drawing.Size(43, 17)
        Me.hotkeyBossCtrl.TabIndex = 161
        Me.hotkeyBossCtrl.Text = "Ctrl"
        Me.hotkeyBossCtrl.UseVisualStyleBackColor = True
        '
        'hotkeyBossAlt
        '
        Me.hotkeyBossAlt.AutoSize = True
        Me.hotkeyBossAlt.Location = New System.Drawing.Point(141, 30)
        Me.hotkeyBossAlt.Name = "hotkeyBossAlt"
        Me.hotkeyBossAlt.Size = New System.Drawing.Size(39, 17)
        Me.hotkeyBossAlt.TabIndex = 162
        Me.hotkeyBossAlt.Text = "Alt"
        Me.hotkeyBossAlt.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus8
        '
        Me.lblHotkeyPlus8.AutoSize = True
        Me.lblHotkeyPlus8.Location = New System.Drawing.Point(187, 31)
        Me.lblHotkeyPlus8.Name = "lblHotkeyPlus8"
        Me.lblHotkeyPlus8.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus8.TabIndex = 163
        Me.lblHotkeyPlus8.Text = "+"
        '
        'gHotkeyScreenRecording
        '
        Me.gHotkeyScreenRecording.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gHotkeyScreenRecording.Controls.Add(Me.cmbHotkeyStop)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotKeyStopRecording)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotKeyStartRecording)
        Me.gHotkeyScreenRecording.Controls.Add(Me.cmbHotkeyPause)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotKeyPauseRecording)
        Me.gHotkeyScreenRecording.Controls.Add(Me.cmbHotkeyStart)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyStartCtrl)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus6)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyStartAlt)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus5)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus1)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyStopAlt)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus2)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyStopCtrl)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyPauseCtrl)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus4)
        Me.gHotkeyScreenRecording.Controls.Add(Me.hotkeyPauseAlt)
        Me.gHotkeyScreenRecording.Controls.Add(Me.lblHotkeyPlus3)
        Me.gHotkeyScreenRecording.Location = New System.Drawing.Point(10, 60)
        Me.gHotkeyScreenRecording.Name = "gHotkeyScreenRecording"
        Me.gHotkeyScreenRecording.Size = New System.Drawing.Size(429, 115)
        Me.gHotkeyScreenRecording.TabIndex = 159
        Me.gHotkeyScreenRecording.TabStop = False
        Me.gHotkeyScreenRecording.Text = "Sreen Recording"
        '
        'cmbHotkeyStop
        '
        Me.cmbHotkeyStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHotkeyStop.FormattingEnabled = True
        Me.cmbHotkeyStop.Location = New System.Drawing.Point(293, 83)
        Me.cmbHotkeyStop.Name = "cmbHotkeyStop"
        Me.cmbHotkeyStop.Size = New System.Drawing.Size(95, 21)
        Me.cmbHotkeyStop.TabIndex = 157
        '
        'lblHotKeyStopRecording
        '
        Me.lblHotKeyStopRecording.AutoSize = True
        Me.lblHotKeyStopRecording.Location = New System.Drawing.Point(17, 86)
        Me.lblHotKeyStopRecording.Name = "lblHotKeyStopRecording"
        Me.lblHotKeyStopRecording.Size = New System.Drawing.Size(81, 13)
        Me.lblHotKeyStopRecording.TabIndex = 135
        Me.lblHotKeyStopRecording.Text = "Stop recording:"
        '
        'lblHotKeyStartRecording
        '
        Me.lblHotKeyStartRecording.AutoSize = True
        Me.lblHotKeyStartRecording.Location = New System.Drawing.Point(17, 26)
        Me.lblHotKeyStartRecording.Name = "lblHotKeyStartRecording"
        Me.lblHotKeyStartRecording.Size = New System.Drawing.Size(83, 13)
        Me.lblHotKeyStartRecording.TabIndex = 136
        Me.lblHotKeyStartRecording.Text = "Start recording:"
        '
        'cmbHotkeyPause
        '
        Me.cmbHotkeyPause.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHotkeyPause.FormattingEnabled = True
        Me.cmbHotkeyPause.Location = New System.Drawing.Point(293, 54)
        Me.cmbHotkeyPause.Name = "cmbHotkeyPause"
        Me.cmbHotkeyPause.Size = New System.Drawing.Size(95, 21)
        Me.cmbHotkeyPause.TabIndex = 156
        '
        'lblHotKeyPauseRecording
        '
        Me.lblHotKeyPauseRecording.AutoSize = True
        Me.lblHotKeyPauseRecording.Location = New System.Drawing.Point(17, 56)
        Me.lblHotKeyPauseRecording.Name = "lblHotKeyPauseRecording"
        Me.lblHotKeyPauseRecording.Size = New System.Drawing.Size(130, 13)
        Me.lblHotKeyPauseRecording.TabIndex = 139
        Me.lblHotKeyPauseRecording.Text = "Pause/Resume recording:"
        '
        'cmbHotkeyStart
        '
        Me.cmbHotkeyStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHotkeyStart.FormattingEnabled = True
        Me.cmbHotkeyStart.Location = New System.Drawing.Point(293, 24)
        Me.cmbHotkeyStart.Name = "cmbHotkeyStart"
        Me.cmbHotkeyStart.Size = New System.Drawing.Size(95, 21)
        Me.cmbHotkeyStart.TabIndex = 155
        '
        'hotkeyStartCtrl
        '
        Me.hotkeyStartCtrl.AutoSize = True
        Me.hotkeyStartCtrl.Location = New System.Drawing.Point(149, 26)
        Me.hotkeyStartCtrl.Name = "hotkeyStartCtrl"
        Me.hotkeyStartCtrl.Size = New System.Drawing.Size(43, 17)
        Me.hotkeyStartCtrl.TabIndex = 140
        Me.hotkeyStartCtrl.Text = "Ctrl"
        Me.hotkeyStartCtrl.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus6
        '
        Me.lblHotkeyPlus6.AutoSize = True
        Me.lblHotkeyPlus6.Location = New System.Drawing.Point(270, 87)
        Me.lblHotkeyPlus6.Name = "lblHotkeyPlus6"
        Me.lblHotkeyPlus6.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus6.TabIndex = 154
        Me.lblHotkeyPlus6.Text = "+"
        '
        'hotkeyStartAlt
        '
        Me.hotkeyStartAlt.AutoSize = True
        Me.hotkeyStartAlt.Location = New System.Drawing.Point(223, 26)
        Me.hotkeyStartAlt.Name = "hotkeyStartAlt"
        Me.hotkeyStartAlt.Size = New System.Drawing.Size(39, 17)
        Me.hotkeyStartAlt.TabIndex = 141
        Me.hotkeyStartAlt.Text = "Alt"
        Me.hotkeyStartAlt.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus5
        '
        Me.lblHotkeyPlus5.AutoSize = True
        Me.lblHotkeyPlus5.Location = New System.Drawing.Point(200, 86)
        Me.lblHotkeyPlus5.Name = "lblHotkeyPlus5"
        Me.lblHotkeyPlus5.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus5.TabIndex = 153
        Me.lblHotkeyPlus5.Text = "+"
        '
        'lblHotkeyPlus1
        '
        Me.lblHotkeyPlus1.AutoSize = True
        Me.lblHotkeyPlus1.Location = New System.Drawing.Point(200, 26)
        Me.lblHotkeyPlus1.Name = "lblHotkeyPlus1"
        Me.lblHotkeyPlus1.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus1.TabIndex = 143
        Me.lblHotkeyPlus1.Text = "+"
        '
        'hotkeyStopAlt
        '
        Me.hotkeyStopAlt.AutoSize = True
        Me.hotkeyStopAlt.Location = New System.Drawing.Point(223, 86)
        Me.hotkeyStopAlt.Name = "hotkeyStopAlt"
        Me.hotkeyStopAlt.Size = New System.Drawing.Size(39, 17)
        Me.hotkeyStopAlt.TabIndex = 151
        Me.hotkeyStopAlt.Text = "Alt"
        Me.hotkeyStopAlt.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus2
        '
        Me.lblHotkeyPlus2.AutoSize = True
        Me.lblHotkeyPlus2.Location = New System.Drawing.Point(270, 27)
        Me.lblHotkeyPlus2.Name = "lblHotkeyPlus2"
        Me.lblHotkeyPlus2.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus2.TabIndex = 144
        Me.lblHotkeyPlus2.Text = "+"
        '
        'hotkeyStopCtrl
        '
        Me.hotkeyStopCtrl.AutoSize = True
        Me.hotkeyStopCtrl.Location = New System.Drawing.Point(149, 86)
        Me.hotkeyStopCtrl.Name = "hotkeyStopCtrl"
        Me.hotkeyStopCtrl.Size = New System.Drawing.Size(43, 17)
        Me.hotkeyStopCtrl.TabIndex = 150
        Me.hotkeyStopCtrl.Text = "Ctrl"
        Me.hotkeyStopCtrl.UseVisualStyleBackColor = True
        '
        'hotkeyPauseCtrl
        '
        Me.hotkeyPauseCtrl.AutoSize = True
        Me.hotkeyPauseCtrl.Location = New System.Drawing.Point(149, 56)
        Me.hotkeyPauseCtrl.Name = "hotkeyPauseCtrl"
        Me.hotkeyPauseCtrl.Size = New System.Drawing.Size(43, 17)
        Me.hotkeyPauseCtrl.TabIndex = 145
        Me.hotkeyPauseCtrl.Text = "Ctrl"
        Me.hotkeyPauseCtrl.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus4
        '
        Me.lblHotkeyPlus4.AutoSize = True
        Me.lblHotkeyPlus4.Location = New System.Drawing.Point(270, 57)
        Me.lblHotkeyPlus4.Name = "lblHotkeyPlus4"
        Me.lblHotkeyPlus4.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus4.TabIndex = 149
        Me.lblHotkeyPlus4.Text = "+"
        '
        'hotkeyPauseAlt
        '
        Me.hotkeyPauseAlt.AutoSize = True
        Me.hotkeyPauseAlt.Location = New System.Drawing.Point(223, 56)
        Me.hotkeyPauseAlt.Name = "hotkeyPauseAlt"
        Me.hotkeyPauseAlt.Size = New System.Drawing.Size(39, 17)
        Me.hotkeyPauseAlt.TabIndex = 146
        Me.hotkeyPauseAlt.Text = "Alt"
        Me.hotkeyPauseAlt.UseVisualStyleBackColor = True
        '
        'lblHotkeyPlus3
        '
        Me.lblHotkeyPlus3.AutoSize = True
        Me.lblHotkeyPlus3.Location = New System.Drawing.Point(200, 56)
        Me.lblHotkeyPlus3.Name = "lblHotkeyPlus3"
        Me.lblHotkeyPlus3.Size = New System.Drawing.Size(15, 13)
        Me.lblHotkeyPlus3.TabIndex = 148
        Me.lblHotkeyPlus3.Text = "+"
        '
        'tabAccounts
        '
        Me.tabAccounts.AutoScroll = True
        Me.tabAccounts.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabAccounts.Controls.Add(Me.accountVimeo)
        Me.tabAccounts.Controls.Add(Me.accountNicovideo)
        Me.tabAccounts.Controls.Add(Me.accountFacebook)
        Me.tabAccounts.Controls.Add(Me.accountFC2)
        Me.tabAccounts.Controls.Add(Me.accountUdemy)
        Me.tabAccounts.Controls.Add(Me.accountLynda)
        Me.tabAccounts.Controls.Add(Me.accountYouTube)
        Me.tabAccounts.Location = New System.Drawing.Point(4, 22)
        Me.tabAccounts.Name = "tabAccounts"
        Me.tabAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAccounts.Size = New System.Drawing.Size(469, 500)
        Me.tabAccounts.TabIndex = 4
        Me.tabAccounts.Text = "Accounts"
        '
        'accountVimeo
        '
        Me.accountVimeo.Location = New System.Drawing.Point(22, 402)
        Me.accountVimeo.Name = "accountVimeo"
        Me.accountVimeo.Password = ""
        Me.accountVimeo.ShowViewPassword = True
        Me.accountVimeo.Size = New System.Drawing.Size(412, 90)
        Me.accountVimeo.TabIndex = 14
        Me.accountVimeo.Title = "Vimeo"
        Me.accountVimeo.UserName = ""
        Me.accountVimeo.Viewpassword = ""
        '
        'accountNicovideo
        '
        Me.accountNicovideo.Location = New System.Drawing.Point(22, 336)
        Me.accountNicovideo.Name = "accountNicovideo"
        Me.accountNicovideo.Password = ""
        Me.accountNicovideo.ShowViewPassword = False
        Me.accountNicovideo.Size = New System.Drawing.Size(412, 65)
        Me.accountNicovideo.TabIndex = 13
        Me.accountNicovideo.Title = "Nicovideo"
        Me.accountNicovideo.UserName = ""
        Me.accountNicovideo.Viewpassword = ""
        '
        'accountFacebook
        '
        Me.accountFacebook.Location = New System.Drawing.Point(22, 270)
        Me.accountFacebook.Name = "accountFacebook"
        Me.accountFacebook.Password = ""
        Me.accountFacebook.ShowViewPassword = False
        Me.accountFacebook.Size = New System.Drawing.Size(412, 65)
        Me.accountFacebook.TabIndex = 12
        Me.accountFacebook.Title = "Facebook"
        Me.accountFacebook.UserName = ""
        Me.accountFacebook.Viewpassword = ""
        '
        'accountFC2
        '
        Me.accountFC2.Location = New System.Drawing.Point(22, 204)
        Me.accountFC2.Name = "accountFC2"
        Me.accountFC2.Password = ""
        Me.accountFC2.ShowViewPassword = False
        Me.accountFC2.Size = New System.Drawing.Size(412, 65)
        Me.accountFC2.TabIndex = 11
        Me.accountFC2.Title = "FC2"
        Me.accountFC2.UserName = ""
        Me.accountFC2.Viewpassword = ""
        '
        'accountUdemy
        '
        Me.accountUdemy.Location = New System.Drawing.Point(22, 138)
        Me.accountUdemy.Name = "accountUdemy"
        Me.accountUdemy.Password = ""
        Me.accountUdemy.ShowViewPassword = False
        Me.accountUdemy.Size = New System.Drawing.Size(412, 65)
        Me.accountUdemy.TabIndex = 10
        Me.accountUdemy.Title = "Udemy"
        Me.accountUdemy.UserName = ""
        Me.accountUdemy.Viewpassword = ""
        '
        'accountLynda
        '
        Me.accountLynda.Location = New System.Drawing.Point(22, 72)
        Me.accountLynda.Name = "accountLynda"
        Me.accountLynda.Password = ""
        Me.accountLynda.ShowViewPassword = False
        Me.accountLynda.Size = New System.Drawing.Size(412, 65)
        Me.accountLynda.TabIndex = 9
        Me.accountLynda.Title = "Lynda"
        Me.accountLynda.UserName = ""
        Me.accountLynda.Viewpassword = ""
        '
        'accountYouTube
        '
        Me.accountYouTube.Location = New System.Drawing.Point(22, 6)
        Me.accountYouTube.Name = "accountYouTube"
        Me.accountYouTube.Password = ""
        Me.accountYouTube.ShowViewPassword = False
        Me.accountYouTube.Size = New System.Drawing.Size(412, 65)
        Me.accountYouTube.TabIndex = 8
        Me.accountYouTube.Title = "YouTube"
        Me.accountYouTube.UserName = ""
        Me.accountYouTube.Viewpassword = ""
        '
        'TabPageAdvanced
        '
        Me.TabPageAdvanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.TabPageAdvanced.Controls.Add(Me.GroupBoxAudioRepeater)
        Me.TabPageAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAdvanced.Name = "TabPageAdvanced"
        Me.TabPageAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAdvanced.Size = New System.Drawing.Size(469, 500)
        Me.TabPageAdvanced.TabIndex = 2
        Me.TabPageAdvanced.Text = "Advanced"
        '
        'GroupBoxAudioRepeater
        '
        Me.GroupBoxAudioRepeater.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAudioRepeater.Controls.Add(Me.rtbAudioRepeater_Tips)
        Me.GroupBoxAudioRepeater.Controls.Add(Me.nudAudioRepeater_TotalBuffer)
        Me.GroupBoxAudioRepeater.Controls.Add(Me.lblAudioRepeater_TotalBuffer)
        Me.GroupBoxAudioRepeater.Controls.Add(Me.lblAudioRepeater_Priority)
        Me.GroupBoxAudioRepeater.Controls.Add(Me.cbAudioRepeater_Priority)
        Me.GroupBoxAudioRepeater.Location = New System.Drawing.Point(7, 11)
        Me.GroupBoxAudioRepeater.Name = "GroupBoxAudioRepeater"
        Me.GroupBoxAudioRepeater.Size = New System.Drawing.Size(449, 402)
        Me.GroupBoxAudioRepeater.TabIndex = 4
        Me.GroupBoxAudioRepeater.TabStop = False
        Me.GroupBoxAudioRepeater.Text = "Audio Repeater(For recording screen)"
        '
        'rtbAudioRepeater_Tips
        '
        Me.rtbAudioRepeater_Tips.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbAudioRepeater_Tips.AutoEllipsis = True
        Me.rtbAudioRepeater_Tips.Location = New System.Drawing.Point(10, 71)
        Me.rtbAudioRepeater_Tips.Name = "rtbAudioRepeater_Tips"
        Me.rtbAudioRepeater_Tips.Size = New System.Drawing.Size(430, 316)
        Me.rtbAudioRepeater_Tips.TabIndex = 15
        '
        'nudAudioRepeater_TotalBuffer
        '
        Me.nudAudioRepeater_TotalBuffer.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAudioRepeater_TotalBuffer.Location = New System.Drawing.Point(91, 33)
        Me.nudAudioRepeater_TotalBuffer.Maximum = New Decimal(New Integer() {8000, 0, 0, 0})
        Me.nudAudioRepeater_TotalBuffer.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudAudioRepeater_TotalBuffer.Name = "nudAudioRepeater_TotalBuffer"
        Me.nudAudioRepeater_TotalBuffer.Size = New System.Drawing.Size(67, 20)
        Me.nudAudioRepeater_TotalBuffer.TabIndex = 13
        Me.nudAudioRepeater_TotalBuffer.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'lblAudioRepeater_TotalBuffer
        '
        Me.lblAudioRepeater_TotalBuffer.AutoSize = True
        Me.lblAudioRepeater_TotalBuffer.Location = New System.Drawing.Point(16, 35)
        Me.lblAudioRepeater_TotalBuffer.Name = "lblAudioRepeater_TotalBuffer"
        Me.lblAudioRepeater_TotalBuffer.Size = New System.Drawing.Size(41, 13)
        Me.lblAudioRepeater_TotalBuffer.TabIndex = 1
        Me.lblAudioRepeater_TotalBuffer.Text = "Buffer:"
        '
        'lblAudioRepeater_Priority
        '
        Me.lblAudioRepeater_Priority.AutoSize = True
        Me.lblAudioRepeater_Priority.Location = New System.Drawing.Point(197, 35)
        Me.lblAudioRepeater_Priority.Name = "lblAudioRepeater_Priority"
        Me.lblAudioRepeater_Priority.Size = New System.Drawing.Size(45, 13)
        Me.lblAudioRepeater_Priority.TabIndex = 5
        Me.lblAudioRepeater_Priority.Text = "Priority:"
        '
        'cbAudioRepeater_Priority
        '
        Me.cbAudioRepeater_Priority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAudioRepeater_Priority.FormattingEnabled = True
        Me.cbAudioRepeater_Priority.Items.AddRange(New Object() {"Normal", "High", "Realtime"})
        Me.cbAudioRepeater_Priority.Location = New System.Drawing.Point(261, 32)
        Me.cbAudioRepeater_Priority.Name = "cbAudioRepeater_Priority"
        Me.cbAudioRepeater_Priority.Size = New System.Drawing.Size(93, 21)
        Me.cbAudioRepeater_Priority.TabIndex = 11
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 8000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'PanelBG
        '
        Me.PanelBG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBG.Controls.Add(Me.TabControl1)
        Me.PanelBG.Location = New System.Drawing.Point(17, 38)
        Me.PanelBG.Name = "PanelBG"
        Me.PanelBG.Size = New System.Drawing.Size(477, 526)
        Me.PanelBG.TabIndex = 129
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(10, 34)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(492, 536)
        Me.CommMain1.TabIndex = 128
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(345, 577)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 125
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(426, 577)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 124
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Commform1
        '
        Me.Commform1.CanClose = True
        Me.Commform1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Commform1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Commform1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.Commform1.Form = Me
        Me.Commform1.formDisposed = False
        Me.Commform1.Location = New System.Drawing.Point(0, 0)
        Me.Commform1.Name = "Commform1"
        Me.Commform1.ShowHelpButton = False
        Me.Commform1.ShowMaxButton = False
        Me.Commform1.ShowMinButton = False
        Me.Commform1.ShowResizeButton = True
        Me.Commform1.Size = New System.Drawing.Size(510, 610)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Options"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(510, 610)
        Me.Controls.Add(Me.PanelBG)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(510, 580)
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.GroupBoxDownload.ResumeLayout(False)
        Me.GroupBoxDownload.PerformLayout()
        CType(Me.nudMaxDownloads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConvert.ResumeLayout(False)
        Me.GroupBoxConvert.PerformLayout()
        Me.GroupBoxRecording.ResumeLayout(False)
        Me.GroupBoxRecording.PerformLayout()
        CType(Me.NumericUpDown_RecordSizeKB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_RecordDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TabPageScreenRecording.ResumeLayout(False)
        Me.TabPageScreenRecording.PerformLayout()
        Me.gRecordingAudioSource.ResumeLayout(False)
        Me.gRecordingAudioSource.PerformLayout()
        Me.GroupBoxForScreen.ResumeLayout(False)
        Me.GroupBoxForScreen.PerformLayout()
        Me.GroupBoxOutputVideoFormat.ResumeLayout(False)
        Me.GroupBoxOutputVideoFormat.PerformLayout()
        Me.GroupBoxOutputAudioFormat.ResumeLayout(False)
        Me.GroupBoxOutputAudioFormat.PerformLayout()
        Me.GroupBoxForAudio.ResumeLayout(False)
        Me.GroupBoxForAudio.PerformLayout()
        CType(Me.nudFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSplit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageHotkey.ResumeLayout(False)
        Me.TabPageHotkey.PerformLayout()
        Me.gHotkey.ResumeLayout(False)
        Me.gHotkey.PerformLayout()
        Me.gHotkeyScreenRecording.ResumeLayout(False)
        Me.gHotkeyScreenRecording.PerformLayout()
        Me.tabAccounts.ResumeLayout(False)
        Me.TabPageAdvanced.ResumeLayout(False)
        Me.GroupBoxAudioRepeater.ResumeLayout(False)
        Me.GroupBoxAudioRepeater.PerformLayout()
        CType(Me.nudAudioRepeater_TotalBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBG.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
