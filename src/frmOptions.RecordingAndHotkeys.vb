' Moves the recording, audio-device, hotkey, advanced and account settings of the options form
' between the stored settings (Config, Func.ACA, GarvoVia.ZenvitorAccounts) and the form's
' controls. Each Init routine fills controls from stored values, and each Save routine writes
' control state back. InitScreenRecording calls InitAudioSource only when at least one device
' exists. The two test buttons use their ImageIndex as a running flag (0 idle, 1 running) that
' StartTest and StopTest both read and set. Most routines catch exceptions and pass them to
' Tools.log, so a failure part way through leaves the later controls unset.
Imports System.IO

Partial Public Class frmOptions
    Inherits Form

#Region "Audio Source"
    Private Sub cmbPlaybackDevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlaybackDevice.SelectedIndexChanged
        Try
            ' A cleared selection gives Nothing, which is filtered below. The chosen device is
            ' written to Func.ACA straight away, so a test started next uses it without waiting
            ' for Save.
            Dim provider = CType(cmbPlaybackDevice.SelectedItem, ZenvitorCoreAudio.ZenvitorCoreAudio.PlaybackDeviceInfo)
            If provider IsNot Nothing Then
                Func.ACA.PlaybackDevice.DefaultPlaybackDevice_ID = provider.ID
                Func.ACA.PlaybackDevice.DefaultPlaybackDevice_Name = provider.FullName
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cmbRecordingDevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRecordingDevice.SelectedIndexChanged
        Try
            ' Both the ID and the ChannelID are stored, because one recording device can list
            ' several channels as separate combo entries.
            Dim provider = CType(cmbRecordingDevice.SelectedItem, ZenvitorCoreAudio.ZenvitorCoreAudio.RecordingDeviceInfo)
            If provider IsNot Nothing Then
                Func.ACA.RecordingDevice.MicrophoneID = provider.ID
                Func.ACA.RecordingDevice.MicrophoneChannelID = provider.ChannelID
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub InitAudioSource()
        Try
            ' CShort throws if an ID is outside the Short range. The Catch then logs it and skips
            ' filling both combos.
            default_playbackDeviceIndex = CShort(Func.ACA.PlaybackDevice.DefaultPlaybackDevice_ID)
            default_playbackDeviceName = Func.ACA.PlaybackDevice.DefaultPlaybackDevice_Name
            default_recordingDeviceIndex = CShort(Func.ACA.RecordingDevice.MicrophoneID)
            default_recordingDeviceChannelIndex = CShort(Func.ACA.RecordingDevice.MicrophoneChannelID)
            If Func.ACA.PlaybackDevice.HasPlaybackDevice Then
                With cmbPlaybackDevice
                    .Items.Clear()
                    For Each item As ZenvitorCoreAudio.ZenvitorCoreAudio.PlaybackDeviceInfo In Func.ACA.PlaybackDevice.Devices
                        ' Virtual devices are left out of the list. The default is only selected
                        ' if it is one of the listed items, so a virtual default leaves the combo
                        ' with no selection.
                        If item.DeviceType <> ZenvitorCoreAudio.ZenvitorCoreAudio.DeviceType.VirtualDevice Then
                            .Items.Add(item)
                            If item.ID = Func.ACA.PlaybackDevice.DefaultPlaybackDevice_ID Then
                                .SelectedItem = item
                            End If
                        End If
                    Next
                End With
            End If
            If Func.ACA.RecordingDevice.HasRecordingDevice Then
                With cmbRecordingDevice
                    .Items.Clear()
                    For Each item As ZenvitorCoreAudio.ZenvitorCoreAudio.RecordingDeviceInfo In Func.ACA.RecordingDevice.Devices
                        ' Devices whose DeviceType equals enumeration value 4 are not offered.
                        If item.DeviceType <> CType(4, ZenvitorCoreAudio.ZenvitorCoreAudio.DeviceType) Then
                            .Items.Add(item)
                            ' The entry only matches when both the device ID and the channel ID
                            ' equal the stored microphone, because one device can appear once per
                            ' channel.
                            If item.ID = Func.ACA.RecordingDevice.MicrophoneID AndAlso item.ChannelID = Func.ACA.RecordingDevice.MicrophoneChannelID Then
                                .SelectedItem = item
                            End If
                        End If
                    Next
                End With
            End If
            ' The test buttons follow their combos, so a side with no listed device cannot be
            ' tested.
            cmbRecordingDevice.Enabled = cmbRecordingDevice.Items.Count > 0
            btnTestDeviceSound.Enabled = cmbRecordingDevice.Enabled

            cmbPlaybackDevice.Enabled = cmbPlaybackDevice.Items.Count > 0
            btnTestSystemSound.Enabled = cmbPlaybackDevice.Enabled
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Screen Recording Handler"
    Private Sub InitScreenRecording()
        Try
            ' The whole audio-source group is disabled only when both recording and playback
            ' devices are missing. If either exists, the combos are filled.
            If Not Func.ACA.RecordingDevice.HasRecordingDevice And Not Func.ACA.PlaybackDevice.HasPlaybackDevice Then
                gRecordingAudioSource.Enabled = False
            Else
                InitAudioSource()
                gRecordingAudioSource.Enabled = True
            End If

            Select Case Config.Recording_OutputNameType
                Case RecordingFileNameType.Auto
                    cbAutoGenerate.Checked = True
                Case RecordingFileNameType.Ask
                    cbAutoGenerate.Checked = False
            End Select

            cbShowRecordingBoundary.Checked = Config.Recording_ShowBoundary
            cbMinimizeWhenRecording.Checked = Config.Recording_ScreenMinimize
            cbRecordMouseCursor.Checked = Config.Recording_Mouse_Enable
            Dim siCount As Integer
            ' If any stored codec value is missing or marked -1, all three values are replaced
            ' together from Tools.GetDefault. An audio codec or format saved as -1 (no selection,
            ' see SaveScreenRecording) therefore restores the defaults the next time the form
            ' opens.
            If Config.Recording_ScreenVideoCodec = "" Or Config.Recording_ScreenAudioCodec = -1 Or Config.Recording_ScreenAudioFormat = -1 Or Config.Recording_ScreenAudioCodec > Func.Cap.AudioCodecsCount Then
                Dim list As SortedList = Tools.GetDefault.GetDefault_VideoAudioCodec_AudioFormat(Func.Cap)
                Config.Recording_ScreenVideoCodec = CStr(list("video_codec"))
                Config.Recording_ScreenAudioCodec = CStr(list("audio_codec"))
                Config.Recording_ScreenAudioFormat = CStr(list("audio_format"))
            End If
            '    111. VideoCodec's name string
            '    222. VideoCodec's total
            '    ***This part is used for setting the Codec box***

            With cmbVideoCodecs
                .Items.Clear()
                ' CodecCount is the position in the filtered combo, not the codec index i. For
                ' codecs [A, "Image X", B], B has i = 2 but must be selected as index 1.
                Dim CodecCount As Integer = 0
                For i As Integer = 0 To Func.Cap.WMVVideoCodecsCount - 1
                    Dim strCodec As String = Func.Cap.GetWMVVideoCodecName(i)
                    ' Codecs whose name contains "image" in any letter case are hidden from the
                    ' list.
                    If Not strCodec.ToLower.Contains("image") Then
                        .Items.Add(strCodec)
                        If strCodec = Config.Recording_ScreenVideoCodec Then
                            .SelectedIndex = CodecCount
                        End If
                        CodecCount += 1
                    End If
                Next

                ' If the stored codec name matched nothing, the last listed codec is selected, so
                ' the combo never stays blank when codecs exist.
                If .Items.Count > 0 Then
                    If .Text = "" Then
                        .SelectedIndex = .Items.Count - 1
                    End If
                End If
            End With

            '    111. Bitrates
            '    ***This part is used for setting the Bitrate***
            With cbVideoBitrate
                .BeginUpdate()
                .Items.Clear()
                For siCount = 0 To Config.Video_Output_Bitrate.Length - 1
                    .Items.Add(Config.Video_Output_Bitrate(siCount))
                Next
                ' Text is set directly, so a bitrate that is not in the preset list still shows as
                ' typed.
                .Text = Config.Recording_ScreenVideoBitrate
                .EndUpdate()
            End With


            '    111. Frame rate
            '    ***This part is used for setting the Framerate***
            With cbVideoFPS
                .BeginUpdate()
                .Items.Clear()
                .Items.AddRange(Config.Video_Output_FPS)
                ' Parsing and reprinting gives a normalized number, e.g. "30.0" shows as "30". A
                ' non-numeric value throws and skips the rest of this routine.
                .Text = CStr(Double.Parse(Config.Recording_ScreenVideoFPS))
                .EndUpdate()
            End With

            If Func.Cap.AudioDeviceCount > 0 Then
                With cmbAudioCodecs
                    .Items.Clear()
                    For siCount = 0 To Func.Cap.WMVAudioCodecsCount - 1
                        .Items.Add(Func.Cap.GetWMVAudioCodecName(siCount))
                        ' The audio codec is stored as a list index in string form, unlike the
                        ' video codec, which is stored by name. For example, "2" selects the third
                        ' codec.
                        If CDbl(Config.Recording_ScreenAudioCodec) = siCount Then
                            .SelectedIndex = siCount
                        End If
                    Next
                    If .Items.Count > 0 Then
                        If .Text = "" Then
                            .SelectedIndex = .Items.Count - 1
                        End If
                    End If

                End With
                ' The output audio format group is usable only when Func.Cap reports at least one
                ' audio device.
                GroupBoxOutputAudioFormat.Enabled = True
            Else
                GroupBoxOutputAudioFormat.Enabled = False
            End If

            cbSilent.Checked = Config.Recording_AudioDiscardSilence
            cbSplit.Checked = Config.Recording_AudioSplitBySilence
            ' NumericUpDown.Value throws if the stored number is outside the control's
            ' Minimum–Maximum range. That would leave the filter settings below unset.
            nudSplit.Value = CDec(Config.Recording_AudioSplitSilenceMilliseconds)
            cbFilter.Checked = Config.Recording_AudioFilterEnable
            nudFilter.Value = CDec(Config.Recording_AudioFilterSeconds)


            ' Sets the initial dependency: the split controls are usable only when discard-silence
            ' is on, and the split time only when splitting is on.
            nudSplit.Enabled = cbSplit.Checked
            cbSplit.Enabled = cbSilent.Checked

            nudFilter.Enabled = cbFilter.Checked
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SaveScreenRecording()
        Try
            If cbAutoGenerate.Checked Then
                Config.Recording_OutputNameType = RecordingFileNameType.Auto
            Else
                Config.Recording_OutputNameType = RecordingFileNameType.Ask
            End If

            Config.Recording_ShowBoundary = cbShowRecordingBoundary.Checked

            ' Device choices are written back only when the audio object exists. Without it, the
            ' combo selections are not saved.
            If Func.ACA IsNot Nothing Then
                Dim provider = CType(cmbPlaybackDevice.SelectedItem, ZenvitorCoreAudio.ZenvitorCoreAudio.PlaybackDeviceInfo)
                Dim providerRecording = CType(cmbRecordingDevice.SelectedItem, ZenvitorCoreAudio.ZenvitorCoreAudio.RecordingDeviceInfo)
                If provider IsNot Nothing Then
                    Func.ACA.PlaybackDevice.DefaultPlaybackDevice_ID = provider.ID
                    Func.ACA.PlaybackDevice.DefaultPlaybackDevice_Name = provider.FullName
                End If
                If providerRecording IsNot Nothing Then
                    Func.ACA.RecordingDevice.MicrophoneID = providerRecording.ID
                    Func.ACA.RecordingDevice.MicrophoneChannelID = providerRecording.ChannelID
                End If
                ' Besides the IDs, this stores the device and channel display names, and keeps the
                ' microphone's full name in Config as the default microphone name.
                If providerRecording IsNot Nothing Then
                    Func.ACA.RecordingDevice.MicrophoneID = providerRecording.ID
                    Func.ACA.RecordingDevice.MicrophoneChannelID = providerRecording.ChannelID
                    Func.ACA.RecordingDevice.MicrophoneName = providerRecording.FullName
                    Func.ACA.RecordingDevice.MicrophoneChannelName = providerRecording.ChannelName

                    Config.Recording_DefaultMicrophoneDeviceName = providerRecording.FullName
                End If
            End If

            Config.Recording_ScreenMinimize = cbMinimizeWhenRecording.Checked

            Config.Recording_Mouse_Enable = cbRecordMouseCursor.Checked

            ' A non-numeric frame rate falls back to 23.976, and a non-numeric bitrate (below)
            ' falls back to 15000. Both are stored as strings.
            If IsNumeric(cbVideoFPS.Text) Then
                Config.Recording_ScreenVideoFPS = cbVideoFPS.Text
            Else
                Config.Recording_ScreenVideoFPS = CStr(23.976)
            End If

            If IsNumeric(cbVideoBitrate.Text) Then
                Config.Recording_ScreenVideoBitrate = cbVideoBitrate.Text
            Else
                Config.Recording_ScreenVideoBitrate = CStr(15000)
            End If

            ' The video codec is saved by its displayed name, which InitScreenRecording matches
            ' against the list text.
            Config.Recording_ScreenVideoCodec = cmbVideoCodecs.Text
            ' SelectedIndex is -1 when nothing is selected, and is saved as "-1". The -1 check in
            ' InitScreenRecording then restores the defaults.
            Config.Recording_ScreenAudioCodec = CStr(cmbAudioCodecs.SelectedIndex)
            Config.Recording_ScreenAudioFormat = CStr(cmbAudioFormat.SelectedIndex)


            Config.Recording_AudioDiscardSilence = cbSilent.Checked
            Config.Recording_AudioSplitBySilence = cbSplit.Checked
            ' The numeric controls are stored as strings. InitScreenRecording converts them back
            ' with CDec.
            Config.Recording_AudioSplitSilenceMilliseconds = CStr(nudSplit.Value)

            Config.Recording_AudioFilterEnable = cbFilter.Checked
            Config.Recording_AudioFilterSeconds = CStr(nudFilter.Value)

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Tools"
    ''' <summary>
    ''' Creates a bar window over the given label's rectangle inside gRecordingAudioSource and sets
    ''' its range and look. If an exception occurs, the function returns IntPtr.Zero, so StartTest
    ''' tries to create it again on the next test.
    ''' </summary>
    Private Function CreateVuMeter(ctrlPosition As Label) As IntPtr
        Try
            Dim hwindow As IntPtr = asr.GraphicBarsManager.Create(gRecordingAudioSource.Handle, ctrlPosition.Left, ctrlPosition.Top, ctrlPosition.Width, ctrlPosition.Height)
            ' Peak values from VUMeterValueChange are drawn against this 0–32767 range.
            asr.GraphicBarsManager.SetRange(hwindow, 0, 32767)
            Dim _gbs As New AudioSoundRecorder.GRAPHIC_BAR_SETTINGS
            ' Reads the current settings first so that only the four fields set below change, and
            ' the rest keep their defaults.
            asr.GraphicBarsManager.GetGraphicalSettings(hwindow, _gbs)
            _gbs.bAutomaticDrop = True
            _gbs.bSmoothing = False
            _gbs.bAppearance3d = False
            _gbs.nOrientation = AudioSoundRecorder.enumGraphicBarOrientations.grbHorizontal
            asr.GraphicBarsManager.SetGraphicalSettings(hwindow, _gbs)
            Return hwindow
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Function
    ''' <summary>
    ''' Resets both bars to zero, so they do not stay frozen at the last peak after recording ends.
    ''' </summary>
    Private Sub asr_RecordingStopped(sender As Object, e As AudioSoundRecorder.RecordingStoppedEventArgs) Handles asr.RecordingStopped
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterLeft, 0)
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterRight, 0)
    End Sub
    Private Sub asr_VUMeterValueChange(sender As Object, e As AudioSoundRecorder.VUMeterValueChangeEventArgs) Handles asr.VUMeterValueChange
        ' The left and right peaks are sent to the two bar windows that StartTest created once and
        ' cached in m_hWndVuMeterLeft and m_hWndVuMeterRight.
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterLeft, CInt(e.nPeakLeft))
        asr.GraphicBarsManager.SetValue(m_hWndVuMeterRight, CInt(e.nPeakRight))
    End Sub

    Private Sub btnTestSystemSound_Click(sender As Object, e As EventArgs) Handles btnTestSystemSound.Click
        ' ImageIndex 0 means idle. The other test is stopped first, so only one test captures at a
        ' time. Clicking again while running (ImageIndex 1) only stops this test.
        If btnTestSystemSound.ImageIndex = 0 Then
            StopTest("deviceSound")
            StartTest("systemSound")
        Else
            StopTest("systemSound")
        End If
    End Sub
    Private Sub btnTestDeviceSound_Click(sender As Object, e As EventArgs) Handles btnTestDeviceSound.Click
        If btnTestDeviceSound.ImageIndex = 0 Then
            StopTest("systemSound")
            StartTest("deviceSound")
        Else
            StopTest("deviceSound")
        End If
    End Sub

    '''   1. deviceSound
    '''   2. systemSound
    Private Sub StartTest(ByVal type As String)
        ' When Tools.isXP is true, only Func.ACA is started and no bars are shown. Otherwise asr
        ' also captures and drives the bars.
        If Tools.isXP Then
            labelVuMeterLeft.Visible = False
            labelVuMeterRight.Visible = False
            If Func.ACA IsNot Nothing Then
                Dim iError As AudioSoundRecorder.enumErrorCodes = AudioSoundRecorder.enumErrorCodes.NO_ERROR
                Select Case type
                    Case "deviceSound"
                        cmbRecordingDevice.Enabled = False
                        Func.ACA.Start(ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromDevice)
                        btnTestDeviceSound.ImageIndex = 1
                    Case "systemSound"
                        cmbPlaybackDevice.Enabled = False
                        Func.ACA.Start(ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromPlayback)
                        ' A playback test sets hasRecordedVideoOrAudio and plays a test sound, so
                        ' something is audible while system sound is captured.
                        Func.hasRecordedVideoOrAudio = True
                        Tools.PlaySound.Test()
                        btnTestSystemSound.ImageIndex = 1
                End Select
            End If
        Else
            labelVuMeterLeft.Visible = True
            labelVuMeterRight.Visible = True
            Try
                If Func.ACA IsNot Nothing Then
                    With asr
                        ' Each start sets up asr again. The bar windows are created only once,
                        ' since a handle other than IntPtr.Zero is reused.
                        .InitRecordingSystem()
                        .DisplayVUMeter.Create(IntPtr.Zero)
                        If m_hWndVuMeterLeft = IntPtr.Zero Then m_hWndVuMeterLeft = CreateVuMeter(labelVuMeterLeft)
                        If m_hWndVuMeterRight = IntPtr.Zero Then m_hWndVuMeterRight = CreateVuMeter(labelVuMeterRight)
                        .DisplayVUMeter.Show(True)
                        ' Continuous PCM capture is used. Nothing is written to a file, because
                        ' the last argument to StartFromDirectSoundDevice is an empty string.
                        .SetRecordingMode(AudioSoundRecorder.enumRecordingModes.CONTINUOUS_RECORDING)
                        .EncodeFormatForRecording = AudioSoundRecorder.enumEncodingFormats.efPCM
                        Dim iError As AudioSoundRecorder.enumErrorCodes = AudioSoundRecorder.enumErrorCodes.NO_ERROR
                        Select Case type
                            Case "deviceSound"
                                cmbRecordingDevice.Enabled = False
                                Func.ACA.Start(ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromDevice)
                                ' Captures from the stored microphone ID and channel. The CShort
                                ' conversions throw if these exceed the Short range, and the Catch
                                ' logs that.
                                iError = .StartFromDirectSoundDevice(CShort(Func.ACA.RecordingDevice.MicrophoneID), CShort(Func.ACA.RecordingDevice.MicrophoneChannelID), "")
                                btnTestDeviceSound.ImageIndex = 1
                            Case "systemSound"
                                cmbPlaybackDevice.Enabled = False
                                Func.ACA.Start(ZenvitorCoreAudio.ZenvitorCoreAudio.RecordFrom.FromPlayback)
                                ' The playback test captures through the virtual recording device
                                ' IDs held by Func.ACA, not through the selected playback device.
                                iError = .StartFromDirectSoundDevice(CShort(Func.ACA.RecordingDevice.VirtualRecordingDevice_ID), CShort(Func.ACA.RecordingDevice.VirtualRecordingDevice_Channel_ID), "")
                                Func.hasRecordedVideoOrAudio = True
                                Tools.PlaySound.Test()
                                btnTestSystemSound.ImageIndex = 1
                        End Select
                    End With
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End If
    End Sub

    Private Sub StopTest(Optional ByVal type As String = "")
        Try
            ' asr is stopped and its buffer freed only while it is recording, and Func.ACA only
            ' while a test runs, so calling this when idle is harmless.
            If asr.Status = AudioSoundRecorder.enumRecorderStates.RECORDING Then
                asr.Stop()
                asr.RecordedSound.FreeMemory()
            End If
            ' Func.ACA is stopped only if a button still shows the running image, so an idle call
            ' does not stop it.
            If btnTestDeviceSound.ImageIndex = 1 OrElse btnTestSystemSound.ImageIndex = 1 Then Func.ACA.Stop()
            ' Stops any sound playing through My.Computer.Audio.
            My.Computer.Audio.Stop()
            cmbPlaybackDevice.Enabled = True
            cmbRecordingDevice.Enabled = True

            ' A named type resets only that button and leaves the bar labels visible. The default
            ' empty type resets both buttons and hides the labels, which is the full stop.
            Select Case type
                Case "deviceSound"
                    btnTestDeviceSound.ImageIndex = 0
                Case "systemSound"
                    btnTestSystemSound.ImageIndex = 0
                Case Else
                    labelVuMeterLeft.Visible = False
                    labelVuMeterRight.Visible = False
                    btnTestDeviceSound.ImageIndex = 0
                    btnTestSystemSound.ImageIndex = 0
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Hotkey"
    Private Sub cbHotkeyEnable_CheckedChanged(sender As Object, e As EventArgs) Handles cbHotkeyEnable.CheckedChanged
        gHotkey.Enabled = cbHotkeyEnable.Checked
    End Sub


    ''' <summary>
    ''' KeysConverter turns text such as "Ctrl+Alt+F5" into combined Keys flags. The Hotkey gets a
    ''' random ID from Tools.getRandRange(1000, 9000). InitHotkey reads only its Control, Alt and
    ''' Key values.
    ''' </summary>
    Private Function getHotkeyFromString(ByVal _key As String) As Hotkey
        Dim _converter As New KeysConverter
        Dim keyData As Keys = CInt(_converter.ConvertFromString(_key))
        Dim _id As UInteger = CUInt(Tools.getRandRange(1000, 9000))
        Return New Hotkey(CInt(_id), keyData)
    End Function
    ''' <summary>
    ''' Builds text in the form that getHotkeyFromString reads back. For example, Ctrl checked, Alt
    ''' unchecked and key "f5" give "Ctrl+F5". Any difference from compareValue sets
    ''' needRegisterHotkeys, which this function never clears.
    ''' </summary>
    Private Function getHotkeyStringFromControls(ByVal cbCtrl As CheckBox, ByVal cbAlt As CheckBox, ByVal comKey As ComboBox, ByVal compareValue As String) As String
        Dim _str As String = String.Empty
        If cbCtrl.Checked = True Then
            _str = "Ctrl+"
        End If
        If cbAlt.Checked = True Then
            _str += "Alt+"
        End If
        _str += comKey.Text.ToUpper

        If _str <> compareValue Then
            needRegisterHotkeys = True
        End If

        Return _str
    End Function

    ''' <summary>
    ''' Fills all four key combos with the same key list, then shows each stored hotkey as its Ctrl
    ''' and Alt boxes plus the key name.
    ''' </summary>
    Private Sub InitHotkey()
        Try
            cbHotkeyEnable.Checked = Config.HotkeyEnable
            gHotkey.Enabled = cbHotkeyEnable.Checked

            Dim validKeys As String() = Tools.GetAllValidKeys()
            For Each _c As ComboBox In {cmbHotkeyBoss, cmbHotkeyStart, cmbHotkeyPause, cmbHotkeyStop}
                With _c
                    .BeginUpdate()
                    .Items.Clear()
                    For Each Key As String In validKeys
                        .Items.Add(Key)
                    Next
                    .EndUpdate()
                End With
            Next


            ' Only the Control and Alt flags and the key are shown. Other modifier flags in the
            ' stored value have no checkbox here.
            Dim Boss As Hotkey = getHotkeyFromString(Config.HotkeyBoss)

            hotkeyBossCtrl.Checked = Boss.Control
            hotkeyBossAlt.Checked = Boss.Alt
            ' Key.ToString must match an entry from Tools.GetAllValidKeys for the combo to show
            ' the stored key.
            cmbHotkeyBoss.SelectedItem = Boss.Key.ToString

            Dim Start As Hotkey = getHotkeyFromString(Config.HotkeyStart)
            hotkeyStartCtrl.Checked = Start.Control
            hotkeyStartAlt.Checked = Start.Alt
            cmbHotkeyStart.SelectedItem = Start.Key.ToString


            Dim Pause As Hotkey = getHotkeyFromString(Config.HotkeyPause)
            hotkeyPauseCtrl.Checked = Pause.Control
            hotkeyPauseAlt.Checked = Pause.Alt
            cmbHotkeyPause.SelectedItem = Pause.Key.ToString


            Dim [Stop] As Hotkey = getHotkeyFromString(Config.HotkeyStop)
            hotkeyStopCtrl.Checked = [Stop].Control
            hotkeyStopAlt.Checked = [Stop].Alt
            cmbHotkeyStop.SelectedItem = [Stop].Key.ToString


        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SaveHotkey()
        Try

            Dim enable As Boolean = cbHotkeyEnable.Checked
            ' Turning hotkeys on or off also sets needRegisterHotkeys, even if no combination
            ' changed.
            If enable <> Config.HotkeyEnable Then
                needRegisterHotkeys = True
            End If
            Config.HotkeyEnable = enable

            ' Each call gets the stored value before it is overwritten, so the comparison sees the
            ' old combination.
            Config.HotkeyBoss = getHotkeyStringFromControls(hotkeyBossCtrl, hotkeyBossAlt, cmbHotkeyBoss, Config.HotkeyBoss)
            Config.HotkeyStart = getHotkeyStringFromControls(hotkeyStartCtrl, hotkeyStartAlt, cmbHotkeyStart, Config.HotkeyStart)
            Config.HotkeyPause = getHotkeyStringFromControls(hotkeyPauseCtrl, hotkeyPauseAlt, cmbHotkeyPause, Config.HotkeyPause)
            Config.HotkeyStop = getHotkeyStringFromControls(hotkeyStopCtrl, hotkeyStopAlt, cmbHotkeyStop, Config.HotkeyStop)

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Advanced"
    Private Sub InitAdvanced()
        Try
            ' Items are added in priority order because the list position doubles as the value.
            ' Config.AudioRepeater_Priority selects by index here, and SaveAdvanced casts the
            ' index back to the Priority enum.
            With cbAudioRepeater_Priority
                .Items.Clear()
                .Items.Add(Lang.AudioRepeater_PriorityNormal)
                .Items.Add(Lang.AudioRepeater_PriorityHigh)
                .Items.Add(Lang.AudioRepeater_PriorityRealtime)
            End With
            nudAudioRepeater_TotalBuffer.Value = CDec(Config.AudioRepeater_TotalBuffer)
            ' A stored priority outside 0–2 makes SelectedIndex throw. The Catch logs it, and the
            ' buffer value set above is kept.
            cbAudioRepeater_Priority.SelectedIndex = Config.AudioRepeater_Priority
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so a failing conversion reaches the caller. SelectedIndex -1 is cast
    ''' into the enum as-is.
    ''' </summary>
    Private Sub SaveAdvanced()
        Config.AudioRepeater_TotalBuffer = CStr(nudAudioRepeater_TotalBuffer.Value)
        Config.AudioRepeater_Priority = CType(cbAudioRepeater_Priority.SelectedIndex, ZenvitorCoreAudio.ZenvitorCoreAudio.AudioRepeaterArgs.Priority)
    End Sub
