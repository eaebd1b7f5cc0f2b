Imports StreamingVideoRecorder
Imports System.IO

Namespace Global.VideoDownloadCapture
    ''' <summary>
    ''' The Record tab: what to record (the screen or sound only), the region, the sound source,
    ''' the output folder, Start/Pause/Stop and the list of recorded files.
    ''' </summary>
    Public Class ctl_ScreenRecord
        Public Event Add2Convert As Add2ConvertEventHandler
        Public Event ActiveMainWindow()

        Public ASR As AudioSoundRecorder.AudioSoundRecorder
        Private _recStatus As RecordingStatus = RecordingStatus.Stopped

        Public Property isRestartedBySilience As Boolean = False
        Public Property PlayingStatus As PlayerStatus = PlayerStatus.Stopped

        Public Property RecStatus As RecordingStatus
            Get
                Return _recStatus
            End Get
            Set(ByVal value As RecordingStatus)
                _recStatus = value
                btnStartRecording.Enabled = value = RecordingStatus.Stopped OrElse value = RecordingStatus.Paused
                btnPause.Enabled = value = RecordingStatus.Recording
                btnStopRecording.Enabled = value = RecordingStatus.Recording OrElse value = RecordingStatus.Paused
                PanelSettings.Enabled = value = RecordingStatus.Stopped
            End Set
        End Property

        Public Sub Init()
            Try
                ASR = New AudioSoundRecorder.AudioSoundRecorder
                cmbRegion.SelectedIndex = 0
                cmbAudioInput.SelectedIndex = 0
                txtOutputFolder.Text = Config.Recording_OutputFolder
                RecStatus = RecordingStatus.Stopped
                LoadRecordedFiles()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Public Sub ChangeLanguageText()
            Try
                rbRecordScreen.Text = Lang.recordRecordScreen
                rbRecordAudio.Text = Lang.recordRecordAudio
                cbEnableAudio.Text = Lang.recordEnableAduio
                lblRegion.Text = Lang.recordRecordRegion & Func.MaoHao
                lblAudioInput.Text = Lang.recordAudioInput & Func.MaoHao
                lblOutput.Text = Lang.commOutput & Func.MaoHao
                Dim region As Integer = Math.Max(0, cmbRegion.SelectedIndex)
                cmbRegion.Items.Clear()
                cmbRegion.Items.AddRange(New Object() {Lang.recordRegionFullScreen, Lang.recordRegionCustomArea, Lang.recordRegionWindow, Lang.recordRecordAroundMouse})
                cmbRegion.SelectedIndex = region
                Dim input As Integer = Math.Max(0, cmbAudioInput.SelectedIndex)
                cmbAudioInput.Items.Clear()
                cmbAudioInput.Items.AddRange(New Object() {Lang.recordSystemSound, Lang.recordMicrophone, Lang.recordBothSystemsoundAndMicrophone})
                cmbAudioInput.SelectedIndex = input
                btnStartRecording.Title = Lang.btnStartRecording
                btnPause.Title = Lang.btnPause
                btnStopRecording.Title = Lang.btnStopRecording
                btnPlay.Title = Lang.btnPlay
                btnOpenFolder.Title = Lang.btnOpenFolder
                btnAddToConvert.Title = Lang.btnAddToConvert
                chFileName.Text = Lang.commFileName
                chSize.Text = Lang.commSize
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Public Sub StartRecording()
            RecStatus = RecordingStatus.Recording
        End Sub

        Public Sub PauseRecording()
            RecStatus = RecordingStatus.Paused
        End Sub

        Public Sub ResumeRecording()
            RecStatus = RecordingStatus.Recording
        End Sub

        Public Sub StopRecording()
            RecStatus = RecordingStatus.Stopped
            LoadRecordedFiles()
            RaiseEvent ActiveMainWindow()
        End Sub

        ''' <summary>
        ''' Lists the media files in the recording folder, newest first.
        ''' </summary>
        Private Sub LoadRecordedFiles()
            Try
                lvRecordedFiles.BeginUpdate()
                lvRecordedFiles.Items.Clear()
                If Directory.Exists(Config.Recording_OutputFolder) Then
                    For Each f As FileInfo In New DirectoryInfo(Config.Recording_OutputFolder).GetFiles.OrderByDescending(Function(x) x.LastWriteTime)
                        If Func.extNameAll.Contains(f.Extension.ToLower) Then
                            lvRecordedFiles.Items.Add(New ListViewItem({f.Name, Tools.FormatSizeFromByte(f.Length, 2)}) With {.Tag = f.FullName})
                        End If
                    Next
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            Finally
                lvRecordedFiles.EndUpdate()
            End Try
        End Sub

        Private Function SelectedFiles() As String()
            Return (From item As ListViewItem In lvRecordedFiles.SelectedItems Select CStr(item.Tag)).ToArray
        End Function

        Private Sub btnStartRecording_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartRecording.MyClick
            If RecStatus = RecordingStatus.Paused Then ResumeRecording() Else StartRecording()
        End Sub

        Private Sub btnPause_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPause.MyClick
            PauseRecording()
        End Sub

        Private Sub btnStopRecording_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnStopRecording.MyClick
            StopRecording()
        End Sub

        Private Sub btnPlay_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.MyClick, lvRecordedFiles.DoubleClick
            For Each f As String In SelectedFiles()
                Tools.OpenFolder(f)
            Next
        End Sub

        Private Sub btnOpenFolder_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFolder.MyClick
            Tools.OpenFolder(Config.Recording_OutputFolder)
        End Sub

        Private Sub btnAddToConvert_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddToConvert.MyClick
            Dim files As String() = SelectedFiles()
            If files.Length > 0 Then RaiseEvent Add2Convert(files)
        End Sub

        Private Sub rbRecordAudio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbRecordAudio.CheckedChanged
            cmbRegion.Enabled = Not rbRecordAudio.Checked
            cbEnableAudio.Enabled = Not rbRecordAudio.Checked
        End Sub

        Public Sub Mouse_Wheel(ByVal Point As Point, ByVal Delta As Integer)
            Try
                If lvRecordedFiles.RectangleToScreen(lvRecordedFiles.ClientRectangle).Contains(Point) AndAlso lvRecordedFiles.Items.Count > 0 Then
                    Dim index As Integer = lvRecordedFiles.TopItem.Index - Math.Sign(Delta) * 3
                    lvRecordedFiles.TopItem = lvRecordedFiles.Items(Math.Max(0, Math.Min(lvRecordedFiles.Items.Count - 1, index)))
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub
    End Class
End Namespace
