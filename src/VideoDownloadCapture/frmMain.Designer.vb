Imports StreamingVideoRecorder
Namespace Global.VideoDownloadCapture
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.timerReg = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.menuTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuTrayStartRecording = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTrayStopRecording = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuTrayOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTrayAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTrayExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClose = New System.Windows.Forms.PictureBox()
        Me.btnMin = New System.Windows.Forms.PictureBox()
        Me.menuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDownloadAddBatchURLs = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConvertAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AudioEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedVideoRecorderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToITunesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterLicenseCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SuggestNewVideositeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSetting = New System.Windows.Forms.PictureBox()
        Me.picReg = New System.Windows.Forms.PictureBox()
        Me.btnOptions = New System.Windows.Forms.LinkLabel()
        Me.btnReg = New System.Windows.Forms.LinkLabel()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.btn_tabRecord = New VideoDownloadCapture.UC_TabButton()
        Me.PanelTop_Main = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PanelTop_Top = New System.Windows.Forms.Panel()
        Me.lblAppName = New System.Windows.Forms.Label()
        Me.picAppLogo = New System.Windows.Forms.PictureBox()
        Me.btnMax = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelContainer = New System.Windows.Forms.Panel()
        Me.tabDownload = New StreamingVideoRecorder.ctl_VideoDownload()
        Me.tabRecord = New VideoDownloadCapture.ctl_ScreenRecord()
        Me.tabConvert = New StreamingVideoRecorder.ctl_VideoConvert()
        Me.btnResize = New System.Windows.Forms.PictureBox()
        Me.picBottom = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pBorderRight = New System.Windows.Forms.PictureBox()
        Me.pBorderLeft = New System.Windows.Forms.PictureBox()
        Me.timerOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.btn_tabConvert = New VideoDownloadCapture.UC_TabButton()
        Me.btn_tabDownload = New VideoDownloadCapture.UC_TabButton()
        Me.menuTray.SuspendLayout()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuMain.SuspendLayout()
        CType(Me.picSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        Me.PanelTop_Main.SuspendLayout()
        Me.PanelTop_Top.SuspendLayout()
        CType(Me.picAppLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContainer.SuspendLayout()
        CType(Me.btnResize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.pBorderRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBorderLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timerReg
        '
        Me.timerReg.Interval = 1000
        '
        'NotifyIcon
        '
        Me.NotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon.BalloonTipTitle = "Video Download Capture"
        Me.NotifyIcon.ContextMenuStrip = Me.menuTray
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Video Download Capture"
        Me.NotifyIcon.Visible = True
        '
        'menuTray
        '
        Me.menuTray.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.menuTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuTrayStartRecording, Me.menuTrayStopRecording, Me.ToolStripMenuItem1, Me.menuTrayOptions, Me.menuTrayAbout, Me.menuTrayExit})
        Me.menuTray.Name = "ContextMenuStrip_Tray"
        Me.menuTray.Size = New System.Drawing.Size(150, 120)
        '
        'menuTrayStartRecording
        '
        Me.menuTrayStartRecording.Image = My.Resources.Resources.recording_start
        Me.menuTrayStartRecording.Name = "menuTrayStartRecording"
        Me.menuTrayStartRecording.Size = New System.Drawing.Size(149, 22)
        Me.menuTrayStartRecording.Text = "Start Recording"
        '
        'menuTrayStopRecording
        '
        Me.menuTrayStopRecording.Enabled = False
        Me.menuTrayStopRecording.Image = My.Resources.Resources.recording_stop
        Me.menuTrayStopRecording.Name = "menuTrayStopRecording"
        Me.menuTrayStopRecording.Size = New System.Drawing.Size(149, 22)
        Me.menuTrayStopRecording.Text = "Stop Recording"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 6)
        Me.ToolStripMenuItem1.Visible = False
        '
        'menuTrayOptions
        '
        Me.menuTrayOptions.Name = "menuTrayOptions"
        Me.menuTrayOptions.Size = New System.Drawing.Size(149, 22)
        Me.menuTrayOptions.Text = "Options..."
        '
        'menuTrayAbout
        '
        Me.menuTrayAbout.Image = My.Resources.Resources.video_info_time
        Me.menuTrayAbout.Name = "menuTrayAbout"
        Me.menuTrayAbout.Size = New System.Drawing.Size(149, 22)
        Me.menuTrayAbout.Text = "About..."
        '
        'menuTrayExit
        '
        Me.menuTrayExit.Image = My.Resources.Resources.ExitApplication
        Me.menuTrayExit.Name = "menuTrayExit"
        Me.menuTrayExit.Size = New System.Drawing.Size(149, 22)
        Me.menuTrayExit.Text = "Exit"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.Image = My.Resources.Resources.close1
        Me.btnClose.Location = New System.Drawing.Point(871, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(17, 13)
        Me.btnClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnClose.TabIndex = 7
        Me.btnClose.TabStop = False
        '
        'btnMin
        '
        Me.btnMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMin.BackColor = System.Drawing.Color.White
        Me.btnMin.BackgroundImage = CType(resources.GetObject("btnMin.BackgroundImage"), System.Drawing.Image)
        Me.btnMin.Image = My.Resources.Resources.min1
        Me.btnMin.Location = New System.Drawing.Point(829, 7)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(17, 13)
        Me.btnMin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnMin.TabIndex = 6
        Me.btnMin.TabStop = False
        '
        'menuMain
        '
        Me.menuMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.menuMain.BackColor = System.Drawing.Color.Transparent
        Me.menuMain.Dock = System.Windows.Forms.DockStyle.None
        Me.menuMain.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.menuMain.GripMargin = New System.Windows.Forms.Padding(2)
        Me.menuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.ShareToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.menuMain.Location = New System.Drawing.Point(561, 1)
        Me.menuMain.Name = "menuMain"
        Me.menuMain.Padding = New System.Windows.Forms.Padding(0)
        Me.menuMain.Size = New System.Drawing.Size(234, 24)
        Me.menuMain.TabIndex = 5
        Me.menuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuDownloadAddBatchURLs, Me.menuConvertAddFiles, Me.menuFileSeparator, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'menuDownloadAddBatchURLs
        '
        Me.menuDownloadAddBatchURLs.Image = My.Resources.Resources.batchList
        Me.menuDownloadAddBatchURLs.Name = "menuDownloadAddBatchURLs"
        Me.menuDownloadAddBatchURLs.Size = New System.Drawing.Size(162, 22)
        Me.menuDownloadAddBatchURLs.Text = "Add batch URLs..."
        '
        'menuConvertAddFiles
        '
        Me.menuConvertAddFiles.Image = My.Resources.Resources.menu_add_videos
        Me.menuConvertAddFiles.Name = "menuConvertAddFiles"
        Me.menuConvertAddFiles.Size = New System.Drawing.Size(162, 22)
        Me.menuConvertAddFiles.Text = "Add files..."
        Me.menuConvertAddFiles.Visible = False
        '
        'menuFileSeparator
        '
        Me.menuFileSeparator.Name = "menuFileSeparator"
        Me.menuFileSeparator.Size = New System.Drawing.Size(159, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.ExitApplication
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AudioEditorToolStripMenuItem, Me.AdvancedVideoRecorderToolStripMenuItem, Me.AddToITunesToolStripMenuItem, Me.ToolStripMenuItem2, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'AudioEditorToolStripMenuItem
        '
        Me.AudioEditorToolStripMenuItem.Image = My.Resources.Resources.recording_edit
        Me.AudioEditorToolStripMenuItem.Name = "AudioEditorToolStripMenuItem"
        Me.AudioEditorToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.AudioEditorToolStripMenuItem.Text = "Audio Editor..."
        '
        'AdvancedVideoRecorderToolStripMenuItem
        '
        Me.AdvancedVideoRecorderToolStripMenuItem.Image = My.Resources.Resources.advanced_video_recorder
        Me.AdvancedVideoRecorderToolStripMenuItem.Name = "AdvancedVideoRecorderToolStripMenuItem"
        Me.AdvancedVideoRecorderToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.AdvancedVideoRecorderToolStripMenuItem.Text = "Advanced Video Recorder (Support RTMP )..."
        '
        'AddToITunesToolStripMenuItem
        '
        Me.AddToITunesToolStripMenuItem.Image = My.Resources.Resources.iTunes_16
        Me.AddToITunesToolStripMenuItem.Name = "AddToITunesToolStripMenuItem"
        Me.AddToITunesToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.AddToITunesToolStripMenuItem.Text = "Add to iTunes..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(289, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = My.Resources.Resources.settings
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(292, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(66, 24)
        Me.LanguageToolStripMenuItem.Text = "&Language"
        '
        'ShareToolStripMenuItem
        '
        Me.ShareToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ShareToolStripMenuItem.Name = "ShareToolStripMenuItem"
        Me.ShareToolStripMenuItem.Size = New System.Drawing.Size(47, 24)
        Me.ShareToolStripMenuItem.Text = "Share"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterLicenseCodeToolStripMenuItem, Me.ToolStripSeparator1, Me.SuggestNewVideositeToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.SupportToolStripMenuItem, Me.ForumToolStripMenuItem, Me.ToolStripMenuItem3, Me.ShowLogToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(61, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 24)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'EnterLicenseCodeToolStripMenuItem
        '
        Me.EnterLicenseCodeToolStripMenuItem.Image = My.Resources.Resources.register
        Me.EnterLicenseCodeToolStripMenuItem.Name = "EnterLicenseCodeToolStripMenuItem"
        Me.EnterLicenseCodeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.EnterLicenseCodeToolStripMenuItem.Text = "Enter License Code..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'SuggestNewVideositeToolStripMenuItem
        '
        Me.SuggestNewVideositeToolStripMenuItem.Name = "SuggestNewVideositeToolStripMenuItem"
        Me.SuggestNewVideositeToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SuggestNewVideositeToolStripMenuItem.Text = "Suggest new videosite"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Image = My.Resources.Resources.check_for_updates
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UpdateToolStripMenuItem.Text = "Check for updates"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Image = My.Resources.Resources.support
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SupportToolStripMenuItem.Text = "Support"
        '
        'ForumToolStripMenuItem
        '
        Me.ForumToolStripMenuItem.Image = My.Resources.Resources.forum
        Me.ForumToolStripMenuItem.Name = "ForumToolStripMenuItem"
        Me.ForumToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ForumToolStripMenuItem.Text = "Forum"
        Me.ForumToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        '
        'ShowLogToolStripMenuItem
        '
        Me.ShowLogToolStripMenuItem.Name = "ShowLogToolStripMenuItem"
        Me.ShowLogToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ShowLogToolStripMenuItem.Text = "Show log..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.video_info_time
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'picSetting
        '
        Me.picSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSetting.BackColor = System.Drawing.Color.Transparent
        Me.picSetting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSetting.Image = My.Resources.Resources.btn_settings
        Me.picSetting.Location = New System.Drawing.Point(736, 17)
        Me.picSetting.Name = "picSetting"
        Me.picSetting.Size = New System.Drawing.Size(20, 20)
        Me.picSetting.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSetting.TabIndex = 24
        Me.picSetting.TabStop = False
        '
        'picReg
        '
        Me.picReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picReg.BackColor = System.Drawing.Color.Transparent
        Me.picReg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picReg.Image = My.Resources.Resources.btn_reg
        Me.picReg.Location = New System.Drawing.Point(816, 17)
        Me.picReg.Name = "picReg"
        Me.picReg.Size = New System.Drawing.Size(20, 20)
        Me.picReg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picReg.TabIndex = 23
        Me.picReg.TabStop = False
        '
        'btnOptions
        '
        Me.btnOptions.ActiveLinkColor = System.Drawing.Color.White
        Me.btnOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOptions.AutoEllipsis = True
        Me.btnOptions.AutoSize = True
        Me.btnOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnOptions.ForeColor = System.Drawing.Color.White
        Me.btnOptions.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.btnOptions.LinkColor = System.Drawing.Color.White
        Me.btnOptions.Location = New System.Drawing.Point(758, 20)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(50, 13)
        Me.btnOptions.TabIndex = 21
        Me.btnOptions.TabStop = True
        Me.btnOptions.Text = "Options"
        '
        'btnReg
        '
        Me.btnReg.ActiveLinkColor = System.Drawing.Color.White
        Me.btnReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReg.AutoEllipsis = True
        Me.btnReg.AutoSize = True
        Me.btnReg.BackColor = System.Drawing.Color.Transparent
        Me.btnReg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnReg.ForeColor = System.Drawing.Color.White
        Me.btnReg.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.btnReg.LinkColor = System.Drawing.Color.White
        Me.btnReg.Location = New System.Drawing.Point(839, 20)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(55, 13)
        Me.btnReg.TabIndex = 22
        Me.btnReg.TabStop = True
        Me.btnReg.Text = "Register"
        '
        'PanelTop
        '
        Me.PanelTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelTop.Controls.Add(Me.btn_tabRecord)
        Me.PanelTop.Controls.Add(Me.PanelTop_Main)
        Me.PanelTop.Controls.Add(Me.btnClose)
        Me.PanelTop.Controls.Add(Me.PanelTop_Top)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(900, 89)
        Me.PanelTop.TabIndex = 61
        '
        'btn_tabRecord
        '
        Me.btn_tabRecord.BackColor = System.Drawing.Color.Transparent
        Me.btn_tabRecord.BackgroundImage = CType(resources.GetObject("btn_tabRecord.BackgroundImage"), System.Drawing.Image)
        Me.btn_tabRecord.Checked = False
        Me.btn_tabRecord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tabRecord.Location = New System.Drawing.Point(361, 42)
        Me.btn_tabRecord.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_tabRecord.Name = "btn_tabRecord"
        Me.btn_tabRecord.Size = New System.Drawing.Size(148, 36)
        Me.btn_tabRecord.TabIndex = 63
        Me.btn_tabRecord.Title = "Record Screen"
        '
        'PanelTop_Main
        '
        Me.PanelTop_Main.BackgroundImage = My.Resources.Resources.bg_top_main
        Me.PanelTop_Main.Controls.Add(Me.btnReg)
        Me.PanelTop_Main.Controls.Add(Me.Panel7)
        Me.PanelTop_Main.Controls.Add(Me.picReg)
        Me.PanelTop_Main.Controls.Add(Me.btnOptions)
        Me.PanelTop_Main.Controls.Add(Me.Panel6)
        Me.PanelTop_Main.Controls.Add(Me.picSetting)
        Me.PanelTop_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop_Main.Location = New System.Drawing.Point(0, 25)
        Me.PanelTop_Main.Name = "PanelTop_Main"
        Me.PanelTop_Main.Size = New System.Drawing.Size(900, 64)
        Me.PanelTop_Main.TabIndex = 68
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 64)
        Me.Panel7.TabIndex = 3
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(899, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 64)
        Me.Panel6.TabIndex = 2
        '
        'PanelTop_Top
        '
        Me.PanelTop_Top.BackgroundImage = My.Resources.Resources.bg_top_top
        Me.PanelTop_Top.Controls.Add(Me.lblAppName)
        Me.PanelTop_Top.Controls.Add(Me.picAppLogo)
        Me.PanelTop_Top.Controls.Add(Me.btnMax)
        Me.PanelTop_Top.Controls.Add(Me.Panel4)
        Me.PanelTop_Top.Controls.Add(Me.btnMin)
        Me.PanelTop_Top.Controls.Add(Me.Panel3)
        Me.PanelTop_Top.Controls.Add(Me.menuMain)
        Me.PanelTop_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop_Top.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop_Top.Name = "PanelTop_Top"
        Me.PanelTop_Top.Size = New System.Drawing.Size(900, 25)
        Me.PanelTop_Top.TabIndex = 65
        '
        'lblAppName
        '
        Me.lblAppName.AutoSize = True
        Me.lblAppName.BackColor = System.Drawing.Color.Transparent
        Me.lblAppName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblAppName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.lblAppName.Location = New System.Drawing.Point(28, 4)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(180, 17)
        Me.lblAppName.TabIndex = 70
        Me.lblAppName.Text = "Video Download Capture"
        '
        'picAppLogo
        '
        Me.picAppLogo.BackColor = System.Drawing.Color.Transparent
        Me.picAppLogo.Image = My.Resources.Resources.logo_png_svr
        Me.picAppLogo.Location = New System.Drawing.Point(3, 2)
        Me.picAppLogo.Name = "picAppLogo"
        Me.picAppLogo.Size = New System.Drawing.Size(20, 20)
        Me.picAppLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAppLogo.TabIndex = 65
        Me.picAppLogo.TabStop = False
        '
        'btnMax
        '
        Me.btnMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMax.BackColor = System.Drawing.Color.White
        Me.btnMax.BackgroundImage = CType(resources.GetObject("btnMax.BackgroundImage"), System.Drawing.Image)
        Me.btnMax.Image = My.Resources.Resources.max1
        Me.btnMax.Location = New System.Drawing.Point(850, 7)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(17, 13)
        Me.btnMax.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnMax.TabIndex = 69
        Me.btnMax.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(899, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 25)
        Me.Panel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 25)
        Me.Panel3.TabIndex = 0
        '
        'PanelContainer
        '
        Me.PanelContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelContainer.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PanelContainer.Controls.Add(Me.tabDownload)
        Me.PanelContainer.Controls.Add(Me.tabRecord)
        Me.PanelContainer.Controls.Add(Me.tabConvert)
        Me.PanelContainer.Location = New System.Drawing.Point(14, 90)
        Me.PanelContainer.Name = "PanelContainer"
        Me.PanelContainer.Size = New System.Drawing.Size(872, 509)
        Me.PanelContainer.TabIndex = 62
        '
        'tabDownload
        '
        Me.tabDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabDownload.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDownload.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabDownload.isCapturing = False
        Me.tabDownload.isDownloading = False
        Me.tabDownload.isFiddlerMonitorHTTPS = False
        Me.tabDownload.Location = New System.Drawing.Point(0, 0)
        Me.tabDownload.Name = "tabDownload"
        Me.tabDownload.Size = New System.Drawing.Size(872, 509)
        Me.tabDownload.TabIndex = 0
        '
        'tabRecord
        '
        Me.tabRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabRecord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabRecord.isRestartedBySilience = False
        Me.tabRecord.Location = New System.Drawing.Point(0, 0)
        Me.tabRecord.Name = "tabRecord"
        Me.tabRecord.PlayingStatus = StreamingVideoRecorder.PlayerStatus.Stopped
        Me.tabRecord.RecStatus = StreamingVideoRecorder.RecordingStatus.Stopped
        Me.tabRecord.Size = New System.Drawing.Size(872, 509)
        Me.tabRecord.TabIndex = 2
        '
        'tabConvert
        '
        Me.tabConvert.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.tabConvert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabConvert.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.tabConvert.isConverting = False
        Me.tabConvert.Location = New System.Drawing.Point(0, 0)
        Me.tabConvert.Name = "tabConvert"
        Me.tabConvert.PlayingListViewItem = Nothing
        Me.tabConvert.PlayingStatus = StreamingVideoRecorder.PlayerStatus.Stopped
        Me.tabConvert.Size = New System.Drawing.Size(872, 509)
        Me.tabConvert.TabIndex = 1
        '
        'btnResize
        '
        Me.btnResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResize.BackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.btnResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.btnResize.Image = My.Resources.Resources.resize
        Me.btnResize.Location = New System.Drawing.Point(4, 6)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(8, 8)
        Me.btnResize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnResize.TabIndex = 129
        Me.btnResize.TabStop = False
        '
        'picBottom
        '
        Me.picBottom.BackgroundImage = My.Resources.Resources.bg_bottom
        Me.picBottom.Controls.Add(Me.Panel1)
        Me.picBottom.Controls.Add(Me.Panel2)
        Me.picBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.picBottom.Location = New System.Drawing.Point(0, 604)
        Me.picBottom.Name = "picBottom"
        Me.picBottom.Size = New System.Drawing.Size(900, 16)
        Me.picBottom.TabIndex = 130
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bg_bottom_left
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(14, 16)
        Me.Panel1.TabIndex = 130
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bg_bottom_right
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.btnResize)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(886, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(14, 16)
        Me.Panel2.TabIndex = 131
        '
        'pBorderRight
        '
        Me.pBorderRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pBorderRight.Image = My.Resources.Resources.bg_right
        Me.pBorderRight.Location = New System.Drawing.Point(886, 89)
        Me.pBorderRight.Name = "pBorderRight"
        Me.pBorderRight.Size = New System.Drawing.Size(14, 515)
        Me.pBorderRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pBorderRight.TabIndex = 131
        Me.pBorderRight.TabStop = False
        '
        'pBorderLeft
        '
        Me.pBorderLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pBorderLeft.Image = My.Resources.Resources.bg_left
        Me.pBorderLeft.Location = New System.Drawing.Point(0, 89)
        Me.pBorderLeft.Name = "pBorderLeft"
        Me.pBorderLeft.Size = New System.Drawing.Size(14, 515)
        Me.pBorderLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pBorderLeft.TabIndex = 132
        Me.pBorderLeft.TabStop = False
        '
        'timerOpacity
        '
        Me.timerOpacity.Interval = 1
        '
        'btn_tabConvert
        '
        Me.btn_tabConvert.BackColor = System.Drawing.Color.Transparent
        Me.btn_tabConvert.BackgroundImage = CType(resources.GetObject("btn_tabConvert.BackgroundImage"), System.Drawing.Image)
        Me.btn_tabConvert.Checked = False
        Me.btn_tabConvert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tabConvert.Location = New System.Drawing.Point(213, 42)
        Me.btn_tabConvert.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_tabConvert.Name = "btn_tabConvert"
        Me.btn_tabConvert.Size = New System.Drawing.Size(140, 36)
        Me.btn_tabConvert.TabIndex = 20
        Me.btn_tabConvert.Title = "Convert"
        '
        'btn_tabDownload
        '
        Me.btn_tabDownload.BackColor = System.Drawing.Color.Transparent
        Me.btn_tabDownload.BackgroundImage = CType(resources.GetObject("btn_tabDownload.BackgroundImage"), System.Drawing.Image)
        Me.btn_tabDownload.Checked = True
        Me.btn_tabDownload.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tabDownload.Location = New System.Drawing.Point(65, 42)
        Me.btn_tabDownload.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_tabDownload.Name = "btn_tabDownload"
        Me.btn_tabDownload.Size = New System.Drawing.Size(140, 36)
        Me.btn_tabDownload.TabIndex = 19
        Me.btn_tabDownload.Title = "Download"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Controls.Add(Me.btn_tabConvert)
        Me.Controls.Add(Me.btn_tabDownload)
        Me.Controls.Add(Me.pBorderLeft)
        Me.Controls.Add(Me.pBorderRight)
        Me.Controls.Add(Me.picBottom)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.PanelContainer)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuMain
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 620)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        Me.menuTray.ResumeLayout(False)
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuMain.ResumeLayout(False)
        Me.menuMain.PerformLayout()
        CType(Me.picSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.PanelTop_Main.ResumeLayout(False)
        Me.PanelTop_Main.PerformLayout()
        Me.PanelTop_Top.ResumeLayout(False)
        Me.PanelTop_Top.PerformLayout()
        CType(Me.picAppLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContainer.ResumeLayout(False)
        CType(Me.btnResize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pBorderRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBorderLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents btnMin As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.PictureBox
    Friend WithEvents timerReg As System.Windows.Forms.Timer
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterLicenseCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents menuTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuTrayExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTrayAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents menuTrayOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_tabDownload As VideoDownloadCapture.UC_TabButton
    Friend WithEvents btn_tabConvert As VideoDownloadCapture.UC_TabButton
    Friend WithEvents picSetting As System.Windows.Forms.PictureBox
    Friend WithEvents picReg As System.Windows.Forms.PictureBox
    Friend WithEvents btnOptions As System.Windows.Forms.LinkLabel
    Friend WithEvents btnReg As System.Windows.Forms.LinkLabel
    Friend WithEvents SuggestNewVideositeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents menuTrayStartRecording As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTrayStopRecording As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelContainer As System.Windows.Forms.Panel
    Friend WithEvents tabDownload As StreamingVideoRecorder.ctl_VideoDownload
    Friend WithEvents tabConvert As StreamingVideoRecorder.ctl_VideoConvert
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_tabRecord As VideoDownloadCapture.UC_TabButton
    Friend WithEvents tabRecord As ctl_ScreenRecord
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AudioEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedVideoRecorderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToITunesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnResize As System.Windows.Forms.PictureBox
    Friend WithEvents picBottom As System.Windows.Forms.Panel
    Friend WithEvents pBorderRight As System.Windows.Forms.PictureBox
    Friend WithEvents pBorderLeft As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelTop_Top As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PanelTop_Main As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnMax As System.Windows.Forms.PictureBox
    Friend WithEvents timerOpacity As System.Windows.Forms.Timer
    Friend WithEvents ShowLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picAppLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents ShareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDownloadAddBatchURLs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuConvertAddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForumToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