#End Region

    ''' <summary>
    ''' Copies the stored user name and password into each account control, plus the extra view
    ''' password for the last account. Nothing in this routine writes them back.
    ''' </summary>
    Private Sub InitAccount()
        accountYouTube.UserName = GarvoVia.ZenvitorAccounts.YouTube.UserName
        accountYouTube.Password = GarvoVia.ZenvitorAccounts.YouTube.Password

        accountLynda.UserName = GarvoVia.ZenvitorAccounts.Lynda.UserName
        accountLynda.Password = GarvoVia.ZenvitorAccounts.Lynda.Password

        accountUdemy.UserName = GarvoVia.ZenvitorAccounts.Udemy.UserName
        accountUdemy.Password = GarvoVia.ZenvitorAccounts.Udemy.Password

        accountFC2.UserName = GarvoVia.ZenvitorAccounts.FC2.UserName
        accountFC2.Password = GarvoVia.ZenvitorAccounts.FC2.Password

        accountFacebook.UserName = GarvoVia.ZenvitorAccounts.Facebook.UserName
        accountFacebook.Password = GarvoVia.ZenvitorAccounts.Facebook.Password

        accountNicovideo.UserName = GarvoVia.ZenvitorAccounts.NicoVideo.UserName
        accountNicovideo.Password = GarvoVia.ZenvitorAccounts.NicoVideo.Password

        accountVimeo.UserName = GarvoVia.ZenvitorAccounts.Vimeo.UserName
        accountVimeo.Password = GarvoVia.ZenvitorAccounts.Vimeo.Password
        accountVimeo.Viewpassword = GarvoVia.ZenvitorAccounts.Vimeo.ViewPassword
    End Sub


End Class
