<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideoChannel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVideoChannel))
        Me.pContainer = New System.Windows.Forms.Panel()
        Me.lblSelectedCount = New System.Windows.Forms.Label()
        Me.llCancel = New System.Windows.Forms.LinkLabel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.cbCheckAll = New System.Windows.Forms.CheckBox()
        Me.lv = New StreamingVideoRecorder.MyListView()
        Me.colTitle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDuration = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colRating = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPublished = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imageList = New System.Windows.Forms.ImageList(Me.components)
        Me.llChanelUrl = New System.Windows.Forms.LinkLabel()
        Me.btnDownload = New StreamingVideoRecorder.UC_Button()
        Me.btnCancel = New StreamingVideoRecorder.UC_Button()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.pContainer.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'pContainer
        '
        Me.pContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pContainer.BackColor = System.Drawing.Color.Transparent
        Me.pContainer.Controls.Add(Me.lblSelectedCount)
        Me.pContainer.Controls.Add(Me.llCancel)
        Me.pContainer.Controls.Add(Me.lblStatus)
        Me.pContainer.Controls.Add(Me.pb)
        Me.pContainer.Controls.Add(Me.cbCheckAll)
        Me.pContainer.Controls.Add(Me.lv)
        Me.pContainer.Location = New System.Drawing.Point(11, 34)
        Me.pContainer.Name = "pContainer"
        Me.pContainer.Size = New System.Drawing.Size(838, 463)
        Me.pContainer.TabIndex = 36
        '
        'lblSelectedCount
        '
        Me.lblSelectedCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectedCount.AutoSize = True
        Me.lblSelectedCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectedCount.Location = New System.Drawing.Point(741, 442)
        Me.lblSelectedCount.Name = "lblSelectedCount"
        Me.lblSelectedCount.Size = New System.Drawing.Size(86, 13)
        Me.lblSelectedCount.TabIndex = 5
        Me.lblSelectedCount.Text = "Selected 0 video"
        '
        'llCancel
        '
        Me.llCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llCancel.AutoSize = True
        Me.llCancel.Location = New System.Drawing.Point(577, 39)
        Me.llCancel.Name = "llCancel"
        Me.llCancel.Size = New System.Drawing.Size(39, 13)
        Me.llCancel.TabIndex = 4
        Me.llCancel.TabStop = True
        Me.llCancel.Text = "Cancel"
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(0, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(838, 35)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "Getting info... (fetching video ids from 1 to 51 of 608)"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pb
        '
        Me.pb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb.Location = New System.Drawing.Point(245, 40)
        Me.pb.MarqueeAnimationSpeed = 10
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(326, 13)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pb.TabIndex = 2
        '
        'cbCheckAll
        '
        Me.cbCheckAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbCheckAll.AutoSize = True
        Me.cbCheckAll.Location = New System.Drawing.Point(8, 440)
        Me.cbCheckAll.Name = "cbCheckAll"
        Me.cbCheckAll.Size = New System.Drawing.Size(68, 17)
        Me.cbCheckAll.TabIndex = 1
        Me.cbCheckAll.Text = "Select all"
        Me.cbCheckAll.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.CheckBoxes = True
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTitle, Me.colDuration, Me.colRating, Me.colPublished})
        Me.lv.ContextMenuStrip = Me.cms
        Me.lv.FullRowSelect = True
        Me.lv.LargeImageList = Me.imageList
        Me.lv.Location = New System.Drawing.Point(3, 58)
        Me.lv.Name = "lv"
        Me.lv.ShowItemToolTips = True
        Me.lv.Size = New System.Drawing.Size(832, 378)
        Me.lv.SmallImageList = Me.imageList
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 514
        '
        'colDuration
        '
        Me.colDuration.Text = "Duration"
        Me.colDuration.Width = 96
        '
        'colRating
        '
        Me.colRating.Text = "Rating"
        '
        'colPublished
        '
        Me.colPublished.Text = "Published"
        Me.colPublished.Width = 130
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyURLToolStripMenuItem})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(127, 26)
        '
        'CopyURLToolStripMenuItem
        '
        Me.CopyURLToolStripMenuItem.Name = "CopyURLToolStripMenuItem"
        Me.CopyURLToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.CopyURLToolStripMenuItem.Text = "Copy URL"
        '
        'imageList
        '
        Me.imageList.Images.AddRange(New System.Drawing.Image() {My.Resources.Resources.locked, My.Resources.Resources.convert_complete1})
        Me.imageList.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList.Images.SetKeyName(0, "locked.png")
        Me.imageList.Images.SetKeyName(1, "convert_complete1.png")
        '
        'llChanelUrl
        '
        Me.llChanelUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llChanelUrl.AutoEllipsis = True
        Me.llChanelUrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.llChanelUrl.Location = New System.Drawing.Point(10, 509)
        Me.llChanelUrl.Name = "llChanelUrl"
        Me.llChanelUrl.Size = New System.Drawing.Size(627, 20)
        Me.llChanelUrl.TabIndex = 37
        Me.llChanelUrl.TabStop = True
        Me.llChanelUrl.Text = "http://www.youtube.com/user/JSTVFeichengwurao"
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnDownload.Enabled = False
        Me.btnDownload.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnDownload.Location = New System.Drawing.Point(656, 506)
        Me.btnDownload.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(116, 25)
        Me.btnDownload.TabIndex = 35
        Me.btnDownload.Title = "Add to Download"
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(778, 506)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 34
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(9, 32)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(842, 467)
        Me.CommMain1.TabIndex = 32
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
        Me.Commform1.Size = New System.Drawing.Size(863, 539)
        Me.Commform1.TabIndex = 31
        Me.Commform1.Title = "YouTube Channel"
        '
        'frmVideoChannel
        '
        Me.AcceptButton = Me.btnDownload
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(863, 539)
        Me.Controls.Add(Me.llChanelUrl)
        Me.Controls.Add(Me.pContainer)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmVideoChannel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "YouTube Channel"
        Me.pContainer.ResumeLayout(False)
        Me.pContainer.PerformLayout()
        Me.cms.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDownload As UC_Button
    Friend WithEvents btnCancel As UC_Button
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents pContainer As System.Windows.Forms.Panel
    Friend WithEvents lv As StreamingVideoRecorder.MyListView
    Friend WithEvents cbCheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRating As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPublished As System.Windows.Forms.ColumnHeader
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents llChanelUrl As System.Windows.Forms.LinkLabel
    Friend WithEvents llCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedCount As System.Windows.Forms.Label
    Friend WithEvents imageList As System.Windows.Forms.ImageList
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyURLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
