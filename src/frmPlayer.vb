Imports StreamingVideoRecorder.Zenvitor

''' <summary>
''' A player window for one file. Init chooses the file (and the edit settings to preview);
''' playback starts when the window shows and ends when it closes.
''' </summary>
Public Class frmPlayer

    ''' <summary>
    ''' Stays Nothing until an Init call succeeds. The Shown handler and StartPlaying both exit
    ''' early when it is Nothing, so a file that MediaInfo cannot open leaves the window open but
    ''' idle.
    ''' </summary>
    Private _mi As MediaInfoWrapper.MediaInfo = Nothing
    ''' <summary>
    ''' These four edit settings stay Nothing unless the five-argument Init sets them. They are
    ''' handed unchanged to CreatMplayerArguments each time playback starts.
    ''' </summary>
    Private _effect As EffectInfo = Nothing
    Private _subtitle As SubtitleInfo = Nothing
    Private _audio As AudioInfo = Nothing
    Private _crop As CropInfo = Nothing
    ''' <summary>
    ''' Whole seconds of play time. It sets the trackbar range and the total shown in the time
    ''' label.
    ''' </summary>
    Private _duration As Integer = 0
    ''' <summary>
    ''' True from MouseDown to MouseUp on the trackbar, so progress events do not move the thumb
    ''' while the user drags it.
    ''' </summary>
    Private _dragging As Boolean = False

#Region "Init"

    ''' <summary>
    ''' Plays the file of mi; preview is shown until the video starts.
    ''' </summary>
    Public Sub Init(ByVal mi As MediaInfoWrapper.MediaInfo, ByVal preview As Image)
        ' No edit settings are set here, so playback uses whatever the other fields already hold.
        _mi = mi
        If preview IsNot Nothing Then
            player.BackgroundImage = preview
            player.BackgroundImageLayout = ImageLayout.Zoom
        End If
    End Sub

    ''' <summary>
    ''' Plays fileName with the edit settings of a convert item.
    ''' </summary>
    Public Sub Init(ByVal fileName As String, ByVal effect As EffectInfo, ByVal subtitle As SubtitleInfo, ByVal audio As AudioInfo, ByVal crop As CropInfo)
        Try
            ' If the constructor throws, the error is only logged: _mi stays Nothing and the edit
            ' settings are not stored.
            _mi = New MediaInfoWrapper.MediaInfo(fileName)
            _effect = effect
            _subtitle = subtitle
            _audio = audio
            _crop = crop
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public Sub Init(ByVal fileName As String)
        Try
            _mi = New MediaInfoWrapper.MediaInfo(fileName)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Playing"

    Private Sub frmPlayer_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Try
            Me.Icon = My.Resources.logo
            ' The button reads Pause from the start because playback begins at once when the
            ' window shows.
            btnPlay.Text = Lang.btnPause
            btnStop.Text = Lang.btnStop
            If _mi Is Nothing Then Exit Sub
            Me.Text = IO.Path.GetFileName(_mi.General(0).CompleteName)
            ' PlayTime is read as milliseconds and truncated to whole seconds, e.g. "125400" gives
            ' 125.4, which becomes 125. Text that Val cannot read gives 0.
            _duration = CInt(Math.Floor(Val(_mi.General(0).PlayTime) / 1000))
            ' Keeps the trackbar range at least 0..1 when the play time rounds down to zero.
            player_trackbar.Maximum = Math.Max(1, _duration)
            StartPlaying()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub StartPlaying()
        Try
            If _mi Is Nothing Then Exit Sub
            player.MediaInfo = _mi
            ' Picks the media type from the stream counts. A file with no video stream is treated
            ' as audio-only, even if it also has no audio.
            If _mi.VideoCount > 0 AndAlso _mi.AudioCount > 0 Then
                player.MediaType = Mplayer.MediaFileType.BothVideoAndAudio
            ElseIf _mi.VideoCount > 0 Then
                player.MediaType = Mplayer.MediaFileType.VideoOnly
            Else
                player.MediaType = Mplayer.MediaFileType.AudioOnly
            End If
            ' The arguments are built before player.Init and Play, so every restart from Stopped
            ' picks up the current edit settings.
            player.Mplayer.CreatMplayerArguments(_mi, _effect, _subtitle, _audio, _crop, True, 100)
            player.Init()
            player.Mplayer.Play()
            btnPlay.Text = Lang.btnPause
            ShowTime(0)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ShowTime(ByVal seconds As Integer)
        lblPlayedTime.Text = String.Format("{0} / {1}", Tools.FormatTimeFromSecondsToHHMMSS(seconds), Tools.FormatTimeFromSecondsToHHMMSS(_duration))
    End Sub

    Private Sub player_ShowPlayedTime(ByVal sender As ctl_player, ByVal time_sec As Integer, ByVal time_str As String) Handles player.ShowPlayedTime
        Try
            ' Clamps the time into the trackbar range, because setting Value outside
            ' Minimum..Maximum throws. For example, 130 with a Maximum of 125 shows as 125.
            If Not _dragging Then player_trackbar.Value = Math.Max(0, Math.Min(player_trackbar.Maximum, time_sec))
            ShowTime(time_sec)
            ' A time of 0 while the status is Stopped is taken as the end of playback, so the
            ' button offers Play again.
            If time_sec = 0 AndAlso player.Mplayer.PlayStatus = Mplayer.MediaStatus.Stopped Then
                btnPlay.Text = Lang.btnPlay
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.Click
        Try
            ' Pause is called both to pause and to resume, and the label follows the new state.
            ' Stopped restarts through StartPlaying, which rebuilds the player's arguments.
            Select Case player.Mplayer.PlayStatus
                Case Mplayer.MediaStatus.Playing
                    player.Mplayer.Pause()
                    btnPlay.Text = Lang.btnPlay
                Case Mplayer.MediaStatus.Paused
                    player.Mplayer.Pause()
                    btnPlay.Text = Lang.btnPause
                Case Mplayer.MediaStatus.Stopped
                    StartPlaying()
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        ' The UI is reset straight away rather than waiting for a progress event.
        player.Mplayer.Stop()
        btnPlay.Text = Lang.btnPlay
        player_trackbar.Value = 0
        ShowTime(0)
    End Sub

    Private Sub player_trackbar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles player_trackbar.MouseDown
        _dragging = True
    End Sub

    Private Sub player_trackbar_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles player_trackbar.MouseUp
        Try
            ' The seek passes the thumb value together with the trackbar Maximum.
            player.Mplayer.SetSeek(player_trackbar.Value, player_trackbar.Maximum, True)
            If player.Mplayer.PlayStatus = Mplayer.MediaStatus.Playing Then btnPlay.Text = Lang.btnPause
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
        ' Cleared outside the Try, so progress updates move the thumb again even if the seek
        ' failed.
        _dragging = False
    End Sub

    Private Sub frmPlayer_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops playback whenever the window closes, by any route.
        player.Mplayer.Stop()
    End Sub

#End Region

End Class
