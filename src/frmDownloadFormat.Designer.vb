<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadFormat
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
        Me.ckDontShowAgain = New System.Windows.Forms.CheckBox
        Me.btnOK = New StreamingVideoRecorder.UC_Button
        Me.btnCancel = New StreamingVideoRecorder.UC_Button
        Me.CommMain1 = New StreamingVideoRecorder.commMain
        Me.tabControl = New System.Windows.Forms.TabControl
        Me.tabYouTube = New System.Windows.Forms.TabPage
        Me.Ctl_video_quality_item_youtube6 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube5 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube4 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube3 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube2 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube1 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.Ctl_video_quality_item_youtube7 = New StreamingVideoRecorder.ctl_video_quality_item_youtube
        Me.tabDailymotion = New System.Windows.Forms.TabPage
        Me.Ctl_video_quality_item_dailymotion5 = _
            New StreamingVideoRecorder.ctl_video_quality_item_dailymotion
        Me.Ctl_video_quality_item_dailymotion4 = _
            New StreamingVideoRecorder.ctl_video_quality_item_dailymotion
        Me.Ctl_video_quality_item_dailymotion3 = _
            New StreamingVideoRecorder.ctl_video_quality_item_dailymotion
        Me.Ctl_video_quality_item_dailymotion2 = _
            New StreamingVideoRecorder.ctl_video_quality_item_dailymotion
        Me.Ctl_video_quality_item_dailymotion1 = _
            New StreamingVideoRecorder.ctl_video_quality_item_dailymotion
        Me.tabVimeo = New System.Windows.Forms.TabPage
        Me.Ctl_video_quality_item_vimeo2 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Ctl_video_quality_item_vimeo1 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.tabYouKu = New System.Windows.Forms.TabPage
        Me.Ctl_video_quality_item_youku3 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Ctl_video_quality_item_youku2 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Ctl_video_quality_item_youku1 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.tabVevo = New System.Windows.Forms.TabPage
        Me.Ctl_video_quality_item_vevo3 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Ctl_video_quality_item_vevo2 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Ctl_video_quality_item_vevo1 = _
            New StreamingVideoRecorder.ctl_video_quality_item_vimeo
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.picWebsiteLogo = New System.Windows.Forms.PictureBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.Commform1 = New StreamingVideoRecorder.commform
        Me.CommMain1.SuspendLayout()
        Me.tabControl.SuspendLayout()
        Me.tabYouTube.SuspendLayout()
        Me.tabDailymotion.SuspendLayout()
        Me.tabVimeo.SuspendLayout()
        Me.tabYouKu.SuspendLayout()
        Me.tabVevo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picWebsiteLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckDontShowAgain
        '
        Me.ckDontShowAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckDontShowAgain.AutoSize = True
        Me.ckDontShowAgain.BackColor = System.Drawing.Color.Transparent
        Me.ckDontShowAgain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.ckDontShowAgain.Location = New System.Drawing.Point(11, 393)
        Me.ckDontShowAgain.Name = "ckDontShowAgain"
        Me.ckDontShowAgain.Size = New System.Drawing.Size(124, 17)
        Me.ckDontShowAgain.TabIndex = 128
        Me.ckDontShowAgain.Text = "Dont't ask me again."
        Me.ckDontShowAgain.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(433, 389)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 127
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(514, 389)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 126
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.CommMain1.Controls.Add(Me.tabControl)
        Me.CommMain1.Controls.Add(Me.Panel1)
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(10, 34)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Padding = New System.Windows.Forms.Padding(3, 1, 1, 2)
        Me.CommMain1.Size = New System.Drawing.Size(580, 352)
        Me.CommMain1.TabIndex = 2
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.tabYouTube)
        Me.tabControl.Controls.Add(Me.tabDailymotion)
        Me.tabControl.Controls.Add(Me.tabVimeo)
        Me.tabControl.Controls.Add(Me.tabYouKu)
        Me.tabControl.Controls.Add(Me.tabVevo)
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl.Location = New System.Drawing.Point(3, 56)
        Me.tabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(576, 294)
        Me.tabControl.TabIndex = 1
        '
        'tabYouTube
        '
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube6)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube5)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube4)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube3)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube2)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube1)
        Me.tabYouTube.Controls.Add(Me.Ctl_video_quality_item_youtube7)
        Me.tabYouTube.Location = New System.Drawing.Point(4, 22)
        Me.tabYouTube.Name = "tabYouTube"
        Me.tabYouTube.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabYouTube.Size = New System.Drawing.Size(568, 268)
        Me.tabYouTube.TabIndex = 0
        Me.tabYouTube.Text = "YouTube"
        Me.tabYouTube.UseVisualStyleBackColor = True
        '
        'Ctl_video_quality_item_youtube6
        '
        Me.Ctl_video_quality_item_youtube6.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube6.Location = New System.Drawing.Point(3, 208)
        Me.Ctl_video_quality_item_youtube6.Name = "Ctl_video_quality_item_youtube6"
        Me.Ctl_video_quality_item_youtube6.Selected = False
        Me.Ctl_video_quality_item_youtube6.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube6.TabIndex = 8
        Me.Ctl_video_quality_item_youtube6.VideoFormat = GarvoVia.YouTubeVideoFormat.MP4_3D
        Me.Ctl_video_quality_item_youtube6.VideoResolution = "720P"
        '
        'Ctl_video_quality_item_youtube5
        '
        Me.Ctl_video_quality_item_youtube5.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube5.Location = New System.Drawing.Point(3, 175)
        Me.Ctl_video_quality_item_youtube5.Name = "Ctl_video_quality_item_youtube5"
        Me.Ctl_video_quality_item_youtube5.Selected = False
        Me.Ctl_video_quality_item_youtube5.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube5.TabIndex = 7
        Me.Ctl_video_quality_item_youtube5.VideoFormat = GarvoVia.YouTubeVideoFormat.MP4_3G
        Me.Ctl_video_quality_item_youtube5.VideoResolution = "240P"
        '
        'Ctl_video_quality_item_youtube4
        '
        Me.Ctl_video_quality_item_youtube4.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube4.Location = New System.Drawing.Point(3, 142)
        Me.Ctl_video_quality_item_youtube4.Name = "Ctl_video_quality_item_youtube4"
        Me.Ctl_video_quality_item_youtube4.Selected = False
        Me.Ctl_video_quality_item_youtube4.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube4.TabIndex = 6
        Me.Ctl_video_quality_item_youtube4.VideoFormat = GarvoVia.YouTubeVideoFormat.FLV
        Me.Ctl_video_quality_item_youtube4.VideoResolution = "480P"
        '
        'Ctl_video_quality_item_youtube3
        '
        Me.Ctl_video_quality_item_youtube3.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube3.Location = New System.Drawing.Point(3, 109)
        Me.Ctl_video_quality_item_youtube3.Name = "Ctl_video_quality_item_youtube3"
        Me.Ctl_video_quality_item_youtube3.Selected = False
        Me.Ctl_video_quality_item_youtube3.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube3.TabIndex = 5
        Me.Ctl_video_quality_item_youtube3.VideoFormat = GarvoVia.YouTubeVideoFormat.WEBM
        Me.Ctl_video_quality_item_youtube3.VideoResolution = "1080P"
        '
        'Ctl_video_quality_item_youtube2
        '
        Me.Ctl_video_quality_item_youtube2.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube2.Location = New System.Drawing.Point(3, 76)
        Me.Ctl_video_quality_item_youtube2.Name = "Ctl_video_quality_item_youtube2"
        Me.Ctl_video_quality_item_youtube2.Selected = False
        Me.Ctl_video_quality_item_youtube2.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube2.TabIndex = 4
        Me.Ctl_video_quality_item_youtube2.VideoFormat = GarvoVia.YouTubeVideoFormat.MP4
        Me.Ctl_video_quality_item_youtube2.VideoResolution = "1080P"
        '
        'Ctl_video_quality_item_youtube1
        '
        Me.Ctl_video_quality_item_youtube1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_video_quality_item_youtube1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ctl_video_quality_item_youtube1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube1.Location = New System.Drawing.Point(3, 43)
        Me.Ctl_video_quality_item_youtube1.Name = "Ctl_video_quality_item_youtube1"
        Me.Ctl_video_quality_item_youtube1.Selected = True
        Me.Ctl_video_quality_item_youtube1.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube1.TabIndex = 3
        Me.Ctl_video_quality_item_youtube1.VideoFormat = GarvoVia.YouTubeVideoFormat.MP4_HD
        Me.Ctl_video_quality_item_youtube1.VideoResolution = "1080P"
        '
        'Ctl_video_quality_item_youtube7
        '
        Me.Ctl_video_quality_item_youtube7.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youtube7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youtube7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youtube7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youtube7.Location = New System.Drawing.Point(3, 10)
        Me.Ctl_video_quality_item_youtube7.Name = "Ctl_video_quality_item_youtube7"
        Me.Ctl_video_quality_item_youtube7.Selected = False
        Me.Ctl_video_quality_item_youtube7.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youtube7.TabIndex = 2
        Me.Ctl_video_quality_item_youtube7.VideoFormat = GarvoVia.YouTubeVideoFormat.WebM_HD
        Me.Ctl_video_quality_item_youtube7.VideoResolution = "720P"
        '
        'tabDailymotion
        '
        Me.tabDailymotion.Controls.Add(Me.Ctl_video_quality_item_dailymotion5)
        Me.tabDailymotion.Controls.Add(Me.Ctl_video_quality_item_dailymotion4)
        Me.tabDailymotion.Controls.Add(Me.Ctl_video_quality_item_dailymotion3)
        Me.tabDailymotion.Controls.Add(Me.Ctl_video_quality_item_dailymotion2)
        Me.tabDailymotion.Controls.Add(Me.Ctl_video_quality_item_dailymotion1)
        Me.tabDailymotion.Location = New System.Drawing.Point(4, 22)
        Me.tabDailymotion.Name = "tabDailymotion"
        Me.tabDailymotion.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabDailymotion.Size = New System.Drawing.Size(568, 268)
        Me.tabDailymotion.TabIndex = 1
        Me.tabDailymotion.Text = "Dailymotion"
        Me.tabDailymotion.UseVisualStyleBackColor = True
        '
        'Ctl_video_quality_item_dailymotion5
        '
        Me.Ctl_video_quality_item_dailymotion5.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_dailymotion5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_dailymotion5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_dailymotion5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_dailymotion5.Location = New System.Drawing.Point(3, 142)
        Me.Ctl_video_quality_item_dailymotion5.Name = "Ctl_video_quality_item_dailymotion5"
        Me.Ctl_video_quality_item_dailymotion5.Selected = False
        Me.Ctl_video_quality_item_dailymotion5.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_dailymotion5.TabIndex = 4
        Me.Ctl_video_quality_item_dailymotion5.VideoFormat = GarvoVia.DailymotionVideoFormat.FLV
        '
        'Ctl_video_quality_item_dailymotion4
        '
        Me.Ctl_video_quality_item_dailymotion4.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_dailymotion4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_dailymotion4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_dailymotion4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_dailymotion4.Location = New System.Drawing.Point(3, 109)
        Me.Ctl_video_quality_item_dailymotion4.Name = "Ctl_video_quality_item_dailymotion4"
        Me.Ctl_video_quality_item_dailymotion4.Selected = False
        Me.Ctl_video_quality_item_dailymotion4.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_dailymotion4.TabIndex = 3
        Me.Ctl_video_quality_item_dailymotion4.VideoFormat = GarvoVia.DailymotionVideoFormat.WEBM
        '
        'Ctl_video_quality_item_dailymotion3
        '
        Me.Ctl_video_quality_item_dailymotion3.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_dailymotion3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_dailymotion3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_dailymotion3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_dailymotion3.Location = New System.Drawing.Point(3, 76)
        Me.Ctl_video_quality_item_dailymotion3.Name = "Ctl_video_quality_item_dailymotion3"
        Me.Ctl_video_quality_item_dailymotion3.Selected = False
        Me.Ctl_video_quality_item_dailymotion3.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_dailymotion3.TabIndex = 2
        Me.Ctl_video_quality_item_dailymotion3.VideoFormat = GarvoVia.DailymotionVideoFormat.MP4
        '
        'Ctl_video_quality_item_dailymotion2
        '
        Me.Ctl_video_quality_item_dailymotion2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_video_quality_item_dailymotion2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ctl_video_quality_item_dailymotion2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_dailymotion2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_dailymotion2.Location = New System.Drawing.Point(3, 43)
        Me.Ctl_video_quality_item_dailymotion2.Name = "Ctl_video_quality_item_dailymotion2"
        Me.Ctl_video_quality_item_dailymotion2.Selected = True
        Me.Ctl_video_quality_item_dailymotion2.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_dailymotion2.TabIndex = 1
        Me.Ctl_video_quality_item_dailymotion2.VideoFormat = GarvoVia.DailymotionVideoFormat.MP4_HD
        '
        'Ctl_video_quality_item_dailymotion1
        '
        Me.Ctl_video_quality_item_dailymotion1.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_dailymotion1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_dailymotion1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_dailymotion1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_dailymotion1.Location = New System.Drawing.Point(3, 10)
        Me.Ctl_video_quality_item_dailymotion1.Name = "Ctl_video_quality_item_dailymotion1"
        Me.Ctl_video_quality_item_dailymotion1.Selected = False
        Me.Ctl_video_quality_item_dailymotion1.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_dailymotion1.TabIndex = 0
        Me.Ctl_video_quality_item_dailymotion1.VideoFormat = GarvoVia.DailymotionVideoFormat.MP4_SD
        '
        'tabVimeo
        '
        Me.tabVimeo.Controls.Add(Me.Ctl_video_quality_item_vimeo2)
        Me.tabVimeo.Controls.Add(Me.Ctl_video_quality_item_vimeo1)
        Me.tabVimeo.Location = New System.Drawing.Point(4, 22)
        Me.tabVimeo.Name = "tabVimeo"
        Me.tabVimeo.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabVimeo.Size = New System.Drawing.Size(568, 268)
        Me.tabVimeo.TabIndex = 2
        Me.tabVimeo.Text = "Vimeo"
        Me.tabVimeo.UseVisualStyleBackColor = True
        '
        'Ctl_video_quality_item_vimeo2
        '
        Me.Ctl_video_quality_item_vimeo2.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_vimeo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_vimeo2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_vimeo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_vimeo2.Location = New System.Drawing.Point(3, 43)
        Me.Ctl_video_quality_item_vimeo2.Name = "Ctl_video_quality_item_vimeo2"
        Me.Ctl_video_quality_item_vimeo2.Selected = False
        Me.Ctl_video_quality_item_vimeo2.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_vimeo2.TabIndex = 1
        Me.Ctl_video_quality_item_vimeo2.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_HD
        '
        'Ctl_video_quality_item_vimeo1
        '
        Me.Ctl_video_quality_item_vimeo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_video_quality_item_vimeo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ctl_video_quality_item_vimeo1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_vimeo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_vimeo1.Location = New System.Drawing.Point(3, 10)
        Me.Ctl_video_quality_item_vimeo1.Name = "Ctl_video_quality_item_vimeo1"
        Me.Ctl_video_quality_item_vimeo1.Selected = True
        Me.Ctl_video_quality_item_vimeo1.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_vimeo1.TabIndex = 0
        Me.Ctl_video_quality_item_vimeo1.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_SD
        '
        'tabYouKu
        '
        Me.tabYouKu.Controls.Add(Me.Ctl_video_quality_item_youku3)
        Me.tabYouKu.Controls.Add(Me.Ctl_video_quality_item_youku2)
        Me.tabYouKu.Controls.Add(Me.Ctl_video_quality_item_youku1)
        Me.tabYouKu.Location = New System.Drawing.Point(4, 22)
        Me.tabYouKu.Name = "tabYouKu"
        Me.tabYouKu.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabYouKu.Size = New System.Drawing.Size(568, 268)
        Me.tabYouKu.TabIndex = 3
        Me.tabYouKu.Text = "YouKu"
        Me.tabYouKu.UseVisualStyleBackColor = True
        '
        'Ctl_video_quality_item_youku3
        '
        Me.Ctl_video_quality_item_youku3.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youku3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youku3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youku3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youku3.Location = New System.Drawing.Point(3, 76)
        Me.Ctl_video_quality_item_youku3.Name = "Ctl_video_quality_item_youku3"
        Me.Ctl_video_quality_item_youku3.Selected = False
        Me.Ctl_video_quality_item_youku3.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youku3.TabIndex = 4
        Me.Ctl_video_quality_item_youku3.VideoFormat = GarvoVia.VimeoVideoFormat.WEBM
        '
        'Ctl_video_quality_item_youku2
        '
        Me.Ctl_video_quality_item_youku2.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_youku2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_youku2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youku2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youku2.Location = New System.Drawing.Point(3, 43)
        Me.Ctl_video_quality_item_youku2.Name = "Ctl_video_quality_item_youku2"
        Me.Ctl_video_quality_item_youku2.Selected = False
        Me.Ctl_video_quality_item_youku2.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youku2.TabIndex = 3
        Me.Ctl_video_quality_item_youku2.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_HD
        '
        'Ctl_video_quality_item_youku1
        '
        Me.Ctl_video_quality_item_youku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_video_quality_item_youku1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ctl_video_quality_item_youku1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_youku1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_youku1.Location = New System.Drawing.Point(3, 10)
        Me.Ctl_video_quality_item_youku1.Name = "Ctl_video_quality_item_youku1"
        Me.Ctl_video_quality_item_youku1.Selected = True
        Me.Ctl_video_quality_item_youku1.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_youku1.TabIndex = 2
        Me.Ctl_video_quality_item_youku1.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_SD
        '
        'tabVevo
        '
        Me.tabVevo.Controls.Add(Me.Ctl_video_quality_item_vevo3)
        Me.tabVevo.Controls.Add(Me.Ctl_video_quality_item_vevo2)
        Me.tabVevo.Controls.Add(Me.Ctl_video_quality_item_vevo1)
        Me.tabVevo.Location = New System.Drawing.Point(4, 22)
        Me.tabVevo.Name = "tabVevo"
        Me.tabVevo.Padding = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tabVevo.Size = New System.Drawing.Size(568, 268)
        Me.tabVevo.TabIndex = 4
        Me.tabVevo.Text = "Vevo"
        Me.tabVevo.UseVisualStyleBackColor = True
        '
        'Ctl_video_quality_item_vevo3
        '
        Me.Ctl_video_quality_item_vevo3.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_vevo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_vevo3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_vevo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_vevo3.Location = New System.Drawing.Point(3, 76)
        Me.Ctl_video_quality_item_vevo3.Name = "Ctl_video_quality_item_vevo3"
        Me.Ctl_video_quality_item_vevo3.Selected = False
        Me.Ctl_video_quality_item_vevo3.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_vevo3.TabIndex = 7
        Me.Ctl_video_quality_item_vevo3.VideoFormat = GarvoVia.VimeoVideoFormat.WEBM
        '
        'Ctl_video_quality_item_vevo2
        '
        Me.Ctl_video_quality_item_vevo2.BackColor = System.Drawing.Color.Transparent
        Me.Ctl_video_quality_item_vevo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_video_quality_item_vevo2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_vevo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_vevo2.Location = New System.Drawing.Point(3, 43)
        Me.Ctl_video_quality_item_vevo2.Name = "Ctl_video_quality_item_vevo2"
        Me.Ctl_video_quality_item_vevo2.Selected = False
        Me.Ctl_video_quality_item_vevo2.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_vevo2.TabIndex = 6
        Me.Ctl_video_quality_item_vevo2.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_HD
        '
        'Ctl_video_quality_item_vevo1
        '
        Me.Ctl_video_quality_item_vevo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Ctl_video_quality_item_vevo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ctl_video_quality_item_vevo1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ctl_video_quality_item_vevo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_video_quality_item_vevo1.Location = New System.Drawing.Point(3, 10)
        Me.Ctl_video_quality_item_vevo1.Name = "Ctl_video_quality_item_vevo1"
        Me.Ctl_video_quality_item_vevo1.Selected = True
        Me.Ctl_video_quality_item_vevo1.Size = New System.Drawing.Size(562, 33)
        Me.Ctl_video_quality_item_vevo1.TabIndex = 5
        Me.Ctl_video_quality_item_vevo1.VideoFormat = GarvoVia.VimeoVideoFormat.MP4_SD
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.picWebsiteLogo)
        Me.Panel1.Controls.Add(Me.lblDesc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 55)
        Me.Panel1.TabIndex = 5
        '
        'picWebsiteLogo
        '
        Me.picWebsiteLogo.Image = My.Resources.Resources.youtube_logo
        Me.picWebsiteLogo.Location = New System.Drawing.Point(9, 6)
        Me.picWebsiteLogo.Name = "picWebsiteLogo"
        Me.picWebsiteLogo.Size = New System.Drawing.Size(45, 45)
        Me.picWebsiteLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWebsiteLogo.TabIndex = 3
        Me.picWebsiteLogo.TabStop = False
        '
        'lblDesc
        '
        Me.lblDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesc.AutoEllipsis = True
        Me.lblDesc.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.Location = New System.Drawing.Point(75, 0)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(501, 51)
        Me.lblDesc.TabIndex = 2
        Me.lblDesc.Text = "Choose your preferred video format to download"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Commform1
        '
        Me.Commform1.CanClose = True
        Me.Commform1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Commform1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Commform1.Form = Me
        Me.Commform1.formDisposed = False
        Me.Commform1.Location = New System.Drawing.Point(0, 0)
        Me.Commform1.MinimumSize = New System.Drawing.Size(511, 414)
        Me.Commform1.Name = "Commform1"
        Me.Commform1.ShowHelpButton = False
        Me.Commform1.ShowMaxButton = False
        Me.Commform1.ShowMinButton = False
        Me.Commform1.ShowResizeButton = True
        Me.Commform1.Size = New System.Drawing.Size(600, 420)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Options"
        '
        'frmDownloadFormat
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(600, 420)
        Me.Controls.Add(Me.ckDontShowAgain)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(520, 400)
        Me.Name = "frmDownloadFormat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDownloadFormat"
        Me.CommMain1.ResumeLayout(False)
        Me.tabControl.ResumeLayout(False)
        Me.tabYouTube.ResumeLayout(False)
        Me.tabDailymotion.ResumeLayout(False)
        Me.tabVimeo.ResumeLayout(False)
        Me.tabYouKu.ResumeLayout(False)
        Me.tabVevo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.picWebsiteLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnCancel As StreamingVideoRecorder.UC_Button
    Friend WithEvents ckDontShowAgain As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picWebsiteLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabYouTube As System.Windows.Forms.TabPage
    Friend WithEvents Ctl_video_quality_item_youtube6 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube5 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube4 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube3 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube2 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube1 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents Ctl_video_quality_item_youtube7 As StreamingVideoRecorder.ctl_video_quality_item_youtube
    Friend WithEvents tabDailymotion As System.Windows.Forms.TabPage
    Friend WithEvents Ctl_video_quality_item_dailymotion5 As StreamingVideoRecorder.ctl_video_quality_item_dailymotion
    Friend WithEvents Ctl_video_quality_item_dailymotion4 As StreamingVideoRecorder.ctl_video_quality_item_dailymotion
    Friend WithEvents Ctl_video_quality_item_dailymotion3 As StreamingVideoRecorder.ctl_video_quality_item_dailymotion
    Friend WithEvents Ctl_video_quality_item_dailymotion2 As StreamingVideoRecorder.ctl_video_quality_item_dailymotion
    Friend WithEvents Ctl_video_quality_item_dailymotion1 As StreamingVideoRecorder.ctl_video_quality_item_dailymotion
    Friend WithEvents tabVimeo As System.Windows.Forms.TabPage
    Friend WithEvents Ctl_video_quality_item_vimeo2 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents Ctl_video_quality_item_vimeo1 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents tabYouKu As System.Windows.Forms.TabPage
    Friend WithEvents Ctl_video_quality_item_youku3 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents Ctl_video_quality_item_youku2 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents Ctl_video_quality_item_youku1 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents tabVevo As System.Windows.Forms.TabPage
    Friend WithEvents Ctl_video_quality_item_vevo3 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents Ctl_video_quality_item_vevo2 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
    Friend WithEvents Ctl_video_quality_item_vevo1 As StreamingVideoRecorder.ctl_video_quality_item_vimeo
End Class
