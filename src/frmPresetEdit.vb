Imports StreamingVideoRecorder.Converter

''' <summary>
''' Edits the settings of a preset of a profile. A built-in preset is never changed: OK keeps the
''' edited settings as a new custom preset of the profile (so does every OK when isNewPreset is
''' set); a custom preset is changed in place. After OK, ProfileInfo and Preset are the profile
''' and the resulting preset.
''' </summary>
Public Class frmPresetEdit

    ''' <summary>
    ''' Fixed when the form is built. When set, OK adds a new preset even if the source preset is
    ''' custom.
    ''' </summary>
    Private ReadOnly _isNewPreset As Boolean

    ''' <summary>
    ''' Both properties are inputs on open. After OK, Preset may point to a newly created object
    ''' rather than the one passed in.
    ''' </summary>
    Public Property ProfileInfo As Profile.ProfileInfo = Nothing
    Public Property Preset As Profile.Preset = Nothing

    Public Sub New(ByVal profile As Profile.ProfileInfo, ByVal preset As Profile.Preset, ByVal isNewPreset As Boolean)
        InitializeComponent()
        Me.ProfileInfo = profile
        Me.Preset = preset
        _isNewPreset = isNewPreset
    End Sub

    Private Sub frmPresetEdit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = Lang.peTitle
            lblProfile.Text = Lang.commProfile & Func.Colon
            gbVideo.Text = Lang.commVideo
            gbAudio.Text = Lang.commAudio
            lblVideoCodec.Text = Lang.peVideoCodec
            lblFrameSize.Text = Lang.peFrameSize
            lblVideoBitrate.Text = Lang.peBitrate
            lblFrameRate.Text = Lang.peFrameRate
            lblAudioCodec.Text = Lang.peAudioCodec
            lblAudioBitrate.Text = Lang.peBitrate
            lblSampleRate.Text = Lang.peSampleRate
            lblChannels.Text = Lang.peChannels
            btnOK.Title = Lang.btnOK
            btnCancel.Title = Lang.btnCancel
            ' Right-aligns the buttons: Cancel sits 12 pixels from the right edge, and OK sits 6
            ' pixels to its left.
            btnCancel.Left = Me.ClientSize.Width - btnCancel.Width - 12
            btnOK.Left = btnCancel.Left - btnOK.Width - 6

            cmbFrameSize.Items.Clear()
            ' The frame-size choices come from a comma-separated list, with each entry trimmed.
            For Each s As String In Func.StandardVideoResolution.Split(","c)
                cmbFrameSize.Items.Add(s.Trim)
            Next

            ' Without both a profile and a preset, the fields stay empty and OK is disabled. The
            ' OK handler checks this again.
            If ProfileInfo Is Nothing OrElse Preset Is Nothing Then
                btnOK.Enabled = False
                Exit Sub
            End If
            lblProfileName.Text = ProfileInfo.Name
            txtPresetName.Text = Preset.PresetName
            ' For an audio-only profile the video group is disabled, but its values are still
            ' loaded and saved back.
            gbVideo.Enabled = Not ProfileInfo.AudioOnly
            With Preset
                lblVideoCodecValue.Text = .VideoCodec
                cmbFrameSize.Text = .Size
                cmbVideoBitrate.Text = .VideoBitrate
                cmbFrameRate.Text = .FrameRate
                lblAudioCodecValue.Text = .AudioCodec
                cmbAudioBitrate.Text = .AudioBitrate
                cmbSampleRate.Text = .SampleRate
                ' Set through SelectedItem, so a value that is not in the list leaves nothing
                ' selected, and OK then saves "".
                cmbChannels.SelectedItem = .Channels
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.MyClick
        Try
            If ProfileInfo Is Nothing OrElse Preset Is Nothing Then Exit Sub
            Dim name As String = txtPresetName.Text.Trim
            ' The fallback name goes through the same duplicate check as a typed name.
            If name = "" Then name = Lang.commCustom

            Dim target As Profile.Preset = Preset
            Dim makeNew As Boolean = _isNewPreset OrElse Not Preset.IsCustom
            For Each p As Profile.Preset In ProfileInfo.Presets
                ' When a new preset is made, any preset with this name clashes, including the
                ' source. When editing in place, only other presets clash. So a custom "Mine" kept
                ' as "Mine" passes, but saving a built-in "HD" as "HD" is refused.
                If p.PresetName = name AndAlso (makeNew OrElse p IsNot Preset) Then
                    Tools.MsgBox.Show(Lang.peAlreadyExist, MsgboxType.Critical, False)
                    Exit Sub
                End If
            Next
            If makeNew Then
                ' The new preset copies only the codecs and is marked custom. Every other field is
                ' filled from the form below.
                target = New Profile.Preset With {.VideoCodec = Preset.VideoCodec, .AudioCodec = Preset.AudioCodec, .IsCustom = True}
            End If

            With target
                .PresetName = name
                ' The size is the text before the first space or tab ("1280x720 (HD Device)").
                Dim size As String = cmbFrameSize.Text.Trim.Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault
                ' "1280x720 (HD Device)" gives "1280x720", while empty text or a word such as
                ' "Original" gives "Auto".
                .Size = If(size IsNot Nothing AndAlso Tools.regGet(size, "^\d+x\d+$") <> "", size, "Auto")
                .VideoBitrate = Bitrate(cmbVideoBitrate.Text)
                ' Kept only when the whole trimmed text is an integer or decimal, such as 25 or
                ' 29.97.
                .FrameRate = Tools.regGet(cmbFrameRate.Text.Trim, "^\d+(\.\d+)?$")
                .AudioBitrate = Bitrate(cmbAudioBitrate.Text)
                ' Accepts digits only, such as 44100.
                .SampleRate = Tools.regGet(cmbSampleRate.Text.Trim, "^\d+$")
                .Channels = If(cmbChannels.SelectedItem Is Nothing, "", cmbChannels.SelectedItem.ToString)
            End With
            ' Only a new preset is added. An in-place edit has already changed the object held in
            ' the list.
            If makeNew Then ProfileInfo.Presets.Add(target)
            Preset = target

            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' A bit rate as the converter takes it: "128k" stays, a plain number is read as kbit/s.
    ''' </summary>
    Private Shared Function Bitrate(ByVal text As String) As String
        ' Lower-casing lets "1.5M" match as "1.5m". Text with a unit word, such as "128 kbps",
        ' matches neither pattern.
        text = text.Trim.ToLower
        If Tools.regGet(text, "^\d+$") <> "" Then Return text & "k"
        Return Tools.regGet(text, "^\d+(\.\d+)?[km]$")
    End Function

    Private Sub btnCancel_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MyClick
        ' Cancel leaves the profile and Preset exactly as they were passed in.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
