Partial Class ctl_VideoDownload
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctl_VideoDownload))
        Me.imageListDownload = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsDownload = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuITunes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuAddToMobile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuShowlog = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFileInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToDownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreviewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.toolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.llAdvancedRecorder = New System.Windows.Forms.LinkLabel()
        Me.cmbRecommendVideoChannel = New System.Windows.Forms.ComboBox()
        Me.btnSearch = New System.Windows.Forms.PictureBox()
        Me.Panel_ShowSearchResult = New System.Windows.Forms.FlowLayoutPanel()
        Me.llRecordOnOff = New System.Windows.Forms.LinkLabel()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.btnPasteUrl = New System.Windows.Forms.PictureBox()
        Me.btnDownloadFormartSelect = New System.Windows.Forms.PictureBox()
        Me.btnCollapseExpandSearch = New System.Windows.Forms.PictureBox()
        Me.btnPlay = New StreamingVideoRecorder.UC_Button()
        Me.picRecordingStatus = New System.Windows.Forms.PictureBox()
        Me.lvDownload = New StreamingVideoRecorder.MyListView()
        Me.btnOpenFolder = New StreamingVideoRecorder.UC_Button()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PanelURL = New StreamingVideoRecorder.ctl_panel_textbox()
        Me.websiteSource = New StreamingVideoRecorder.mySource()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.btnAddToDownload = New StreamingVideoRecorder.UC_Button()
        Me.btnAddBatchURLs = New StreamingVideoRecorder.UC_Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PanelSearchKeyWords = New StreamingVideoRecorder.ctl_panel_textbox()
        Me.ctlSearchDuration = New StreamingVideoRecorder.ctl_search_duration()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.picLoading = New System.Windows.Forms.PictureBox()
        Me.CommMainSearch = New StreamingVideoRecorder.commMain()
        Me.ctlLatestNews = New StreamingVideoRecorder.ctl_get_latest_news()
        Me.timerAutoSaveDownloadTask = New System.Windows.Forms.Timer(Me.components)
        Me.picSearchLoading = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmsDownload.SuspendLayout()
        Me.cmsSearch.SuspendLayout()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        CType(Me.btnPasteUrl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDownloadFormartSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCollapseExpandSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRecordingStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelURL.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSearchKeyWords.SuspendLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearchLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imageListDownload
        '
        Me.imageListDownload.Images.AddRange(New System.Drawing.Image() {My.Resources.Resources.Download_Requesting, My.Resources.Resources.download_downloading, My.Resources.Resources.download_complete, My.Resources.Resources.download_pause, My.Resources.Resources.dowload_error, My.Resources.Resources.download_wait, My.Resources.Resources.convert_converting})
        Me.imageListDownload.TransparentColor = System.Drawing.Color.Transparent
        Me.imageListDownload.Images.SetKeyName(0, "Download_Requesting.png")
        Me.imageListDownload.Images.SetKeyName(1, "download_downloading.png")
        Me.imageListDownload.Images.SetKeyName(2, "download_complete.png")
        Me.imageListDownload.Images.SetKeyName(3, "download_pause.png")
        Me.imageListDownload.Images.SetKeyName(4, "dowload_error.png")
        Me.imageListDownload.Images.SetKeyName(5, "download_wait.png")
        Me.imageListDownload.Images.SetKeyName(6, "convert_converting.png")
        '
        'cmsDownload
        '
        Me.cmsDownload.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cmsDownload.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuStart, Me.menuPause, Me.ToolStripMenuItem1, Me.menuRemove, Me.menuDelete, Me.menuClear, Me.ToolStripMenuItem3, Me.menuPlay, Me.menuRename, Me.menuConvert, Me.menuITunes, Me.ToolStripSeparator1, Me.menuAddToMobile, Me.menuOpenFolder, Me.ToolStripMenuItem2, Me.menuShowlog, Me.menuFileInformation})
        Me.cmsDownload.Name = "cmsDownload"
        Me.cmsDownload.Size = New System.Drawing.Size(179, 314)
        '
        'menuStart
        '
        Me.menuStart.Enabled = False
        Me.menuStart.Image = My.Resources.Resources.download_downloading
        Me.menuStart.Name = "menuStart"
        Me.menuStart.Size = New System.Drawing.Size(178, 22)
        Me.menuStart.Text = "Start"
        '
        'menuPause
        '
        Me.menuPause.Enabled = False
        Me.menuPause.Image = My.Resources.Resources.convert_pause
        Me.menuPause.Name = "menuPause"
        Me.menuPause.Size = New System.Drawing.Size(178, 22)
        Me.menuPause.Text = "Pause"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(175, 6)
        '
        'menuRemove
        '
        Me.menuRemove.Enabled = False
        Me.menuRemove.Image = My.Resources.Resources.remove
        Me.menuRemove.Name = "menuRemove"
        Me.menuRemove.Size = New System.Drawing.Size(178, 22)
        Me.menuRemove.Text = "Remove"
        '
        'menuDelete
        '
        Me.menuDelete.Enabled = False
        Me.menuDelete.Image = My.Resources.Resources.remove_from_harddisk
        Me.menuDelete.Name = "menuDelete"
        Me.menuDelete.Size = New System.Drawing.Size(178, 22)
        Me.menuDelete.Text = "Delete from Hard Disk"
        '
        'menuClear
        '
        Me.menuClear.Image = My.Resources.Resources.clear_completed
        Me.menuClear.Name = "menuClear"
        Me.menuClear.Size = New System.Drawing.Size(178, 22)
        Me.menuClear.Text = "Clear complete"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(175, 6)
        '
        'menuPlay
        '
        Me.menuPlay.Enabled = False
        Me.menuPlay.Image = My.Resources.Resources.FullScreen_play
        Me.menuPlay.Name = "menuPlay"
        Me.menuPlay.Size = New System.Drawing.Size(178, 22)
        Me.menuPlay.Text = "Play..."
        '
        'menuRename
        '
        Me.menuRename.Image = My.Resources.Resources.rename
        Me.menuRename.Name = "menuRename"
        Me.menuRename.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.menuRename.Size = New System.Drawing.Size(178, 22)
        Me.menuRename.Text = "Rename"
        '
        'menuConvert
        '
        Me.menuConvert.Enabled = False
        Me.menuConvert.Image = My.Resources.Resources.convert_converting
        Me.menuConvert.Name = "menuConvert"
        Me.menuConvert.Size = New System.Drawing.Size(178, 22)
        Me.menuConvert.Text = "Add to convert"
        '
        'menuITunes
        '
        Me.menuITunes.Enabled = False
        Me.menuITunes.Image = My.Resources.Resources.iTunes_16
        Me.menuITunes.Name = "menuITunes"
        Me.menuITunes.Size = New System.Drawing.Size(178, 22)
        Me.menuITunes.Text = "Add to iTunes..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'menuAddToMobile
        '
        Me.menuAddToMobile.Image = My.Resources.Resources.mobile_16
        Me.menuAddToMobile.Name = "menuAddToMobile"
        Me.menuAddToMobile.Size = New System.Drawing.Size(178, 22)
        Me.menuAddToMobile.Text = "Add to mobile..."
        '
        'menuOpenFolder
        '
        Me.menuOpenFolder.Image = My.Resources.Resources.browser
        Me.menuOpenFolder.Name = "menuOpenFolder"
        Me.menuOpenFolder.Size = New System.Drawing.Size(178, 22)
        Me.menuOpenFolder.Text = "Open Folder..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(175, 6)
        '
        'menuShowlog
        '
        Me.menuShowlog.Enabled = False
        Me.menuShowlog.Image = My.Resources.Resources.log
        Me.menuShowlog.Name = "menuShowlog"
        Me.menuShowlog.Size = New System.Drawing.Size(178, 22)
        Me.menuShowlog.Text = "Show download log..."
        '
        'menuFileInformation
        '
        Me.menuFileInformation.Image = My.Resources.Resources.video_info_time
        Me.menuFileInformation.Name = "menuFileInformation"
        Me.menuFileInformation.Size = New System.Drawing.Size(178, 22)
        Me.menuFileInformation.Text = "File information..."
        '
        'cmsSearch
        '
        Me.cmsSearch.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.cmsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToDownloadToolStripMenuItem, Me.ToolStripMenuItem7, Me.PreviewToolStripMenuItem1})
        Me.cmsSearch.Name = "cmsSearch"
        Me.cmsSearch.Size = New System.Drawing.Size(156, 54)
        '
        'AddToDownloadToolStripMenuItem
        '
        Me.AddToDownloadToolStripMenuItem.Name = "AddToDownloadToolStripMenuItem"
        Me.AddToDownloadToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.AddToDownloadToolStripMenuItem.Text = "Add to download"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(152, 6)
        '
        'PreviewToolStripMenuItem1
        '
        Me.PreviewToolStripMenuItem1.Name = "PreviewToolStripMenuItem1"
        Me.PreviewToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.PreviewToolStripMenuItem1.Text = "Preview"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 100)
        Me.Panel2.TabIndex = 0
        '
        'toolTips
        '
        Me.toolTips.AutomaticDelay = 100
        Me.toolTips.AutoPopDelay = 10000
        Me.toolTips.InitialDelay = 100
        Me.toolTips.ReshowDelay = 20
        '
        'llAdvancedRecorder
        '
        Me.llAdvancedRecorder.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.llAdvancedRecorder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llAdvancedRecorder.AutoSize = True
        Me.llAdvancedRecorder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.llAdvancedRecorder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.llAdvancedRecorder.LinkColor = System.Drawing.Color.DarkGoldenrod
        Me.llAdvancedRecorder.Location = New System.Drawing.Point(174, 290)
        Me.llAdvancedRecorder.Name = "llAdvancedRecorder"
        Me.llAdvancedRecorder.Size = New System.Drawing.Size(248, 13)
        Me.llAdvancedRecorder.TabIndex = 138
        Me.llAdvancedRecorder.TabStop = True
        Me.llAdvancedRecorder.Text = "Advanced Video Recorder (Support RTMP )"
        Me.toolTips.SetToolTip(Me.llAdvancedRecorder, resources.GetString("llAdvancedRecorder.ToolTip"))
        '
        'cmbRecommendVideoChannel
        '
        Me.cmbRecommendVideoChannel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cmbRecommendVideoChannel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRecommendVideoChannel.FormattingEnabled = True
        Me.cmbRecommendVideoChannel.Location = New System.Drawing.Point(277, 15)
        Me.cmbRecommendVideoChannel.Name = "cmbRecommendVideoChannel"
        Me.cmbRecommendVideoChannel.Size = New System.Drawing.Size(162, 21)
        Me.cmbRecommendVideoChannel.TabIndex = 140
        Me.toolTips.SetToolTip(Me.cmbRecommendVideoChannel, "Recommended video")
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Image = My.Resources.Resources.btnSearch
        Me.btnSearch.Location = New System.Drawing.Point(244, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(21, 21)
        Me.btnSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnSearch.TabIndex = 9
        Me.btnSearch.TabStop = False
        Me.toolTips.SetToolTip(Me.btnSearch, "Search")
        '
        'Panel_ShowSearchResult
        '
        Me.Panel_ShowSearchResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_ShowSearchResult.AutoScroll = True
        Me.Panel_ShowSearchResult.BackColor = System.Drawing.Color.White
        Me.Panel_ShowSearchResult.Location = New System.Drawing.Point(7, 46)
        Me.Panel_ShowSearchResult.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel_ShowSearchResult.Name = "Panel_ShowSearchResult"
        Me.Panel_ShowSearchResult.Size = New System.Drawing.Size(858, 143)
        Me.Panel_ShowSearchResult.TabIndex = 129
        '
        'llRecordOnOff
        '
        Me.llRecordOnOff.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.llRecordOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llRecordOnOff.AutoSize = True
        Me.llRecordOnOff.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.llRecordOnOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.llRecordOnOff.LinkColor = System.Drawing.Color.Silver
        Me.llRecordOnOff.Location = New System.Drawing.Point(34, 290)
        Me.llRecordOnOff.Name = "llRecordOnOff"
        Me.llRecordOnOff.Size = New System.Drawing.Size(130, 13)
        Me.llRecordOnOff.TabIndex = 135
        Me.llRecordOnOff.TabStop = True
        Me.llRecordOnOff.Text = "Enable video recorder"
        '
        'sc
        '
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 0)
        Me.sc.Name = "sc"
        Me.sc.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.llAdvancedRecorder)
        Me.sc.Panel1.Controls.Add(Me.btnPasteUrl)
        Me.sc.Panel1.Controls.Add(Me.btnDownloadFormartSelect)
        Me.sc.Panel1.Controls.Add(Me.btnCollapseExpandSearch)
        Me.sc.Panel1.Controls.Add(Me.btnPlay)
        Me.sc.Panel1.Controls.Add(Me.llRecordOnOff)
        Me.sc.Panel1.Controls.Add(Me.picRecordingStatus)
        Me.sc.Panel1.Controls.Add(Me.lvDownload)
        Me.sc.Panel1.Controls.Add(Me.btnOpenFolder)
        Me.sc.Panel1.Controls.Add(Me.PictureBox6)
        Me.sc.Panel1.Controls.Add(Me.PanelURL)
        Me.sc.Panel1.Controls.Add(Me.btnAddToDownload)
        Me.sc.Panel1.Controls.Add(Me.btnAddBatchURLs)
        Me.sc.Panel1MinSize = 200
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.Panel_ShowSearchResult)
        Me.sc.Panel2.Controls.Add(Me.PictureBox3)
        Me.sc.Panel2.Controls.Add(Me.PanelSearchKeyWords)
        Me.sc.Panel2.Controls.Add(Me.CommMainSearch)
        Me.sc.Panel2.Controls.Add(Me.cmbRecommendVideoChannel)
        Me.sc.Panel2.Controls.Add(Me.ctlLatestNews)
        Me.sc.Size = New System.Drawing.Size(872, 513)
        Me.sc.SplitterDistance = 316
        Me.sc.TabIndex = 141
        '
        'btnPasteUrl
        '
        Me.btnPasteUrl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPasteUrl.BackColor = System.Drawing.Color.Transparent
        Me.btnPasteUrl.Image = My.Resources.Resources.paste1
        Me.btnPasteUrl.Location = New System.Drawing.Point(702, 9)
        Me.btnPasteUrl.Name = "btnPasteUrl"
        Me.btnPasteUrl.Size = New System.Drawing.Size(16, 16)
        Me.btnPasteUrl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPasteUrl.TabIndex = 143
        Me.btnPasteUrl.TabStop = False
        '
        'btnDownloadFormartSelect
        '
        Me.btnDownloadFormartSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownloadFormartSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDownloadFormartSelect.Image = My.Resources.Resources.settings
        Me.btnDownloadFormartSelect.Location = New System.Drawing.Point(850, 8)
        Me.btnDownloadFormartSelect.Name = "btnDownloadFormartSelect"
        Me.btnDownloadFormartSelect.Size = New System.Drawing.Size(16, 16)
        Me.btnDownloadFormartSelect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnDownloadFormartSelect.TabIndex = 142
        Me.btnDownloadFormartSelect.TabStop = False
        '
        'btnCollapseExpandSearch
        '
        Me.btnCollapseExpandSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCollapseExpandSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnCollapseExpandSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCollapseExpandSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCollapseExpandSearch.Image = My.Resources.Resources.expand
        Me.btnCollapseExpandSearch.Location = New System.Drawing.Point(430, 303)
        Me.btnCollapseExpandSearch.Name = "btnCollapseExpandSearch"
        Me.btnCollapseExpandSearch.Size = New System.Drawing.Size(9, 12)
        Me.btnCollapseExpandSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnCollapseExpandSearch.TabIndex = 141
        Me.btnCollapseExpandSearch.TabStop = False
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnPlay.Enabled = False
        Me.btnPlay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.Location = New System.Drawing.Point(584, 286)
        Me.btnPlay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(74, 25)
        Me.btnPlay.TabIndex = 133
        Me.btnPlay.Title = "Play"
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'picRecordingStatus
        '
        Me.picRecordingStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picRecordingStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRecordingStatus.Image = My.Resources.Resources.scan_stop
        Me.picRecordingStatus.Location = New System.Drawing.Point(5, 284)
        Me.picRecordingStatus.Name = "picRecordingStatus"
        Me.picRecordingStatus.Size = New System.Drawing.Size(24, 24)
        Me.picRecordingStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRecordingStatus.TabIndex = 136
        Me.picRecordingStatus.TabStop = False
        '
        'lvDownload
        '
        Me.lvDownload.AllowDrop = True
        Me.lvDownload.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lvDownload.ContextMenuStrip = Me.cmsDownload
        Me.lvDownload.FullRowSelect = True
        Me.lvDownload.GridLines = True
        Me.lvDownload.Location = New System.Drawing.Point(5, 35)
        Me.lvDownload.Name = "lvDownload"
        Me.lvDownload.ShowItemToolTips = True
        Me.lvDownload.Size = New System.Drawing.Size(862, 240)
        Me.lvDownload.SmallImageList = Me.imageListDownload
        Me.lvDownload.TabIndex = 8
        Me.lvDownload.UseCompatibleStateImageBehavior = False
        Me.lvDownload.View = System.Windows.Forms.View.Details
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOpenFolder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenFolder.Location = New System.Drawing.Point(779, 286)
        Me.btnOpenFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(86, 25)
        Me.btnOpenFolder.TabIndex = 139
        Me.btnOpenFolder.Title = "Open folder"
        Me.btnOpenFolder.UseVisualStyleBackColor = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.url_w
        Me.PictureBox6.Location = New System.Drawing.Point(8, 11)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(37, 13)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 22
        Me.PictureBox6.TabStop = False
        '
        'PanelURL
        '
        Me.PanelURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelURL.Controls.Add(Me.websiteSource)
        Me.PanelURL.Controls.Add(Me.txtUrl)
        Me.PanelURL.Location = New System.Drawing.Point(56, 4)
        Me.PanelURL.Name = "PanelURL"
        Me.PanelURL.Size = New System.Drawing.Size(641, 27)
        Me.PanelURL.TabIndex = 13
        '
        'websiteSource
        '
        Me.websiteSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.websiteSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.websiteSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.websiteSource.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.websiteSource.Location = New System.Drawing.Point(465, 3)
        Me.websiteSource.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.websiteSource.Name = "websiteSource"
        Me.websiteSource.Size = New System.Drawing.Size(173, 20)
        Me.websiteSource.TabIndex = 4
        '
        'txtUrl
        '
        Me.txtUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtUrl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUrl.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtUrl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.txtUrl.HideSelection = False
        Me.txtUrl.Location = New System.Drawing.Point(8, 5)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(452, 15)
        Me.txtUrl.TabIndex = 3
        Me.txtUrl.Text = "http://www.youtube.com/watch?v=Yw91U1zU9hw"
        '
        'btnAddToDownload
        '
        Me.btnAddToDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddToDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnAddToDownload.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToDownload.Location = New System.Drawing.Point(731, 4)
        Me.btnAddToDownload.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAddToDownload.Name = "btnAddToDownload"
        Me.btnAddToDownload.Size = New System.Drawing.Size(116, 25)
        Me.btnAddToDownload.TabIndex = 131
        Me.btnAddToDownload.Title = "Add to Download"
        Me.btnAddToDownload.UseVisualStyleBackColor = False
        '
        'btnAddBatchURLs
        '
        Me.btnAddBatchURLs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddBatchURLs.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnAddBatchURLs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBatchURLs.Location = New System.Drawing.Point(664, 286)
        Me.btnAddBatchURLs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAddBatchURLs.Name = "btnAddBatchURLs"
        Me.btnAddBatchURLs.Size = New System.Drawing.Size(109, 25)
        Me.btnAddBatchURLs.TabIndex = 134
        Me.btnAddBatchURLs.Title = "Add batch URLs"
        Me.btnAddBatchURLs.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox3.Image = My.Resources.Resources.ctl_download_split_line
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(872, 6)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 18
        Me.PictureBox3.TabStop = False
        '
        'PanelSearchKeyWords
        '
        Me.PanelSearchKeyWords.Controls.Add(Me.ctlSearchDuration)
        Me.PanelSearchKeyWords.Controls.Add(Me.btnSearch)
        Me.PanelSearchKeyWords.Controls.Add(Me.txtKeywords)
        Me.PanelSearchKeyWords.Controls.Add(Me.picLoading)
        Me.PanelSearchKeyWords.Location = New System.Drawing.Point(6, 12)
        Me.PanelSearchKeyWords.Name = "PanelSearchKeyWords"
        Me.PanelSearchKeyWords.Size = New System.Drawing.Size(268, 27)
        Me.PanelSearchKeyWords.TabIndex = 114
        '
        'ctlSearchDuration
        '
        Me.ctlSearchDuration.BackColor = System.Drawing.Color.Transparent
        Me.ctlSearchDuration.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlSearchDuration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.ctlSearchDuration.Location = New System.Drawing.Point(111, 3)
        Me.ctlSearchDuration.Name = "ctlSearchDuration"
        Me.ctlSearchDuration.Size = New System.Drawing.Size(111, 20)
        Me.ctlSearchDuration.TabIndex = 141
        Me.ctlSearchDuration.VideoDuration = GarvoVia.SearchVideoDuration.ANY
        '
        'txtKeywords
        '
        Me.txtKeywords.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeywords.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.txtKeywords.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtKeywords.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtKeywords.Location = New System.Drawing.Point(7, 7)
        Me.txtKeywords.MaxLength = 1024
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(114, 13)
        Me.txtKeywords.TabIndex = 5
        Me.txtKeywords.Text = "Enter keyword here..."
        '
        'picLoading
        '
        Me.picLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLoading.Image = My.Resources.Resources.loading
        Me.picLoading.Location = New System.Drawing.Point(222, 3)
        Me.picLoading.Name = "picLoading"
        Me.picLoading.Size = New System.Drawing.Size(21, 21)
        Me.picLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLoading.TabIndex = 6
        Me.picLoading.TabStop = False
        '
        'CommMainSearch
        '
        Me.CommMainSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMainSearch.BackColor = System.Drawing.Color.Transparent
        Me.CommMainSearch.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMainSearch.Location = New System.Drawing.Point(5, 43)
        Me.CommMainSearch.Name = "CommMainSearch"
        Me.CommMainSearch.Size = New System.Drawing.Size(862, 148)
        Me.CommMainSearch.TabIndex = 124
        '
        'ctlLatestNews
        '
        Me.ctlLatestNews.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctlLatestNews.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctlLatestNews.Location = New System.Drawing.Point(445, 17)
        Me.ctlLatestNews.Name = "ctlLatestNews"
        Me.ctlLatestNews.Size = New System.Drawing.Size(421, 15)
        Me.ctlLatestNews.TabIndex = 137
        '
        'timerAutoSaveDownloadTask
        '
        Me.timerAutoSaveDownloadTask.Interval = 10000
        '
        'picSearchLoading
        '
        Me.picSearchLoading.Image = My.Resources.Resources.loading
        Me.picSearchLoading.Location = New System.Drawing.Point(282, 3)
        Me.picSearchLoading.Name = "picSearchLoading"
        Me.picSearchLoading.Size = New System.Drawing.Size(21, 21)
        Me.picSearchLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearchLoading.TabIndex = 122
        Me.picSearchLoading.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox7.TabIndex = 0
        Me.PictureBox7.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ctl_VideoDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Controls.Add(Me.sc)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Name = "ctl_VideoDownload"
        Me.Size = New System.Drawing.Size(872, 513)
        Me.cmsDownload.ResumeLayout(False)
        Me.cmsSearch.ResumeLayout(False)
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel1.PerformLayout()
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        CType(Me.btnPasteUrl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDownloadFormartSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCollapseExpandSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRecordingStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelURL.ResumeLayout(False)
        Me.PanelURL.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSearchKeyWords.ResumeLayout(False)
        Me.PanelSearchKeyWords.PerformLayout()
        CType(Me.picLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearchLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
