<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayer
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
        Me.player = New StreamingVideoRecorder.ctl_player()
        Me.PanelControl = New System.Windows.Forms.Panel()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.player_trackbar = New System.Windows.Forms.TrackBar()
        Me.lblPlayedTime = New System.Windows.Forms.Label()
        Me.PanelControl.SuspendLayout()
        CType(Me.player_trackbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'player
        '
        Me.player.BackColor = System.Drawing.Color.Black
        Me.player.cInfo = Nothing
        Me.player.Dock = System.Windows.Forms.DockStyle.Fill
        Me.player.KeepAspect = True
        Me.player.Location = New System.Drawing.Point(0, 0)
        Me.player.MediaInfo = Nothing
        Me.player.MediaType = StreamingVideoRecorder.Zenvitor.Mplayer.MediaFileType.BothVideoAndAudio
        Me.player.Name = "player"
        Me.player.PlayedSeconds = 0
        Me.player.ShowCrop = False
        Me.player.Size = New System.Drawing.Size(640, 360)
        Me.player.TabIndex = 0
        Me.player.VideoHeight = 360
        Me.player.VideoWidth = 640
        '
        'PanelControl
        '
        Me.PanelControl.Controls.Add(Me.btnPlay)
        Me.PanelControl.Controls.Add(Me.btnStop)
        Me.PanelControl.Controls.Add(Me.player_trackbar)
        Me.PanelControl.Controls.Add(Me.lblPlayedTime)
        Me.PanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl.Location = New System.Drawing.Point(0, 360)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(640, 40)
        Me.PanelControl.TabIndex = 1
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(6, 8)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(60, 24)
        Me.btnPlay.TabIndex = 0
        Me.btnPlay.Text = "Play"
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(70, 8)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(60, 24)
        Me.btnStop.TabIndex = 1
        Me.btnStop.Text = "Stop"
        '
        'player_trackbar
        '
        Me.player_trackbar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.player_trackbar.AutoSize = False
        Me.player_trackbar.Location = New System.Drawing.Point(136, 8)
        Me.player_trackbar.Maximum = 100
        Me.player_trackbar.Name = "player_trackbar"
        Me.player_trackbar.Size = New System.Drawing.Size(370, 24)
        Me.player_trackbar.TabIndex = 2
        Me.player_trackbar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblPlayedTime
        '
        Me.lblPlayedTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPlayedTime.Location = New System.Drawing.Point(510, 12)
        Me.lblPlayedTime.Name = "lblPlayedTime"
        Me.lblPlayedTime.Size = New System.Drawing.Size(124, 16)
        Me.lblPlayedTime.TabIndex = 3
        Me.lblPlayedTime.Text = "00:00:00 / 00:00:00"
        Me.lblPlayedTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.player)
        Me.Controls.Add(Me.PanelControl)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.MinimumSize = New System.Drawing.Size(360, 240)
        Me.Name = "frmPlayer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Player"
        Me.PanelControl.ResumeLayout(False)
        CType(Me.player_trackbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents player As StreamingVideoRecorder.ctl_player
    Friend WithEvents PanelControl As System.Windows.Forms.Panel
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents player_trackbar As System.Windows.Forms.TrackBar
    Friend WithEvents lblPlayedTime As System.Windows.Forms.Label
End Class
