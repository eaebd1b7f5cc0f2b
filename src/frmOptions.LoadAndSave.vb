' Loads the options dialog from the shared Config object, localizes and lays it out, and writes
' the edited values back when the dialog is accepted. Me_Load calls ChangeLanguageText first, then
' runs each Init routine in turn while is_init is held True. Clicking OK or Cancel only sets
' DialogResult. The FormClosing handler then branches on that result: OK runs every Save routine
' and then Config.Save, and Cancel restores the audio device fields on ACA. InitDownload and
' SaveDownload share the disable_adult_websites field, so lists on the main form are rebuilt only
' when that setting actually changed.
Option Strict Off
Option Explicit On

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every caption is assigned before any positioning code runs. AutoSize labels take their new
    ''' width when Text changes, so the left and width arithmetic further down reads the widths of
    ''' the current language. Moving layout lines above the text assignments would place controls
    ''' from the old language's widths.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Me.Text = Lang.menuOptions
        Me.Commform1.Title = Lang.menuOptions
        'general
        Me.TabPageGeneral.Text = Lang.optGeneralTitle
        Me.cbConfirmBeforeExiting.Text = Lang.optGeneralConfirmClose
        'download
        Me.GroupBoxDownload.Text = Lang.btnDownload
        Me.lblOutputDownload.Text = Lang.commOutput & Colon
        Me.cb_DownloadAuto.Text = Lang.optDownloadAutoStart
        Me.cb_DownloadDeleteConfirm.Text = Lang.optDownloadConfirmRemove
        Me.cb_DownloadStopConfirm.Text = Lang.optDownloadConfirmStop
        Me.cb_DownloadDisableAdult.Text = Lang.optDownloadDoNotShowAdultWebsite
        Me.lblMaximumDownloads.Text = Lang.optDownloadMaxCount & ":"
        Lang.Layout(Me.lblMaximumDownloads, Me.nudMaxDownloads)
        'convert
        Me.GroupBoxConvert.Text = Lang.btnConvert
        Me.lblOutputConvert.Text = Lang.commOutput & Colon
        Me.cb_ConvertDeleteConfirm.Text = Lang.optConvertConfirmRemove
        Me.cb_ConvertStopConfirm.Text = Lang.optConvertConfirmStop
        Me.cb_ConvertOpenFolder.Text = Lang.optConvertOpenfolder
        Me.cb_ConvertFinishedPrompt.Text = Lang.optConvertPopupPrompt
        Me.lblCpuCoreNumber.Text = Lang.optConvertCPUCoreNumber & Colon
        'recording
        Me.GroupBoxRecording.Text = Lang.optVideoRecordTitle
        Me.cbRecordAutoStart.Text = Lang.optVideoRecordAutoStart
        Me.lblRecordSizeKB.Text = Lang.optVideoRecordAboveSize & Colon
        Me.cbRecordNotice.Text = Lang.optVideoRecordShowNotice
        Me.lblRecordDuration.Text = Lang.optVideoRecordAboveDuration & Colon
        Me.lblOnlyForRTMP.Text = "( " & Lang.optVideoRecordOnlyForRTMP & " )"
        Me.cbRecordExcludeFileType.Text = Lang.optVideoRecordExcludeFileType & Colon
        Me.lblCommaSeparated.Text = "( " & Lang.optVideoRecordCommaSeparated & " )"
        Me.cbRecordDecryptHTTPS.Text = Lang.optVideoRecordDecryptHTTPS
        'screen recording
        Me.TabPageScreenRecording.Text = Lang.optScreenRecordingTitle
        Me.cbAutoGenerate.Text = Lang.optScreenRecordingAutoGeneFile
        Me.cbShowRecordingBoundary.Text = Lang.optScreenRecordingShowBoundary
        Me.gRecordingAudioSource.Text = Lang.optScreenRecordingAudioSettings
        Me.lblMicrophone.Text = Lang.recordMicrophone & Colon
        Me.lblSystemSound.Text = Lang.recordSystemSound & Colon
        Me.llOpenSoundDialog.Text = Lang.btnOpenSoundDialog
        Me.GroupBoxForScreen.Text = Lang.optScreenRecordingForScreen
        Me.cbMinimizeWhenRecording.Text = Lang.optScreenRecordingMinimize
        Me.cbRecordMouseCursor.Text = Lang.optScreenRecordingRecordMouseCursor
        Me.llMoreCursorSettings.Text = Lang.optMoreMouseCursorSettings
        Me.GroupBoxOutputVideoFormat.Text = Lang.optScreenRecordingOutputVideoFormat
        Me.lblVideoCodec.Text = Lang.commCodec & Colon
        Me.lblBitrate.Text = Lang.peBitrate & Colon
        Me.lblFPS.Text = Lang.peFrameRate & Colon
        Me.GroupBoxOutputAudioFormat.Text = Lang.optScreenRecordingOutputAudioFormat
        Me.lblAudioCodec.Text = Lang.commCodec & Colon
        Me.lblFormat.Text = Lang.commFormat & Colon
        Me.GroupBoxForAudio.Text = Lang.optScreenRecordingForAudio
        Me.cbSilent.Text = Lang.optScreenRecordingSkipSilent
        ' The translated sentence embeds the split interval as a "[#3000 milliseconds#]" token.
        ' The token is cut out and the result trimmed, because nudSplit and lblMilliseconds next
        ' to the checkbox show that value instead.
        Me.cbSplit.Text = Lang.optScreenRecordingAutoSplit.Replace("[#3000 milliseconds#]", "").Trim()
        Me.lblMilliseconds.Text = Lang.commMilliseconds
        ' Same treatment as cbSplit: the "[#5 second(s)#]" token is dropped because nudFilter and
        ' lblSeconds carry the duration.
        Me.cbFilter.Text = Lang.optScreenRecordingFilter.Replace("[#5 second(s)#]", "").Trim()
        Me.lblSeconds.Text = Lang.commSeconds
        Me.llSilenceHelp.Text = Lang.menuHelp
        'hotkeys
        Me.TabPageHotkey.Text = Lang.commHotkeys
        Me.cbHotkeyEnable.Text = Lang.optScreenRecordingEnableHotkey
        Me.gHotkeyScreenRecording.Text = Lang.optScreenRecordingTitle
        Me.lblBosskey.Text = Lang.commHotkeyBosskey & Colon
        Lang.Layout(Me.lblBosskey, Me.hotkeyBossCtrl, Me.lblHotkeyPlus7, Me.hotkeyBossAlt, Me.lblHotkeyPlus8, Me.cmbHotkeyBoss)
        Lang.Layout(Me.cmbHotkeyBoss, Me.llHelpBosskey)
        Me.llHelpBosskey.Text = Lang.menuHelp
        Me.lblHotKeyStartRecording.Text = Lang.btnStart & Colon
        Me.lblHotKeyStopRecording.Text = Lang.btnStop & Colon
        Me.lblHotKeyPauseRecording.Text = Lang.btnPause & "/" & Lang.btnResume & Colon
        ' advanced options
        Me.TabPageAdvanced.Text = Lang.AudioRepeater_Advanced
        Me.GroupBoxAudioRepeater.Text = String.Format("{0}({1})", Lang.AudioRepeater_AudioRepeater, Lang.optScreenRecordingForScreen)
        Me.lblAudioRepeater_TotalBuffer.Text = Lang.AudioRepeater_Buffer & Colon
        Me.lblAudioRepeater_Priority.Text = Lang.AudioRepeater_Priority & Colon
        ' The tips text marks line breaks with a "[#NewLine#]" token, which is replaced by CR LF
        ' so the rich text box shows separate lines.
        Me.rtbAudioRepeater_Tips.Text = Lang.AudioRepeater_Tips.Replace("[#NewLine#]", Chr(13) & Chr(10))
        Lang.Layout(Me.lblAudioRepeater_TotalBuffer, Me.nudAudioRepeater_TotalBuffer)
        ' Places the priority label 20 pixels past the buffer spinner's right edge. With Left 100
        ' and Width 60 it lands at 180, and the following Layout call then positions the priority
        ' combo after that label.
        Me.lblAudioRepeater_Priority.Left = Me.nudAudioRepeater_TotalBuffer.Left + Me.nudAudioRepeater_TotalBuffer.Width + 20
        Lang.Layout(Me.lblAudioRepeater_Priority, Me.cbAudioRepeater_Priority)
        'commctrl
        Me.btnCancel.Title = Lang.btnCancel
        Me.btnOK.Title = Lang.btnOK
        Lang.Align2Right(Me.CommMain1, Me.btnCancel, Me.btnOK)

        Lang.Layout(lblOutputDownload, txtDownloadPath)
        Lang.Layout(lblOutputConvert, txtConvertPath)
        ' Stretches the path box so it ends 5 pixels before its browse button. With the button at
        ' Left 400 and the box at Left 120, the width becomes 275.
        txtDownloadPath.Width = btnBrowseDownloadOutput.Left - txtDownloadPath.Left - 5
        txtConvertPath.Width = btnBrowseConvertOutput.Left - txtConvertPath.Left - 5

        Lang.Layout(lblCpuCoreNumber, cmbCpuCoreNumber)

        Lang.Layout(lblRecordSizeKB, NumericUpDown_RecordSizeKB)
        Lang.Layout(lblRecordDuration, NumericUpDown_RecordDuration, lblOnlyForRTMP)

        ' If the RTMP note would run past the group box's width, AutoSize is switched off and the
        ' note is cut to end 3 pixels inside. With Left 300, Width 150 and a group width of 420,
        ' 450 > 420, so the width becomes 117.
        With lblOnlyForRTMP
            If .Left + .Width > GroupBoxRecording.Width Then
                .AutoSize = False
                .Width = GroupBoxRecording.Width - lblOnlyForRTMP.Left - 3
            End If
        End With

        Lang.Layout(cbRecordExcludeFileType, txtExcludeType)
        ' Right-aligns the comma note to the right edge of the convert browse button, so the
        ' recording rows line up with the output path row above. The exclude box then fills the
        ' gap between the checkbox's right edge and the note, minus 5 pixels.
        lblCommaSeparated.Left = btnBrowseConvertOutput.Left + btnBrowseConvertOutput.Width - lblCommaSeparated.Width
        txtExcludeType.Width = lblCommaSeparated.Left - (cbRecordExcludeFileType.Left + cbRecordExcludeFileType.Width) - 5

        Dim cmb_audio_width As Integer
        ' Both device combos start 5 pixels after the wider of the microphone and system sound
        ' labels, so they stay aligned whichever translation is longer.
        Dim left_max As Integer = Math.Max(lblSystemSound.Width, lblMicrophone.Width)
        Dim cmb_audio_left As Integer = lblSystemSound.Left + left_max + 5

        ' This first call fixes llOpenSoundDialog's position. The VU meter width is measured from
        ' the link, and the combo width is measured from btnTestSystemSound.
        Lang.Align2Right(btnTestSystemSound, llOpenSoundDialog)
        ' The meters end 10 pixels before the link, and the right meter copies the left one's
        ' width so both bars match.
        labelVuMeterLeft.Width = llOpenSoundDialog.Left - labelVuMeterLeft.Left - 10
        labelVuMeterRight.Width = labelVuMeterLeft.Width
        cmb_audio_width = btnTestSystemSound.Left - cmb_audio_left - 10
        cmbPlaybackDevice.Left = cmb_audio_left
        cmbRecordingDevice.Left = cmb_audio_left
        cmbPlaybackDevice.Width = cmb_audio_width
        cmbRecordingDevice.Width = cmb_audio_width
        Lang.Align2Right(btnTestSystemSound, llOpenSoundDialog)

        Lang.Layout(cbRecordMouseCursor, llMoreCursorSettings)

        ' The video codec combo starts 5 pixels after its label and fills the rest of the group,
        ' leaving a 10 pixel margin.
        cmbVideoCodecs.Left = lblVideoCodec.Left + lblVideoCodec.Width + 5
        cmbVideoCodecs.Width = GroupBoxOutputVideoFormat.Width - cmbVideoCodecs.Left - 10
        Lang.Layout(lblBitrate, cbVideoBitrate, lblKbps)
        ' The frame rate pair follows the kbps label with a 20 pixel gap.
        lblFPS.Left = lblKbps.Left + lblKbps.Width + 20
        Lang.Layout(lblFPS, cbVideoFPS)

        ' As with the device combos, the codec and format combos share a left edge 5 pixels past
        ' the wider label. Both take the remaining group width minus 11.
        Dim cmb_audio_left2 As Integer = Math.Max(lblAudioCodec.Left + lblAudioCodec.Width + 5, lblFormat.Left + lblFormat.Width + 5)
        Dim cmb_audio_width2 As Integer
        cmbAudioCodecs.Left = cmb_audio_left2
        cmbAudioFormat.Left = cmb_audio_left2
        cmb_audio_width2 = GroupBoxOutputAudioFormat.Width - cmb_audio_left2 - 11
        cmbAudioCodecs.Width = cmb_audio_width2
        cmbAudioFormat.Width = cmb_audio_width2

        Lang.Layout(0, cbSplit, nudSplit, lblMilliseconds)
        Lang.Layout(0, cbFilter, nudFilter, lblSeconds)
        Lang.Layout(cbSilent, llSilenceHelp)

        Lang.Layout(2, hotkeyBossCtrl, lblHotkeyPlus7, hotkeyBossAlt, lblHotkeyPlus8, cmbHotkeyBoss, llHelpBosskey)
        ' The three hotkey rows share a column that starts 5 pixels after the widest of the start,
        ' pause and stop labels. Each row's key controls are then laid out from that common left
        ' edge.
        Dim width_left As Integer = Math.Max(lblHotKeyStartRecording.Width, lblHotKeyPauseRecording.Width)
        width_left = Math.Max(width_left, lblHotKeyStopRecording.Width)
        Dim hotkey_left As Integer = width_left + lblHotKeyStartRecording.Left + 5
        hotkeyStartCtrl.Left = hotkey_left
        hotkeyPauseCtrl.Left = hotkey_left
        hotkeyStopCtrl.Left = hotkey_left
        Lang.Layout(2, hotkeyStartCtrl, lblHotkeyPlus1, hotkeyStartAlt, lblHotkeyPlus2, cmbHotkeyStart)
        Lang.Layout(2, hotkeyPauseCtrl, lblHotkeyPlus3, hotkeyPauseAlt, lblHotkeyPlus4, cmbHotkeyPause)
        Lang.Layout(2, hotkeyStopCtrl, lblHotkeyPlus5, hotkeyStopAlt, lblHotkeyPlus6, cmbHotkeyStop)

        ' Each account control refreshes its own captions.
        Me.tabAccounts.Text = Lang.optAccounts
        Me.accountYouTube.ChangeLanguage()
        Me.accountFacebook.ChangeLanguage()
        Me.accountLynda.ChangeLanguage()
        Me.accountUdemy.ChangeLanguage()
        Me.accountNicovideo.ChangeLanguage()
        Me.accountFC2.ChangeLanguage()
        Me.accountVimeo.ChangeLanguage()
    End Sub

    ''' <summary>
    ''' ChangeLanguageText runs before the Init routines so controls are measured and placed before
    ''' they are filled. is_init is True only between these two assignments. needRegisterHotkeys is
    ''' cleared before loading. An exception in any step is logged and every step after it is
    ''' skipped.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo

            ChangeLanguageText()
            is_init = True
            needRegisterHotkeys = False

            InitGeneral()
            InitDownload()
            InitConvert()
            InitVideoRecord()
            InitHotkey()
            InitAdvanced()
            InitScreenRecording()
            InitAccount()

            is_init = False
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' DialogResult here is the form's own property, set by the OK and Cancel handlers. The Save
    ''' routines run in a fixed order, and Config.Save comes last so every section is written before
    ''' anything is persisted. Because all of them share one Try, a failure in any Save skips the
    ''' remaining Saves and Config.Save.
    ''' </summary>
    Private Sub me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Select Case DialogResult

                Case DialogResult.OK
                    Try
                        SaveGeneral()
                        SaveDownload()
                        SaveConvert()
                        SaveVideoRecord()
                        SaveScreenRecording()
                        SaveHotkey()
                        SaveAdvanced()
                        SaveAccount()
                        Config.Save()
                    Catch ex As Exception
                        log(ex.ToString, True)
                    End Try

                Case DialogResult.Cancel
                    Try
                        ' On Cancel, ACA's playback and recording device IDs, the playback name
                        ' and the microphone channel are put back to the values held in the
                        ' default_ fields.
                        If Not ACA Is Nothing Then
                            ACA.PlaybackDevice.DefaultPlaybackDevice_ID = default_playbackDeviceIndex
                            ACA.PlaybackDevice.DefaultPlaybackDevice_Name = default_playbackDeviceName
                            ACA.RecordingDevice.MicrophoneID = default_recordingDeviceIndex
                            ACA.RecordingDevice.MicrophoneChannelID = default_recordingDeviceChannelIndex
                        End If
                    Catch ex As Exception
                        log(ex.ToString, True)
                    End Try

            End Select

            ' StopTest runs for every close result, not only OK or Cancel.
            StopTest("")
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes it, which raises FormClosing,
    ''' where the actual saving happens.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            log(ex.Message, True)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Try
            DialogResult = Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnBrowseDownloadOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseDownloadOutput.Click
        Try
            ' An empty string from the folder dialog is treated as nothing chosen, and the current
            ' path is kept.
            Dim strNewFolder As String = ShowFolderBrowserDialog()
            If strNewFolder <> "" Then
                Me.txtDownloadPath.Text = strNewFolder
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnBrowseConvertOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseConvertOutput.Click
        Try
            Dim strNewFolder As String = ShowFolderBrowserDialog()
            If strNewFolder <> "" Then
                Me.txtConvertPath.Text = strNewFolder
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the chosen codec current on Cap, then rebuilds the format list from Cap's format count
    ''' and descriptions for that codec.
    ''' </summary>
    Private Sub cmbAudioCodecs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAudioCodecs.SelectedIndexChanged
        Try
            Cap.CurrentWMVAudioCodec = cmbAudioCodecs.SelectedIndex
            With cmbAudioFormat
                .Items.Clear()
                Dim strText As String
                For i As Integer = 0 To Cap.WMVAudioFormatCount - 1
                    strText = Cap.GetWMVAudioFormatDescription(i)
                    .Items.Add(strText)
                Next

                ' If the user returns to the saved codec, the saved format index is restored.
                ' Otherwise the default from GetDefault_AudioFormat is used. A result of 0 or
                ' below selects the last format, so with four formats and a result of 0, index 3
                ' is chosen.
                If cmbAudioCodecs.SelectedIndex = Config.Recording_ScreenAudioCodec Then
                    .SelectedIndex = Config.Recording_ScreenAudioFormat
                Else
                    Dim formatIndex As Integer
                    formatIndex = Tools.GetDefault.GetDefault_AudioFormat(Cap, cmbAudioCodecs.SelectedIndex)
                    If formatIndex > 0 Then
                        .SelectedIndex = formatIndex
                    Else
                        .SelectedIndex = .Items.Count - 1
                    End If
                End If

                ' If the chosen index leaves the combo showing no text, it falls back to the last
                ' format.
                If .Text = "" Then .SelectedIndex = .Items.Count - 1
            End With
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbSplit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSplit.CheckedChanged
        Try
            ' nudSplit follows only cbSplit.Checked. It does not depend on whether cbSplit itself
            ' is enabled.
            nudSplit.Enabled = cbSplit.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbSilent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSilent.CheckedChanged
        Try
            ' Auto split can be set only while skipping silence is on. Its checked state is kept
            ' when it is disabled.
            cbSplit.Enabled = cbSilent.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFilter.CheckedChanged
        Try
            nudFilter.Enabled = cbFilter.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llMoreCursorSettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llMoreCursorSettings.LinkClicked
        Try
            frmOptions_Cursor.ShowDialog()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbRecordExcludeFileType_CheckedChanged(sender As Object, e As EventArgs) Handles cbRecordExcludeFileType.CheckedChanged
        Try
            txtExcludeType.Enabled = cbRecordExcludeFileType.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

#Region "Options-General"

    Private Sub InitGeneral()
        ' General settings map one checkbox to one Config flag in each direction.
        Me.cbConfirmBeforeExiting.Checked = Config.AppCloseConfirm
    End Sub

    Private Sub SaveGeneral()
        Config.AppCloseConfirm = Me.cbConfirmBeforeExiting.Checked
    End Sub

#End Region

#Region "Options-Download"

    Private Sub InitDownload()
        Me.txtDownloadPath.Text = Tools.CheckFolderPath(Config.DownloadPath)
        Me.cb_DownloadStopConfirm.Checked = Config.DownloadStopConfirm
        Me.cb_DownloadDeleteConfirm.Checked = Config.DownloadDeleteConfirm
        Me.cb_DownloadAuto.Checked = Config.DownloadAutoStart
        Me.cb_DownloadDisableAdult.Checked = Config.DownloadDisableAdultWebsites
        ' Keeps the value as loaded, so SaveDownload can compare against it.
        Me.disable_adult_websites = Config.DownloadDisableAdultWebsites
        ' Assigning a value outside the spinner's Minimum and Maximum throws. There is no local
        ' Try, so the exception reaches Me_Load and the later Init routines are skipped.
        Me.nudMaxDownloads.Value = Config.DownloadMaxCount
    End Sub

    Private Sub SaveDownload()
        Try
            ' The path text is stored as typed, without the CheckFolderPath pass that InitDownload
            ' applies when loading.
            Config.DownloadPath = Me.txtDownloadPath.Text
            Config.DownloadStopConfirm = Me.cb_DownloadStopConfirm.Checked
            Config.DownloadDeleteConfirm = Me.cb_DownloadDeleteConfirm.Checked
            Config.DownloadAutoStart = Me.cb_DownloadAuto.Checked
            Config.DownloadDisableAdultWebsites = Me.cb_DownloadDisableAdult.Checked
            Config.DownloadMaxCount = Convert.ToInt32(Me.nudMaxDownloads.Value)
            ' The main form's supported-site list and recommended channel combo are rebuilt only
            ' when the adult-site setting differs from its value at load.
            If disable_adult_websites <> Config.DownloadDisableAdultWebsites Then
                frmMain.tabDownload.Init_SupportedVideoWeb()
                frmMain.tabDownload.InitRecommendVideoChannelComboBox()
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "frmOptions-Convert"

    Private Sub InitConvert()
        Try
            Me.txtConvertPath.Text = Tools.CheckFolderPath(Config.ConvertPath)
            Me.cb_ConvertStopConfirm.Checked = Config.ConvertStopConfirm
            Me.cb_ConvertDeleteConfirm.Checked = Config.ConvertDeleteConfirm
            Me.cb_ConvertOpenFolder.Checked = Config.ConvertOpenFolder
            Me.cb_ConvertFinishedPrompt.Checked = Config.ConvertFinishedPrompt

            ' BeginUpdate and EndUpdate stop the combo redrawing while its items are rebuilt.
            With cmbCpuCoreNumber
                .BeginUpdate()
                .Items.Clear()
                ' "Auto" sits at index 0 and cores 1 to default_cpu_core_count follow it, so core
                ' count i is at index i and SelectedIndex = i selects it.
                .Items.Add("Auto")
                For i As Short = 1 To Config.default_cpu_core_count
                    .Items.Add(i)
                    ' The stored setting may be the text "Auto", so it is compared with i only
                    ' when it is numeric. Option Strict Off allows that comparison to convert the
                    ' value. With four cores and a stored "3", index 3 is selected. A value that
                    ' is neither "Auto" nor within range leaves no item selected.
                    If IsNumeric(Config.ConvertUseCPUCoreCount) Then
                        If Config.ConvertUseCPUCoreCount = i Then
                            .SelectedIndex = i
                        End If
                    End If
                Next
                If Config.ConvertUseCPUCoreCount = "Auto" Then
                    .SelectedIndex = 0
                End If
                .EndUpdate()
            End With
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SaveConvert()
        Try
            Config.ConvertPath = Me.txtConvertPath.Text
            Config.ConvertStopConfirm = Me.cb_ConvertStopConfirm.Checked
            Config.ConvertDeleteConfirm = Me.cb_ConvertDeleteConfirm.Checked
            Config.ConvertOpenFolder = Me.cb_ConvertOpenFolder.Checked
            Config.ConvertFinishedPrompt = Me.cb_ConvertFinishedPrompt.Checked
            ' The combo's Text is saved, either "Auto" or the digits of the core count, which is
            ' the form InitConvert reads back.
            Config.ConvertUseCPUCoreCount = Me.cmbCpuCoreNumber.Text
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "frmOptions-Recording"

    Private Sub InitVideoRecord()
        Try
            Me.cbRecordAutoStart.Checked = Config.RecordAutoStart
            Me.NumericUpDown_RecordSizeKB.Value = Config.RecordSizeKB
            Me.cbRecordNotice.Checked = Config.RecordShowNotice
            Me.cbRecordDecryptHTTPS.Checked = Config.RecordDecryptHTTPS

            Me.NumericUpDown_RecordDuration.Value = Config.RecordRTMPDuration

            Me.cbRecordExcludeFileType.Checked = Config.RecordExcludeEnable
            Me.txtExcludeType.Text = Config.RecordExcludeType
            ' Set directly because assigning Checked its current value raises no CheckedChanged,
            ' so the handler below would not update the text box.
            Me.txtExcludeType.Enabled = Me.cbRecordExcludeFileType.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SaveVideoRecord()
        Try
            Config.RecordAutoStart = Me.cbRecordAutoStart.Checked
            ' The spinner values are Decimal and are handed to Config through the implicit
            ' conversion Option Strict Off permits.
            Config.RecordSizeKB = Me.NumericUpDown_RecordSizeKB.Value
            Config.RecordShowNotice = Me.cbRecordNotice.Checked
            Config.RecordRTMPDuration = Me.NumericUpDown_RecordDuration.Value
            Config.RecordExcludeEnable = Me.cbRecordExcludeFileType.Checked
            ' Surrounding spaces are trimmed before saving, but spaces around individual
            ' comma-separated entries are kept.
            Config.RecordExcludeType = Me.txtExcludeType.Text.Trim()
            Config.RecordDecryptHTTPS = Me.cbRecordDecryptHTTPS.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

#End Region

End Class
