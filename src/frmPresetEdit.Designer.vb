<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPresetEdit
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
        Me.lblProfile = New System.Windows.Forms.Label()
        Me.lblProfileName = New System.Windows.Forms.Label()
        Me.lblPresetName = New System.Windows.Forms.Label()
        Me.txtPresetName = New System.Windows.Forms.TextBox()
        Me.gbVideo = New System.Windows.Forms.GroupBox()
        Me.lblVideoCodec = New System.Windows.Forms.Label()
        Me.lblVideoCodecValue = New System.Windows.Forms.Label()
        Me.lblFrameSize = New System.Windows.Forms.Label()
        Me.cmbFrameSize = New System.Windows.Forms.ComboBox()
        Me.lblVideoBitrate = New System.Windows.Forms.Label()
        Me.cmbVideoBitrate = New System.Windows.Forms.ComboBox()
        Me.lblFrameRate = New System.Windows.Forms.Label()
        Me.cmbFrameRate = New System.Windows.Forms.ComboBox()
        Me.gbAudio = New System.Windows.Forms.GroupBox()
        Me.lblAudioCodec = New System.Windows.Forms.Label()
        Me.lblAudioCodecValue = New System.Windows.Forms.Label()
        Me.lblAudioBitrate = New System.Windows.Forms.Label()
        Me.cmbAudioBitrate = New System.Windows.Forms.ComboBox()
        Me.lblSampleRate = New System.Windows.Forms.Label()
        Me.cmbSampleRate = New System.Windows.Forms.ComboBox()
        Me.lblChannels = New System.Windows.Forms.Label()
        Me.cmbChannels = New System.Windows.Forms.ComboBox()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.btnCancel = New StreamingVideoRecorder.UC_Button()
        Me.gbVideo.SuspendLayout()
        Me.gbAudio.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProfile
        '
        Me.lblProfile.Location = New System.Drawing.Point(12, 15)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(110, 16)
        Me.lblProfile.TabIndex = 0
        Me.lblProfile.Text = "Profile:"
        '
        'lblProfileName
        '
        Me.lblProfileName.AutoEllipsis = True
        Me.lblProfileName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblProfileName.Location = New System.Drawing.Point(128, 15)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(220, 16)
        Me.lblProfileName.TabIndex = 1
        '
        'lblPresetName
        '
        Me.lblPresetName.Location = New System.Drawing.Point(12, 42)
        Me.lblPresetName.Name = "lblPresetName"
        Me.lblPresetName.Size = New System.Drawing.Size(110, 16)
        Me.lblPresetName.TabIndex = 2
        Me.lblPresetName.Text = "Name:"
        '
        'txtPresetName
        '
        Me.txtPresetName.Location = New System.Drawing.Point(128, 39)
        Me.txtPresetName.Name = "txtPresetName"
        Me.txtPresetName.Size = New System.Drawing.Size(220, 21)
        Me.txtPresetName.TabIndex = 3
        '
        'gbVideo
        '
        Me.gbVideo.Controls.Add(Me.lblVideoCodec)
        Me.gbVideo.Controls.Add(Me.lblVideoCodecValue)
        Me.gbVideo.Controls.Add(Me.lblFrameSize)
        Me.gbVideo.Controls.Add(Me.cmbFrameSize)
        Me.gbVideo.Controls.Add(Me.lblVideoBitrate)
        Me.gbVideo.Controls.Add(Me.cmbVideoBitrate)
        Me.gbVideo.Controls.Add(Me.lblFrameRate)
        Me.gbVideo.Controls.Add(Me.cmbFrameRate)
        Me.gbVideo.Location = New System.Drawing.Point(12, 70)
        Me.gbVideo.Name = "gbVideo"
        Me.gbVideo.Size = New System.Drawing.Size(336, 122)
        Me.gbVideo.TabIndex = 4
        Me.gbVideo.TabStop = False
        Me.gbVideo.Text = "Video"
        '
        'lblVideoCodec
        '
        Me.lblVideoCodec.Location = New System.Drawing.Point(10, 22)
        Me.lblVideoCodec.Name = "lblVideoCodec"
        Me.lblVideoCodec.Size = New System.Drawing.Size(100, 16)
        Me.lblVideoCodec.TabIndex = 0
        Me.lblVideoCodec.Text = "Video codec"
        '
        'lblVideoCodecValue
        '
        Me.lblVideoCodecValue.Location = New System.Drawing.Point(116, 22)
        Me.lblVideoCodecValue.Name = "lblVideoCodecValue"
        Me.lblVideoCodecValue.Size = New System.Drawing.Size(210, 16)
        Me.lblVideoCodecValue.TabIndex = 1
        '
        'lblFrameSize
        '
        Me.lblFrameSize.Location = New System.Drawing.Point(10, 46)
        Me.lblFrameSize.Name = "lblFrameSize"
        Me.lblFrameSize.Size = New System.Drawing.Size(100, 16)
        Me.lblFrameSize.TabIndex = 2
        Me.lblFrameSize.Text = "Frame size"
        '
        'cmbFrameSize
        '
        Me.cmbFrameSize.Location = New System.Drawing.Point(116, 43)
        Me.cmbFrameSize.Name = "cmbFrameSize"
        Me.cmbFrameSize.Size = New System.Drawing.Size(210, 21)
        Me.cmbFrameSize.TabIndex = 3
        '
        'lblVideoBitrate
        '
        Me.lblVideoBitrate.Location = New System.Drawing.Point(10, 72)
        Me.lblVideoBitrate.Name = "lblVideoBitrate"
        Me.lblVideoBitrate.Size = New System.Drawing.Size(100, 16)
        Me.lblVideoBitrate.TabIndex = 4
        Me.lblVideoBitrate.Text = "Bitrate"
        '
        'cmbVideoBitrate
        '
        Me.cmbVideoBitrate.Items.AddRange(New Object() {"", "400k", "600k", "800k", "1000k", "1500k", "2000k", "2500k", "4000k", "8000k"})
        Me.cmbVideoBitrate.Location = New System.Drawing.Point(116, 69)
        Me.cmbVideoBitrate.Name = "cmbVideoBitrate"
        Me.cmbVideoBitrate.Size = New System.Drawing.Size(210, 21)
        Me.cmbVideoBitrate.TabIndex = 5
        '
        'lblFrameRate
        '
        Me.lblFrameRate.Location = New System.Drawing.Point(10, 98)
        Me.lblFrameRate.Name = "lblFrameRate"
        Me.lblFrameRate.Size = New System.Drawing.Size(100, 16)
        Me.lblFrameRate.TabIndex = 6
        Me.lblFrameRate.Text = "Frame rate"
        '
        'cmbFrameRate
        '
        Me.cmbFrameRate.Items.AddRange(New Object() {"", "15", "20", "23.976", "24", "25", "29.97", "30", "50", "60"})
        Me.cmbFrameRate.Location = New System.Drawing.Point(116, 95)
        Me.cmbFrameRate.Name = "cmbFrameRate"
        Me.cmbFrameRate.Size = New System.Drawing.Size(210, 21)
        Me.cmbFrameRate.TabIndex = 7
        '
        'gbAudio
        '
        Me.gbAudio.Controls.Add(Me.lblAudioCodec)
        Me.gbAudio.Controls.Add(Me.lblAudioCodecValue)
        Me.gbAudio.Controls.Add(Me.lblAudioBitrate)
        Me.gbAudio.Controls.Add(Me.cmbAudioBitrate)
        Me.gbAudio.Controls.Add(Me.lblSampleRate)
        Me.gbAudio.Controls.Add(Me.cmbSampleRate)
        Me.gbAudio.Controls.Add(Me.lblChannels)
        Me.gbAudio.Controls.Add(Me.cmbChannels)
        Me.gbAudio.Location = New System.Drawing.Point(12, 198)
        Me.gbAudio.Name = "gbAudio"
        Me.gbAudio.Size = New System.Drawing.Size(336, 122)
        Me.gbAudio.TabIndex = 5
        Me.gbAudio.TabStop = False
        Me.gbAudio.Text = "Audio"
        '
        'lblAudioCodec
        '
        Me.lblAudioCodec.Location = New System.Drawing.Point(10, 22)
        Me.lblAudioCodec.Name = "lblAudioCodec"
        Me.lblAudioCodec.Size = New System.Drawing.Size(100, 16)
        Me.lblAudioCodec.TabIndex = 0
        Me.lblAudioCodec.Text = "Audio codec"
        '
        'lblAudioCodecValue
        '
        Me.lblAudioCodecValue.Location = New System.Drawing.Point(116, 22)
        Me.lblAudioCodecValue.Name = "lblAudioCodecValue"
        Me.lblAudioCodecValue.Size = New System.Drawing.Size(210, 16)
        Me.lblAudioCodecValue.TabIndex = 1
        '
        'lblAudioBitrate
        '
        Me.lblAudioBitrate.Location = New System.Drawing.Point(10, 46)
        Me.lblAudioBitrate.Name = "lblAudioBitrate"
        Me.lblAudioBitrate.Size = New System.Drawing.Size(100, 16)
        Me.lblAudioBitrate.TabIndex = 2
        Me.lblAudioBitrate.Text = "Bitrate"
        '
        'cmbAudioBitrate
        '
        Me.cmbAudioBitrate.Items.AddRange(New Object() {"", "64k", "96k", "128k", "160k", "192k", "256k", "320k"})
        Me.cmbAudioBitrate.Location = New System.Drawing.Point(116, 43)
        Me.cmbAudioBitrate.Name = "cmbAudioBitrate"
        Me.cmbAudioBitrate.Size = New System.Drawing.Size(210, 21)
        Me.cmbAudioBitrate.TabIndex = 3
        '
        'lblSampleRate
        '
        Me.lblSampleRate.Location = New System.Drawing.Point(10, 72)
        Me.lblSampleRate.Name = "lblSampleRate"
        Me.lblSampleRate.Size = New System.Drawing.Size(100, 16)
        Me.lblSampleRate.TabIndex = 4
        Me.lblSampleRate.Text = "Sample rate"
        '
        'cmbSampleRate
        '
        Me.cmbSampleRate.Items.AddRange(New Object() {"", "22050", "32000", "44100", "48000"})
        Me.cmbSampleRate.Location = New System.Drawing.Point(116, 69)
        Me.cmbSampleRate.Name = "cmbSampleRate"
        Me.cmbSampleRate.Size = New System.Drawing.Size(210, 21)
        Me.cmbSampleRate.TabIndex = 5
        '
        'lblChannels
        '
        Me.lblChannels.Location = New System.Drawing.Point(10, 98)
        Me.lblChannels.Name = "lblChannels"
        Me.lblChannels.Size = New System.Drawing.Size(100, 16)
        Me.lblChannels.TabIndex = 6
        Me.lblChannels.Text = "Channels"
        '
        'cmbChannels
        '
        Me.cmbChannels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChannels.Items.AddRange(New Object() {"", "1", "2"})
        Me.cmbChannels.Location = New System.Drawing.Point(116, 95)
        Me.cmbChannels.Name = "cmbChannels"
        Me.cmbChannels.Size = New System.Drawing.Size(210, 21)
        Me.cmbChannels.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(194, 332)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(274, 332)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmPresetEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 368)
        Me.Controls.Add(Me.lblProfile)
        Me.Controls.Add(Me.lblProfileName)
        Me.Controls.Add(Me.lblPresetName)
        Me.Controls.Add(Me.txtPresetName)
        Me.Controls.Add(Me.gbVideo)
        Me.Controls.Add(Me.gbAudio)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPresetEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preset editor"
        Me.gbVideo.ResumeLayout(False)
        Me.gbAudio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lblProfileName As System.Windows.Forms.Label
    Friend WithEvents lblPresetName As System.Windows.Forms.Label
    Friend WithEvents txtPresetName As System.Windows.Forms.TextBox
    Friend WithEvents gbVideo As System.Windows.Forms.GroupBox
    Friend WithEvents lblVideoCodec As System.Windows.Forms.Label
    Friend WithEvents lblVideoCodecValue As System.Windows.Forms.Label
    Friend WithEvents lblFrameSize As System.Windows.Forms.Label
    Friend WithEvents cmbFrameSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblVideoBitrate As System.Windows.Forms.Label
    Friend WithEvents cmbVideoBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrameRate As System.Windows.Forms.Label
    Friend WithEvents cmbFrameRate As System.Windows.Forms.ComboBox
    Friend WithEvents gbAudio As System.Windows.Forms.GroupBox
    Friend WithEvents lblAudioCodec As System.Windows.Forms.Label
    Friend WithEvents lblAudioCodecValue As System.Windows.Forms.Label
    Friend WithEvents lblAudioBitrate As System.Windows.Forms.Label
    Friend WithEvents cmbAudioBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblSampleRate As System.Windows.Forms.Label
    Friend WithEvents cmbSampleRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblChannels As System.Windows.Forms.Label
    Friend WithEvents cmbChannels As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnCancel As StreamingVideoRecorder.UC_Button
End Class
