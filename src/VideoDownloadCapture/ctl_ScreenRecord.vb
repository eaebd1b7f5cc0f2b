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

        Public WithEvents ASR As AudioSoundRecorder.AudioSoundRecorder
        Private _recStatus As RecordingStatus = RecordingStatus.Stopped

        ''' <summary>
        ''' Set when a silence split starts a new file; read by RecordFileName and reset by
        ''' StartRecording.
        ''' </summary>
        Public Property isRestartedBySilience As Boolean = False
        Public Property PlayingStatus As PlayerStatus = PlayerStatus.Stopped

        Public Property RecStatus As RecordingStatus
            Get
                Return _recStatus
            End Get
            Set(ByVal value As RecordingStatus)
                _recStatus = value
                ' Start also serves as Resume while paused; the settings panel stays locked until
                ' the recording stops.
                btnStartRecording.Enabled = value = RecordingStatus.Stopped OrElse value = RecordingStatus.Paused
                btnPause.Enabled = value = RecordingStatus.Recording
                btnStopRecording.Enabled = value = RecordingStatus.Recording OrElse value = RecordingStatus.Paused
                PanelSettings.Enabled = value = RecordingStatus.Stopped
            End Set
        End Property

        Public Sub Init()
            Try
                ' Made first, since StartRecording refuses to start while ASR is Nothing.
                ASR = New AudioSoundRecorder.AudioSoundRecorder
                cmbRegion.SelectedIndex = 0
                cmbAudioInput.SelectedIndex = 0
                txtOutputFolder.Text = Config.Recording_OutputFolder
                ' Applies the stopped button states.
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
                lblRegion.Text = Lang.recordRecordRegion & Func.Colon
                lblAudioInput.Text = Lang.recordAudioInput & Func.Colon
                lblOutput.Text = Lang.commOutput & Func.Colon
                ' The selected indexes survive the reload because the recording code reads them by
                ' position; the item order must stay: region full screen 0, custom area 1, window
                ' 2, around mouse 3; input system sound 0, microphone 1, both 2.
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

        ''' <summary>
        ''' Ticks twice a second to check the trial limit and silence splits.
        ''' </summary>
        Private WithEvents TimerRecord As New Timer With {.Interval = 500}
        ''' <summary>
        ''' Second recorder, made only when both devices are recorded.
        ''' </summary>
        Private WithEvents _asr2 As AudioSoundRecorder.AudioSoundRecorder
        Private _recordFile As String = ""
        Private _recordRect As Rectangle
        Private _isVideo As Boolean
        ''' <summary>
        ''' Part paths in order of recording round, then device, as StartSoundPart adds them.
        ''' </summary>
        Private _soundParts As New List(Of String)
        ''' <summary>
        ''' Counts recorded time only: it stops while paused, so pauses neither use up trial time
        ''' nor count as silence.
        ''' </summary>
        Private ReadOnly _recordClock As New Stopwatch
        ''' <summary>
        ''' The sound an unregistered user may record (trialLimitation3).
        ''' </summary>
        Private Const TrialSoundSeconds As Integer = 180
        ''' <summary>
        ''' A peak at or below this is silence: -50 dB, the threshold of silenceremove in JoinSoundParts.
        ''' </summary>
        Private Const SilencePeak As Integer = 103
        ''' <summary>
        ''' Recorded time of the last loud peak; _heardSound says whether one came since the current
        ''' file began, and _fileStart is the recorded time at which that file began.
        ''' </summary>
        Private _lastSound As TimeSpan
        Private _heardSound As Boolean
        Private _fileStart As TimeSpan

        ''' <summary>
        ''' Picks the region (video) and the file name, then starts the capturer or the sound
        ''' recorders. Nothing starts when the region or the file name is cancelled.
        ''' </summary>
        Public Sub StartRecording()
            Try
                ' Only a stopped recorder starts here; a paused one resumes through
                ' ResumeRecording.
                If RecStatus <> RecordingStatus.Stopped Then Return
                isRestartedBySilience = False
                If Func.ACA Is Nothing OrElse ASR Is Nothing Then
                    Tools.MsgBox.Show(Lang.recordErrorNotReady, MsgboxType.Critical, False)
                    Return
                End If
                _isVideo = rbRecordScreen.Checked
                _recordRect = Screen.PrimaryScreen.Bounds
                Dim area As BytescoutScreenCapturingLib.CaptureAreaType = BytescoutScreenCapturingLib.CaptureAreaType.catScreen
                ' Any region but full screen asks for a rectangle; a cancelled or empty selection
                ' returns before anything starts.
                If _isVideo AndAlso cmbRegion.SelectedIndex > 0 Then
                    Using sel As New selectRecordRegion
                        If sel.ShowDialog() <> DialogResult.OK OrElse sel.SelectedImageRect.IsEmpty Then Return
                        _recordRect = sel.SelectedImageRect
                    End Using
                    ' Around mouse follows the pointer; custom area and window record the fixed
                    ' rectangle.
                    area = If(cmbRegion.SelectedIndex = 3, BytescoutScreenCapturingLib.CaptureAreaType.catMouse, BytescoutScreenCapturingLib.CaptureAreaType.catRegion)
                    If cmbRegion.SelectedIndex = 2 Then
                        ' Window mode previews the chosen rectangle, cut from a fresh screenshot,
                        ' before recording starts.
                        Using full As Image = SCapture.FullScreen(False), preview As New frmPrevewSelectedWindow(DirectCast(full, Bitmap).Clone(_recordRect, full.PixelFormat))
                            preview.ShowDialog()
                        End Using
                    End If
                End If
                ' Screen recordings are .mp4, sound-only recordings .mp3.
                _recordFile = RecordFileName(If(_isVideo, ".mp4", ".mp3"))
                If _recordFile = "" Then Return
                If Config.Recording_ShowHotkeyTips Then
                    Using tips As New frmRecordingTips
                        tips.ShowDialog()
                    End Using
                End If

                If _isVideo Then
                    With Func.Cap
                        .TemporaryFolder = Config.Recording_OutputFolder
                        .CapturingType = area
                        .CaptureRectLeft = _recordRect.X
                        .CaptureRectTop = _recordRect.Y
                        .CaptureRectWidth = _recordRect.Width
                        .CaptureRectHeight = _recordRect.Height
                        .CurrentWMVVideoCodecName = Config.Recording_ScreenVideoCodec
                        ' The setting is in kbps: "1500" gives 1500000.
                        .WMVVideoBitrate = CInt(Val(Config.Recording_ScreenVideoBitrate) * 1000)
                        .FPS = CSng(Val(Config.Recording_ScreenVideoFPS))
                        .CaptureMouseCursor = Config.Recording_Mouse_Enable
                        .AudioEnabled = cbEnableAudio.Checked
                        ' Each device of the chosen input becomes a source: the system-sound
                        ' device as the default monitor source, any other device as "default".
                        .AudioSources = (From d As Short In SoundDevices() Select If(d = Func.ACA.RecordingDevice.VirtualRecordingDevice_ID, "@DEFAULT_MONITOR@", "default")).ToArray
                        ' A negative saved codec means none was chosen: the 128 kbps default
                        ' format of codec 0 is used, and GetDefault_AudioFormat also selects codec
                        ' 0.
                        If Config.Recording_ScreenAudioCodec >= 0 Then
                            .CurrentWMVAudioCodec = Config.Recording_ScreenAudioCodec
                            .CurrentWMVAudioFormat = Config.Recording_ScreenAudioFormat
                        Else
                            .CurrentWMVAudioFormat = Tools.GetDefault.GetDefault_AudioFormat(Func.Cap, 0)
                        End If
                        ' Unregistered recordings carry the watermark text.
                        .OverlayText = If(Reg.Registered, "", Lang.recordWaterMark)
                        .OutputFileName = _recordFile
                        .Run()
                    End With
                    ' The capture follows the mouse Around mouse, so no frame stands at its first spot.
                    If Config.Recording_ShowBoundary AndAlso area <> BytescoutScreenCapturingLib.CaptureAreaType.catMouse Then
                        frmMain.frmSelect = New frmSelection(_recordRect)
                        frmMain.frmSelect.Show()
                    End If
                    If Config.Recording_ScreenMinimize Then frmMain.HideMe()
                Else
                    ' Each recording starts with no parts, no sound heard and its first file at
                    ' recorded time zero.
                    _soundParts.Clear()
                    _heardSound = False
                    _fileStart = TimeSpan.Zero
                    ' On failure RecStatus stays Stopped, so the buttons still offer Start.
                    If Not StartSoundPart() Then
                        Tools.MsgBox.Show(Lang.recordErrorCoundNotStart, MsgboxType.Critical, False)
                        Return
                    End If
                End If
                ' The microphone input records from the device; system sound and both record from
                ' playback.
                Func.ACA.Start(If(cmbAudioInput.SelectedIndex = 1, ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromDevice, ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromPlayback))
                Func.hasRecordedVideoOrAudio = True
                frmMain.isScreenRecording = _isVideo
                ' Restarted only here, so recorded time keeps counting across pauses and split
                ' files.
                _recordClock.Restart()
                TimerRecord.Start()
                RecStatus = RecordingStatus.Recording
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Public Sub PauseRecording()
            Try
                If RecStatus <> RecordingStatus.Recording Then Return
                If _isVideo Then
                    Func.Cap.Pause()
                    If frmMain.frmSelect IsNot Nothing Then frmMain.frmSelect.isPauseRecording = True
                Else
                    ' Sound pauses by ending the current parts; ResumeRecording starts a new round
                    ' of parts, and JoinSoundParts joins the rounds in order.
                    StopSoundPart()
                End If
                _recordClock.Stop()
                RecStatus = RecordingStatus.Paused
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Public Sub ResumeRecording()
            Try
                If RecStatus <> RecordingStatus.Paused Then Return
                If _isVideo Then
                    Func.Cap.Resume()
                    If frmMain.frmSelect IsNot Nothing Then frmMain.frmSelect.isPauseRecording = False
                Else
                    StartSoundPart()
                End If
                _recordClock.Start()
                RecStatus = RecordingStatus.Recording
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' Ends the recording and completes its file; a sound file shorter than
        ''' Recording_AudioFilterSeconds is dropped when Recording_AudioFilterEnable is on.
        ''' </summary>
        Public Sub StopRecording()
            Try
                If RecStatus = RecordingStatus.Stopped Then Return
                ' Stopped first, so no later tick acts on the ended recording.
                TimerRecord.Stop()
                _recordClock.Stop()
                If _isVideo Then
                    Func.Cap.Stop()
                    If frmMain.frmSelect IsNot Nothing Then
                        frmMain.frmSelect.Close()
                        frmMain.frmSelect = Nothing
                    End If
                Else
                    ' A paused sound recording has no running parts, but its finished parts are
                    ' still joined into the file.
                    EndSoundFile()
                End If
                Func.ACA.Stop()
                frmMain.isScreenRecording = False
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
            ' Outside the Try, so the buttons return to the stopped state even after an error.
            RecStatus = RecordingStatus.Stopped
            LoadRecordedFiles()
            RaiseEvent ActiveMainWindow()
        End Sub

        ''' <summary>
        ''' An unregistered sound recording ends at TrialSoundSeconds of recorded time, counted over
        ''' all its files. With Recording_AudioSplitBySilence (offered while Recording_AudioDiscardSilence
        ''' is on) a silence longer than Recording_AudioSplitSilenceMilliseconds after sound ends the
        ''' file and the recording goes on in a new one.
        ''' </summary>
        Private Sub TimerRecord_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerRecord.Tick
            Try
                ' Screen recordings have neither the trial time limit nor silence splitting here.
                If _isVideo Then Return
                ' The clock excludes pauses and is not reset by splits, so the 180 seconds cover
                ' all files of one recording.
                If Not Reg.Registered AndAlso _recordClock.Elapsed.TotalSeconds >= TrialSoundSeconds Then
                    StopRecording()
                ElseIf RecStatus = RecordingStatus.Recording AndAlso Config.Recording_AudioDiscardSilence AndAlso Config.Recording_AudioSplitBySilence AndAlso _heardSound AndAlso (_recordClock.Elapsed - _lastSound).TotalMilliseconds > Val(Config.Recording_AudioSplitSilenceMilliseconds) Then
                    EndSoundFile()
                    ' Set before RecordFileName, so the new file is named automatically to the
                    ' millisecond, with no dialog.
                    isRestartedBySilience = True
                    _heardSound = False
                    ' The short-file filter in EndSoundFile measures each file from here.
                    _fileStart = _recordClock.Elapsed
                    _recordFile = RecordFileName(".mp3")
                    StartSoundPart()
                    LoadRecordedFiles()
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Private Sub ASR_VUMeterValueChange(ByVal sender As Object, ByVal e As AudioSoundRecorder.VUMeterValueChangeEventArgs) Handles ASR.VUMeterValueChange, _asr2.VUMeterValueChange
            ' The louder channel decides; both recorders report here, so sound on either device
            ' counts.
            If Math.Max(e.nPeakLeft, e.nPeakRight) <= SilencePeak Then Return
            _heardSound = True
            ' Stored as recorded time, so it compares with the clock in TimerRecord_Tick.
            _lastSound = _recordClock.Elapsed
        End Sub

        ''' <summary>
        ''' A new name in Recording_OutputFolder (Auto, and always for a file restarted by silence,
        ''' named to the millisecond), or the one the user gives (Ask); "" when cancelled.
        ''' </summary>
        Private Function RecordFileName(ByVal ext As String) As String
            ' Created even in Ask mode, so the dialog opens in an existing folder.
            Directory.CreateDirectory(Config.Recording_OutputFolder)
            Dim name As String = "Record_" & Tools.GetAutoNameFromTime(isRestartedBySilience) & ext
            If Config.Recording_OutputNameType = RecordingFileNameType.Auto OrElse isRestartedBySilience Then Return Path.Combine(Config.Recording_OutputFolder, name)
            ' In Ask mode the proposed name can be changed and any folder chosen.
            Using dlg As New SaveFileDialog With {.InitialDirectory = Config.Recording_OutputFolder, .FileName = name, .Filter = "*" & ext & "|*" & ext}
                If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
            End Using
            Return ""
        End Function

        ''' <summary>
        ''' The recording devices of the chosen sound input: system sound, microphone or both.
        ''' </summary>
        Private Function SoundDevices() As Short()
            Dim system As Short = CShort(Func.ACA.RecordingDevice.VirtualRecordingDevice_ID)
            Dim mic As Short = CShort(Func.ACA.RecordingDevice.MicrophoneID)
            Select Case cmbAudioInput.SelectedIndex
                ' Any other index, including none selected, records system sound.
                Case 1 : Return {mic}
                ' The order matters: device 0 uses ASR and device 1 _asr2 in StartSoundPart.
                Case 2 : Return {system, mic}
            End Select
            Return {system}
        End Function

        ''' <summary>
        ''' Each device records a WAV part of its own; JoinSoundParts makes the file of them.
        ''' </summary>
        Private Function StartSoundPart() As Boolean
            Dim devices As Short() = SoundDevices()
            If devices.Length > 1 AndAlso _asr2 Is Nothing Then _asr2 = New AudioSoundRecorder.AudioSoundRecorder
            Dim recorders As AudioSoundRecorder.AudioSoundRecorder() = {ASR, _asr2}
            For i As Integer = 0 To devices.Length - 1
                ' The round is the number of parts so far divided by the device count: with both
                ' devices, the round after one pause writes "Record_x.part1.0.wav" and
                ' "Record_x.part1.1.wav".
                Dim part As String = Path.ChangeExtension(_recordFile, String.Format(".part{0}.{1}.wav", _soundParts.Count \ devices.Length, i))
                ' Each part re-initialises its recorder in continuous PCM mode, so the parts are
                ' WAV files.
                recorders(i).InitRecordingSystem()
                recorders(i).SetRecordingMode(AudioSoundRecorder.enumRecordingModes.CONTINUOUS_RECORDING)
                recorders(i).EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.efPCM
                recorders(i).DisplayVUMeter.Create(IntPtr.Zero)
                recorders(i).DisplayVUMeter.Show(True)
                ' The microphone uses its own channel; the system-sound device uses the virtual
                ' device's channel.
                Dim channel As Short = CShort(If(devices(i) = Func.ACA.RecordingDevice.MicrophoneID, Func.ACA.RecordingDevice.MicrophoneChannelID, Func.ACA.RecordingDevice.VirtualRecordingDevice_Channel_ID))
                ' The first device that fails to start ends the call with False.
                If recorders(i).StartFromDirectSoundDevice(devices(i), channel, part) <> AudioSoundRecorder.enumErrorCodes.NO_ERROR Then Return False
                _soundParts.Add(part)
            Next
            Return True
        End Function

        Private Sub StopSoundPart()
            ASR.Stop()
            ' The second recorder exists only once a two-device recording has started.
            If _asr2 IsNot Nothing Then _asr2.Stop()
        End Sub

        ''' <summary>
        ''' Completes the current sound file; it is dropped when shorter than
        ''' Recording_AudioFilterSeconds while Recording_AudioFilterEnable is on, and when no sound
        ''' was heard while Recording_AudioDiscardSilence is on (nothing is left of it).
        ''' </summary>
        Private Sub EndSoundFile()
            ' Recorders stop first, so the WAV parts are complete before they are joined.
            StopSoundPart()
            JoinSoundParts()
            ' Measured in recorded time since the file began: with a 5-second filter, a file of 3
            ' recorded seconds is deleted.
            If ((Config.Recording_AudioFilterEnable AndAlso (_recordClock.Elapsed - _fileStart).TotalSeconds < Val(Config.Recording_AudioFilterSeconds)) OrElse (Config.Recording_AudioDiscardSilence AndAlso Not _heardSound)) AndAlso File.Exists(_recordFile) Then File.Delete(_recordFile)
        End Sub

        ''' <summary>
        ''' Joins each device's parts in order, mixes the devices, drops the silence when
        ''' Recording_AudioDiscardSilence is on, and encodes the file; the parts are then deleted.
        ''' </summary>
        Private Sub JoinSoundParts()
            Dim devices As Integer = SoundDevices().Length
            ' Parts per device, that is the number of rounds.
            Dim count As Integer = _soundParts.Count \ devices
            ' Inputs go in _soundParts order, so input k * devices + d is round k of device d.
            Dim args As String = "-nostdin -y -hide_banner -loglevel error" & String.Concat(_soundParts.Select(Function(f) " -i """ & f & """"))
            Dim filter As String = ""
            For d As Integer = 0 To devices - 1
                For k As Integer = 0 To count - 1
                    ' With 2 devices and 2 rounds the filter becomes
                    ' "[0:a][2:a]concat=n=2:v=0:a=1[d0];[1:a][3:a]concat=n=2:v=0:a=1[d1];[d0][d1]amix=inputs=2".
                    filter &= "[" & (k * devices + d) & ":a]"
                Next
                filter &= "concat=n=" & count & ":v=0:a=1[d" & d & "];"
            Next
            ' With one device anull passes the stream through unchanged, so the [out] label always
            ' has a filter to attach to.
            filter &= String.Concat(Enumerable.Range(0, devices).Select(Function(d) "[d" & d & "]")) & If(devices > 1, "amix=inputs=" & devices, "anull")
            ' Removes every stretch of at least one second below -50 dB, wherever it falls in the
            ' file.
            If Config.Recording_AudioDiscardSilence Then filter &= ",silenceremove=stop_periods=-1:stop_duration=1:stop_threshold=-50dB"
            ' -y overwrites the target, and the output format follows the extension of
            ' _recordFile.
            args &= " -filter_complex """ & filter & "[out]"" -map ""[out]"" """ & _recordFile & """"
            Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, Func.FFMpegName), args) With {.UseShellExecute = False, .CreateNoWindow = True}
            Using p As Process = Process.Start(psi)
                ' Blocks until encoding ends, so the file is complete before EndSoundFile checks
                ' or deletes it.
                p.WaitForExit()
            End Using
            ' The parts are deleted whether or not encoding succeeded.
            For Each f As String In _soundParts
                If File.Exists(f) Then File.Delete(f)
            Next
            _soundParts.Clear()
        End Sub

        ''' <summary>
        ''' Lists the media files in the recording folder, newest first.
        ''' </summary>
        Private Sub LoadRecordedFiles()
            Try
                lvRecordedFiles.BeginUpdate()
                lvRecordedFiles.Items.Clear()
                If Directory.Exists(Config.Recording_OutputFolder) Then
                    ' Top-level files only, most recently written first.
                    For Each f As FileInfo In New DirectoryInfo(Config.Recording_OutputFolder).GetFiles.OrderByDescending(Function(x) x.LastWriteTime)
                        ' The extension is lower-cased before the lookup, so ".MP4" matches
                        ' ".mp4".
                        If Func.extNameAll.Contains(f.Extension.ToLower) Then
                            ' The full path goes in Tag, which SelectedFiles reads.
                            lvRecordedFiles.Items.Add(New ListViewItem({f.Name, Tools.FormatSizeFromByte(f.Length, 2)}) With {.Tag = f.FullName})
                        End If
                    Next
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            Finally
                ' In Finally, so the list is never left in update mode.
                lvRecordedFiles.EndUpdate()
            End Try
        End Sub

        Private Function SelectedFiles() As String()
            Return (From item As ListViewItem In lvRecordedFiles.SelectedItems Select CStr(item.Tag)).ToArray
        End Function

        Private Sub btnStartRecording_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartRecording.MyClick
            ' The same button starts a new recording or resumes a paused one.
            If RecStatus = RecordingStatus.Paused Then ResumeRecording() Else StartRecording()
        End Sub

        Private Sub btnPause_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPause.MyClick
            PauseRecording()
        End Sub

        Private Sub btnStopRecording_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnStopRecording.MyClick
            StopRecording()
        End Sub

        ''' <summary>
        ''' Plays the first selected file in the player window, as the Download tab does.
        ''' </summary>
        Private Sub btnPlay_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.MyClick, lvRecordedFiles.DoubleClick
            Try
                Dim files As String() = SelectedFiles()
                If files.Length = 0 Then Return
                Dim f As New frmPlayer
                ' Only the first selected file is played, and the player is shown without waiting
                ' for it to close.
                f.Init(files(0))
                f.Show()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Private Sub btnOpenFolder_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFolder.MyClick
            Tools.OpenFolder(Config.Recording_OutputFolder)
        End Sub

        Private Sub btnAddToConvert_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddToConvert.MyClick
            Dim files As String() = SelectedFiles()
            ' Nothing is raised when no file is selected.
            If files.Length > 0 Then RaiseEvent Add2Convert(files)
        End Sub

        Private Sub rbRecordAudio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbRecordAudio.CheckedChanged
            ' Region and recorded sound apply only to screen recording.
            cmbRegion.Enabled = Not rbRecordAudio.Checked
            cbEnableAudio.Enabled = Not rbRecordAudio.Checked
        End Sub

        Public Sub Mouse_Wheel(ByVal Point As Point, ByVal Delta As Integer)
            Try
                ' Point is in screen coordinates, so the list's client area is converted to screen
                ' coordinates before the test.
                If lvRecordedFiles.RectangleToScreen(lvRecordedFiles.ClientRectangle).Contains(Point) AndAlso lvRecordedFiles.Items.Count > 0 Then
                    ' Three rows per wheel step whatever its size: Delta 120 with the top row at
                    ' 10 scrolls up to row 7; the result is clamped to the list.
                    Dim index As Integer = lvRecordedFiles.TopItem.Index - Math.Sign(Delta) * 3
                    lvRecordedFiles.TopItem = lvRecordedFiles.Items(Math.Max(0, Math.Min(lvRecordedFiles.Items.Count - 1, index)))
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub
    End Class
End Namespace
