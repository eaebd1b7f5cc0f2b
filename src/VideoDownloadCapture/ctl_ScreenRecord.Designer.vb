Namespace Global.VideoDownloadCapture
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl_ScreenRecord
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelSettings = New System.Windows.Forms.Panel()
        Me.rbRecordScreen = New System.Windows.Forms.RadioButton()
        Me.cbEnableAudio = New System.Windows.Forms.CheckBox()
        Me.rbRecordAudio = New System.Windows.Forms.RadioButton()
        Me.lblRegion = New System.Windows.Forms.Label()
        Me.cmbRegion = New System.Windows.Forms.ComboBox()
        Me.lblAudioInput = New System.Windows.Forms.Label()
        Me.cmbAudioInput = New System.Windows.Forms.ComboBox()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.txtOutputFolder = New System.Windows.Forms.TextBox()
        Me.btnStartRecording = New StreamingVideoRecorder.UC_Button()
        Me.btnPause = New StreamingVideoRecorder.UC_Button()
        Me.btnStopRecording = New StreamingVideoRecorder.UC_Button()
        Me.lvRecordedFiles = New System.Windows.Forms.ListView()
        Me.btnPlay = New StreamingVideoRecorder.UC_Button()
        Me.btnOpenFolder = New StreamingVideoRecorder.UC_Button()
        Me.btnAddToConvert = New StreamingVideoRecorder.UC_Button()
        Me.chFileName = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.PanelSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSettings
        '
        Me.PanelSettings.Controls.Add(Me.rbRecordScreen)
        Me.PanelSettings.Controls.Add(Me.cbEnableAudio)
        Me.PanelSettings.Controls.Add(Me.rbRecordAudio)
        Me.PanelSettings.Controls.Add(Me.lblRegion)
        Me.PanelSettings.Controls.Add(Me.cmbRegion)
        Me.PanelSettings.Controls.Add(Me.lblAudioInput)
        Me.PanelSettings.Controls.Add(Me.cmbAudioInput)
        Me.PanelSettings.Controls.Add(Me.lblOutput)
        Me.PanelSettings.Controls.Add(Me.txtOutputFolder)
        Me.PanelSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSettings.Location = New System.Drawing.Point(0, 0)
        Me.PanelSettings.Name = "PanelSettings"
        Me.PanelSettings.Size = New System.Drawing.Size(872, 150)
        '
        'rbRecordScreen
        '
        Me.rbRecordScreen.Checked = True
        Me.rbRecordScreen.Text = "Record Screen"
        Me.rbRecordScreen.Location = New System.Drawing.Point(20, 15)
        Me.rbRecordScreen.Name = "rbRecordScreen"
        Me.rbRecordScreen.Size = New System.Drawing.Size(170, 20)
        '
        'cbEnableAudio
        '
        Me.cbEnableAudio.Checked = True
        Me.cbEnableAudio.Text = "With audio"
        Me.cbEnableAudio.Location = New System.Drawing.Point(200, 15)
        Me.cbEnableAudio.Name = "cbEnableAudio"
        Me.cbEnableAudio.Size = New System.Drawing.Size(170, 20)
        '
        'rbRecordAudio
        '
        Me.rbRecordAudio.Text = "Record only audio"
        Me.rbRecordAudio.Location = New System.Drawing.Point(20, 40)
        Me.rbRecordAudio.Name = "rbRecordAudio"
        Me.rbRecordAudio.Size = New System.Drawing.Size(170, 20)
        '
        'lblRegion
        '
        Me.lblRegion.Text = "Record region:"
        Me.lblRegion.Location = New System.Drawing.Point(20, 75)
        Me.lblRegion.Name = "lblRegion"
        Me.lblRegion.Size = New System.Drawing.Size(115, 20)
        '
        'cmbRegion
        '
        Me.cmbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegion.Items.AddRange(New Object() {"Full screen", "Custom area", "Select window", "Around mouse"})
        Me.cmbRegion.Location = New System.Drawing.Point(140, 72)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(220, 21)
        '
        'lblAudioInput
        '
        Me.lblAudioInput.Text = "Audio input:"
        Me.lblAudioInput.Location = New System.Drawing.Point(20, 105)
        Me.lblAudioInput.Name = "lblAudioInput"
        Me.lblAudioInput.Size = New System.Drawing.Size(115, 20)
        '
        'cmbAudioInput
        '
        Me.cmbAudioInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudioInput.Items.AddRange(New Object() {"System sound", "Microphone", "Both system sound and microphone"})
        Me.cmbAudioInput.Location = New System.Drawing.Point(140, 102)
        Me.cmbAudioInput.Name = "cmbAudioInput"
        Me.cmbAudioInput.Size = New System.Drawing.Size(220, 21)
        '
        'lblOutput
        '
        Me.lblOutput.Text = "Output:"
        Me.lblOutput.Location = New System.Drawing.Point(400, 75)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(80, 20)
        '
        'txtOutputFolder
        '
        Me.txtOutputFolder.ReadOnly = True
        Me.txtOutputFolder.Location = New System.Drawing.Point(480, 72)
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Size = New System.Drawing.Size(370, 21)
        '
        'btnStartRecording
        '
        Me.btnStartRecording.Title = "Start recording"
        Me.btnStartRecording.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnStartRecording.Location = New System.Drawing.Point(20, 160)
        Me.btnStartRecording.Name = "btnStartRecording"
        Me.btnStartRecording.Size = New System.Drawing.Size(130, 30)
        '
        'btnPause
        '
        Me.btnPause.Title = "Pause"
        Me.btnPause.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnPause.Location = New System.Drawing.Point(160, 160)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(130, 30)
        '
        'btnStopRecording
        '
        Me.btnStopRecording.Title = "Stop recording"
        Me.btnStopRecording.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnStopRecording.Location = New System.Drawing.Point(300, 160)
        Me.btnStopRecording.Name = "btnStopRecording"
        Me.btnStopRecording.Size = New System.Drawing.Size(130, 30)
        '
        'lvRecordedFiles
        '
        Me.lvRecordedFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRecordedFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFileName, Me.chSize})
        Me.lvRecordedFiles.FullRowSelect = True
        Me.lvRecordedFiles.HideSelection = False
        Me.lvRecordedFiles.View = System.Windows.Forms.View.Details
        Me.lvRecordedFiles.Location = New System.Drawing.Point(20, 200)
        Me.lvRecordedFiles.Name = "lvRecordedFiles"
        Me.lvRecordedFiles.Size = New System.Drawing.Size(832, 260)
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPlay.Title = "Play"
        Me.btnPlay.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnPlay.Location = New System.Drawing.Point(20, 470)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(130, 30)
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Title = "Open Folder"
        Me.btnOpenFolder.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnOpenFolder.Location = New System.Drawing.Point(160, 470)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(130, 30)
        '
        'btnAddToConvert
        '
        Me.btnAddToConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddToConvert.Title = "Add to Convert"
        Me.btnAddToConvert.BackColor = System.Drawing.Color.FromArgb(83, 157, 193)
        Me.btnAddToConvert.Location = New System.Drawing.Point(300, 470)
        Me.btnAddToConvert.Name = "btnAddToConvert"
        Me.btnAddToConvert.Size = New System.Drawing.Size(130, 30)
        '
        'chFileName
        '
        Me.chFileName.Text = "File Name"
        Me.chFileName.Width = 600
        '
        'chSize
        '
        Me.chSize.Text = "Size"
        Me.chSize.Width = 120
        '
        'ctl_ScreenRecord
        '
        Me.Controls.Add(Me.btnAddToConvert)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.lvRecordedFiles)
        Me.Controls.Add(Me.btnStopRecording)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.btnStartRecording)
        Me.Controls.Add(Me.PanelSettings)
        Me.Name = "ctl_ScreenRecord"
        Me.Size = New System.Drawing.Size(872, 509)
        Me.PanelSettings.ResumeLayout(False)
        Me.PanelSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSettings As System.Windows.Forms.Panel
    Friend WithEvents rbRecordScreen As System.Windows.Forms.RadioButton
    Friend WithEvents cbEnableAudio As System.Windows.Forms.CheckBox
    Friend WithEvents rbRecordAudio As System.Windows.Forms.RadioButton
    Friend WithEvents lblRegion As System.Windows.Forms.Label
    Friend WithEvents cmbRegion As System.Windows.Forms.ComboBox
    Friend WithEvents lblAudioInput As System.Windows.Forms.Label
    Friend WithEvents cmbAudioInput As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents txtOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnStartRecording As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnPause As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnStopRecording As StreamingVideoRecorder.UC_Button
    Friend WithEvents lvRecordedFiles As System.Windows.Forms.ListView
    Friend WithEvents btnPlay As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnOpenFolder As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnAddToConvert As StreamingVideoRecorder.UC_Button
    Friend WithEvents chFileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader

End Class
End Namespace
