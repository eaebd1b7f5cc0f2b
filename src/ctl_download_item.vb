' A ListViewItem subclass that stands for one download row: it holds the source URL, request
' headers, output and temp paths and per-protocol counters, and mirrors status, title, size, speed
' and times into fixed sub-item columns indexed by the pos enum. The constructor sorts the URL
' into a DownloadType by scheme or path extension, picks the source website and builds the columns
' and two WinForms timers. StartDownload hands this item to a Downloader that runs on a background
' thread. The one-second TimerTick reads the counters (DownloadBytes, RTMPDownloadPercent, HDS
' clip counts, file size on disk) to refresh progress, speed and remaining time. The Status setter
' drives the timers, completion cleanup and the onStatusChanged event.
Imports System.Threading
Imports System.Text
Imports System.IO

Imports GarvoVia
Public Class ctl_download_item : Inherits ListViewItem
    Public Event RTMPStartDownload(ByVal sender As ctl_download_item)
    Public Event onStatusChanged(ByVal sender As ctl_download_item, ByVal status As DownloadStatus)
    Public Event onWebsiteNeedLogin(ByVal url As String)

    Public Property AutoSavedDownloadTask As Boolean = False

    ''' <summary>
    ''' Created again on every StartDownload; StopDownload forwards to it only when it exists.
    ''' </summary>
    Private clsDownload As Downloader = Nothing
    Private downloadThread As Thread = Nothing
    Private _status As DownloadStatus = DownloadStatus.Waitting
    Private _title As String = ""
    Private _size As String = ""
    Private _progressbar As ZenvitorProgressBar.SmartProgressBar
    Private _percent As String = String.Empty
    Private _speed As String = ""
    ''' <summary>
    ''' One-shot switch: when StopDownload sets it False, the next Status change skips
    ''' onStatusChanged and turns it back to True.
    ''' </summary>
    Private _canRaiseStatusChanged As Boolean = True
    Private _startTime As DateTime = New DateTime()
    Private _timer As System.Windows.Forms.Timer
    Private _totalbytes As Double = 0
    Private _left_time As String = ""
    Private _elapsed_time As String = ""
    Public Property isPlaying As Boolean = False
    Public Property URL As String = ""
    Public Property RealURL As String = ""
    Public Property TempName As String = ""
    Public Property Html As String = ""
    ''' <summary>
    ''' Set when a rename in ChangeFileName fails, so the Complete branch of Status tries the rename
    ''' again.
    ''' </summary>
    Private _needDetectChangeFileName As Boolean = False
    Public Property Renamed As Boolean = False
    Private _fullName As String = ""
    Public Property FullName() As String
        Get
            Return _fullName
        End Get
        Set(ByVal value As String)
            ' Each assignment re-derives TempName in the configured temp folder from the new file
            ' name. Callers that need a different TempName must assign it after FullName, as
            ' ChangeFileName does.
            _fullName = value
            If (_fullName <> "") Then
                TempName = String.Format("{0}{1}.temp", CheckFolderPath(Config.DownloadTempPath), Enc(Path.GetFileName(_fullName), 32))
            End If
        End Set
    End Property

    Public Property FromWebsite As String = "Unknown"
    Public Property isRecordedVideo As Boolean = False

    Private _Referer As String = ""
    Public Property Referer() As String
        Get
            Return _Referer
        End Get
        Set(ByVal value As String)
            ' New Uri throws for a string that is not an absolute URI, so such values are replaced
            ' by whatever getUrl returns before being stored. An empty value is stored as is.
            If (value <> "") Then
                Try
                    Dim u As New Uri(value)
                Catch ex As Exception
                    value = getUrl(value)
                End Try
            End If
            _Referer = value
        End Set
    End Property

    Public Property keepTitle As Boolean = False
    Public Property Cookie As String = ""
    Public Property UserAgent As String = ""
    Public Property Range As Boolean = False 'for wget to pick strategy of download
    Public Property InitDownloadByte As Long = 0
    Public Property DownloadBytes As Double = 0

    Public Property DownloadLog As New StringBuilder

    Public Property DownloadFromType As DownloadType = DownloadType.HTTP

    Public Property CanPlay As Boolean = False

    Public Property RTMPDownloadDuration As Double = 0

    Private _RTMPDownloadSize As Double = 0
    Public Property RTMPDownloadSize() As Double
        Get
            Return _RTMPDownloadSize
        End Get
        Set(ByVal value As Double)
            _RTMPDownloadSize = value
            ' With a known duration the column shows the size, a comma and the approximate
            ' duration; otherwise only the size.
            If RTMPDuration > 0 Then
                Size = String.Format("{0}, ~{1}", FormatSizeFromByte(_RTMPDownloadSize, 2), FormatTimeFromSecondsToHHMMSS(RTMPDuration))
            Else
                Size = FormatSizeFromByte(_RTMPDownloadSize, 2)
            End If
        End Set
    End Property

    Public Property RTMPmetadataInfo As StringBuilder

    Public Property RTMPDownloadPercent As Integer = 0
    Public Property RTMPDuration As Integer = 0

    Public Property HDSClipsCount As Integer = 0
    Public Property HDSCurrentDownloadingCount As Integer = 0

    'dailymotion video format
    Public Property DailymotionVideoFormat As DailymotionVideoFormat = Config.DailymotionVideoFormat

    'Vimeo video format
    Public Property VimeoVideoFormat As VimeoVideoFormat = Config.VimeoVideoFormat

    Private timerYouTubeDashVideoMerge As System.Windows.Forms.Timer

    'YouTube video format
    Public Property YouTubeVideoFormat As YouTubeVideoFormat = Config.YouTubeVideoFormat
    Public Property YouTubeVideoResolution As String = "1080P"

    Public Property YouTubeIsDashFormat As Boolean = False
    Public Property YouTubeIsDashFormatMP4 As Boolean = False
    Public Property YouTubeIsDashFormatWebM As Boolean = False
    Public Property YouTubeDashVideoFile As String = ""
    ''' <summary>
    ''' Returns an empty string when no DASH video file is set, so callers can test for "" instead
    ''' of a path.
    ''' </summary>
    Public ReadOnly Property YouTubeDashVideoTempFile As String
        Get
            If (YouTubeDashVideoFile <> "") Then
                Return String.Format("{0}\{1}-video.temp", Config.DownloadTempPath, Enc(Path.GetFileName(YouTubeDashVideoFile), 32))
            Else
                Return ""
            End If
        End Get
    End Property
    Public Property YouTubeDashAudioFile As String = ""
    Public ReadOnly Property YouTubeDashAudioTempFile As String
        Get
            If (YouTubeDashAudioFile <> "") Then
                Return String.Format("{0}\{1}-audio.temp", Config.DownloadTempPath, Enc(Path.GetFileName(YouTubeDashAudioFile), 32))
            Else
                Return ""
            End If
        End Get
    End Property
    Public Property YouTubeDashVideoURL As String = ""
    Public Property YouTubeDashAudioURL As String = ""
    Public Property YouTubeDashAudioLength As Long = 0
    Public Property YouTubeDashVideoLength As Long = 0
    Private _YouTubeDashVidelDuration As Long = 0
    Public Property YouTubeDashVideoDuration() As Long
        Get
            Return _YouTubeDashVidelDuration
        End Get
        Set(ByVal value As Long)
            _YouTubeDashVidelDuration = value
            ' From here on the progress bar measures merge time rather than bytes. The one-second
            ' timer is stopped so it no longer writes byte progress into the same bar. ProgressBar
            ' must already be assigned.
            If _YouTubeDashVidelDuration > 0 Then
                ProgressBar.Maximum = _YouTubeDashVidelDuration
                _timer.Stop()
            End If
        End Set
    End Property

    Private _YouTubeDashVideoMergeTime As Long = 0
    Public Property YouTubeDashVideoMergeTime() As Long
        Get
            Return _YouTubeDashVideoMergeTime
        End Get
        Set(ByVal value As Long)
            _YouTubeDashVideoMergeTime = value
            ' While merge time stays within the duration, the bar tracks it. Past the maximum the
            ' bar is left alone and the speed column is rewritten with the stored speed, which
            ' replaces the asterisk animation.
            If (_YouTubeDashVideoMergeTime <= ProgressBar.Maximum) Then
                ProgressBar.Value = _YouTubeDashVideoMergeTime
            Else
                SubItems(pos.Speed).Text = _speed
            End If
        End Set
    End Property

    Public Property YoukuVideoFormat As YoukuVideoFromat = Config.YoukuVideoFormat
    Public Property VevoVideoFormat As VevoVideoFromat = Config.VevoVideoFormat
    Public Property SegmentVideoSize As UInt32 = 0
    Public Property SegmentVideoUrl As VideoInfo.VideoSegments() = Nothing
    Public Property SegmentDownloadedCompletedSegs As Hashtable = Nothing
    Public Property SegmentDownloadedUnCompletedSegs As Hashtable = Nothing
    Public Property WgetExtName As String = "flv"

    Public Property Status() As DownloadStatus
        Get
            Return _status
        End Get
        Set(ByVal value As DownloadStatus)
            ' Any exception in this setter is swallowed, so a failing step (for example a
            ' ProgressBar that is still Nothing) also skips the later steps and the event.
            Try
                _status = value
                ' The status value doubles as the image index, so the icon order in the image list
                ' must follow the DownloadStatus order.
                Me.ImageIndex = _status
                Select Case _status
                    Case DownloadStatus.Waitting
                        If (DownloadFromType = DownloadType.RTMP) Then
                            RaiseEvent RTMPStartDownload(Me)
                        End If
                    Case DownloadStatus.Complete
                        LeftTime = "00:00:00"
                        ' Passing the stored speed back through Speed shows "--" when it is empty.
                        Speed = _speed
                        ProgressBar.Value = ProgressBar.Maximum
                        timerYouTubeDashVideoMerge.Stop()
                        If (DownloadFromType = DownloadType.RTMP) Then
                            ' RTMP rows stop ticking at completion. Other rows keep the timer only
                            ' while playing; TimerTick deletes the temp file on its own Complete
                            ' branch.
                            _timer.Enabled = False
                        Else
                            If (isPlaying) Then
                                _timer.Enabled = True
                            Else
                                _timer.Enabled = False
                            End If
                        End If

                        If (IO.File.Exists(FullName)) Then
                            ' The size column is replaced by the real length of the finished file.
                            Size = FormatSizeFromByte(New FileInfo(FullName).Length, 2)
                        End If

                        If (_needDetectChangeFileName) Then
                            ChangeFileName()
                        End If
                        Debug("## Complete ##")
                    Case DownloadStatus.Converting
                        ' Restarts the asterisk animation in the speed column from its first
                        ' frame.
                        _dashvideoMergeTickCount = 0
                        timerYouTubeDashVideoMerge.Start()
                    Case DownloadStatus.Paused, DownloadStatus.Error, DownloadStatus.Failed, DownloadStatus.Deleting
                        _timer.Enabled = False
                    Case Else

                End Select

                ' Only one status change is suppressed per StopDownload(False); the change after
                ' that raises the event again.
                If _canRaiseStatusChanged Then
                    RaiseEvent onStatusChanged(Me, _status)
                Else
                    _canRaiseStatusChanged = True
                End If
            Catch ex As Exception
            End Try

        End Set
    End Property

   
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
            SubItems(pos.Title).Text = _title
        End Set
    End Property

    Public Property Size() As String
        Get
            Return _size
        End Get
        Set(ByVal value As String)
            _size = value.Trim
            SubItems(pos.Size).Text = _size

        End Set
    End Property

    Public Property DownloadsSpeed() As String
        Get
            Return _speed
        End Get
        Set(ByVal value As String)
            _speed = value
            SubItems(pos.Speed).Text = _speed
        End Set
    End Property

    Public Property ProgressBar() As ZenvitorProgressBar.SmartProgressBar
        Get
            Return _progressbar
        End Get
        Set(ByVal value As ZenvitorProgressBar.SmartProgressBar)
            _progressbar = value
        End Set
    End Property

    Public Property Speed() As String
        Get
            Return _speed
        End Get
        Set(ByVal value As String)
            If value = "" Then
                value = "--"
            End If
            _speed = value
            SubItems(pos.Speed).Text = value
        End Set
    End Property

    Public Property TotalBytes() As Double
        Get

            Return _totalbytes
        End Get
        Set(ByVal value As Double)
            _totalbytes = value
            If _totalbytes > 0 Then
                ProgressBar.Maximum = CLng(value)
                Size = FormatSizeFromByte(_totalbytes, 2)
            Else
                Size = "--"
            End If
        End Set
    End Property

    Private Property ElapsedSeconds As Integer = 0
    Public Property LeftTime() As String
        Get
            Return _left_time
        End Get
        Set(ByVal value As String)
            _left_time = value
            SubItems(pos.TimeLeft).Text = _left_time
        End Set
    End Property
    Public Property ElapsedTime() As String
        Get
            Return _elapsed_time
        End Get
        Set(ByVal value As String)
            _elapsed_time = value
            SubItems(pos.TimeElapsed).Text = _elapsed_time

        End Set
    End Property

    Private _dashvideoMergeTickCount As Long = 0

    ''' <summary>
    ''' The item is not usable until ProgressBar is assigned from outside; the Status, TotalBytes
    ''' and timer code all write to it.
    ''' </summary>
    Public Sub New(ByVal videoUrl As String, ByVal videoTitle As String, ByVal isRecorded As Boolean)
        InitializeComponent()
        URL = videoUrl
        _timer = New System.Windows.Forms.Timer()
        With _timer
            AddHandler .Tick, AddressOf TimerTick
            .Enabled = False
            .Interval = 1000
        End With

        timerYouTubeDashVideoMerge = New System.Windows.Forms.Timer()
        With timerYouTubeDashVideoMerge
            AddHandler .Tick, AddressOf TimerTickYouTubeDashVideoMerge
            .Enabled = False
            .Interval = 100
        End With

        ' The prefix checks are case-sensitive. An "rtmp" prefix also covers "rtmpdump" command
        ' strings, which ChangeFrom handles below.
        If (videoUrl.StartsWith("rtmp")) Then
            DownloadFromType = DownloadType.RTMP
            RTMPmetadataInfo = New StringBuilder

            If videoUrl.Contains("safaribooksonline") Then
                FromWebsite = "safaribooksonline"
            End If
        ElseIf (videoUrl.StartsWith("mms")) Then
            DownloadFromType = DownloadType.MMS
            FromWebsite = "MMS"

        ElseIf (videoUrl.StartsWith("rtsp")) Then
            DownloadFromType = DownloadType.RTSP
            FromWebsite = "RTSP"
        Else
            Dim videoUri As New Uri(videoUrl)
            Dim ext As String = Path.GetExtension(videoUri.AbsolutePath).Trim.ToLower

            If (ext = ".m3u8" OrElse ext = ".m3u") Then
                DownloadFromType = DownloadType.M3U8
                FromWebsite = "HTTP Live Streaming"
            ElseIf (ext = ".f4m") Then
                DownloadFromType = DownloadType.F4M
                FromWebsite = "HTTP Dynamic Streaming"
            Else
                DownloadFromType = DownloadType.HTTP
                Me.isRecordedVideo = isRecorded
                If (Me.isRecordedVideo) Then
                    ' Recorded videos are labelled by their base domain; other HTTP URLs by the
                    ' supported-website name that Func.AV maps them to.
                    FromWebsite = GarvoVia.GarvoVia.GetBaseDomain(videoUri)
                Else
                    FromWebsite = Func.AV.AllSupportedWebsites(Func.AV.CheckVideoType(videoUrl))
                End If
            End If
        End If

        With Me
            ' The title goes to the field, not the property, because the Title setter writes to a
            ' sub-item that does not exist yet.
            _title = videoTitle
            ' Setting Paused here disables the one-second timer and raises onStatusChanged before
            ' the columns exist.
            .Status = DownloadStatus.Paused
            ' The item's own text is sub-item 0, so these seven adds fill indices 1 to 7 in the
            ' order of pos: title, size, progress, speed, type, time left, elapsed.
            .SubItems.Add(videoTitle)
            .SubItems.Add("--")
            .SubItems.Add("")
            .SubItems.Add("--")
            .SubItems.Add(FromWebsite) 'add source website for video matching
            .SubItems.Add("--")
            .SubItems.Add("--")
        End With

        If (DownloadFromType = DownloadType.RTMP) Then
            ChangeFrom(videoUrl)
        End If
    End Sub

    Public Sub ChangeFrom(ByVal sourceUrl As String)
        Try
            ' An rtmpdump command line is replaced by the page URL that GetRtmpPageUrl extracts
            ' from it.
            If (sourceUrl.StartsWith("rtmpdump")) Then
                sourceUrl = GetRtmpPageUrl(sourceUrl)
                If (sourceUrl = "") Then
                    ' When no page URL comes back, the website label comes from the regGet lookup
                    ' and falls back to "rtmp" when that yields nothing.
                    Dim f As String = regGet(regGet(sourceUrl, "-r[\s]+""\w+"), "rtmp.*").Trim

                    If f <> "" Then
                        FromWebsite = f
                    Else
                        FromWebsite = "rtmp"
                    End If
                End If
            End If

            If (sourceUrl <> "") Then
                ' The type column shows the host of the source URL. Parse failures fall into the
                ' empty Catch and leave the column unchanged.
                Me.SubItems(pos.Type).Text = New Uri(sourceUrl).Host
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Column indices into SubItems; 0 is the item text, whose icon shows the status.
    ''' </summary>
    Private Enum pos As Integer
        Status = 0
        Title = 1
        Size = 2
        Progress = 3
        Speed = 4
        Type = 5
        TimeLeft = 6
        TimeElapsed = 7
    End Enum


    Public Sub StopDownload(Optional ByVal canRaiseStatusChanged As Boolean = True)
        _canRaiseStatusChanged = canRaiseStatusChanged
        ' A waiting row has no running transfer, so it just moves to Paused. Otherwise the
        ' Downloader is asked to stop. The suppression flag above applies to whichever status
        ' change comes next.
        If (Status = DownloadStatus.Waitting) Then
            Status = DownloadStatus.Paused
        Else
            If Not clsDownload Is Nothing Then
                clsDownload.StopDownload()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts the transfer on its own thread (Downloader) and the one-second timer that shows
    ''' speed, left and elapsed time. The row goes Requesting, then Downloading, and ends as
    ''' Complete, Paused or Error.
    ''' </summary>
    Public Sub StartDownload()
        Try
            clsDownload = New Downloader(Me)
            ' Resetting the counter restarts the average-speed calculation from this start, not
            ' from an earlier session.
            ElapsedSeconds = 0
            Speed = ""
            Status = DownloadStatus.Requesting
            _timer.Enabled = True
            ' The thread is a background thread, so an unfinished transfer does not keep the
            ' process alive at exit. Exceptions here are logged and the row stays in Requesting.
            downloadThread = New Thread(AddressOf clsDownload.StartDownload)
            downloadThread.IsBackground = True
            downloadThread.Start()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Function MoveFile(ByVal oldFile As String, ByVal newFile As String) As Boolean
        ' A missing source file counts as success, since there is nothing to move. A move that
        ' throws, for example because the destination already exists, returns False.
        If (File.Exists(oldFile)) Then
            Try
                File.Move(oldFile, newFile)
                Return True

            Catch ex As Exception
                Return False
            End Try
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Renames the output to match the title column, keeping the folder and extension.
    ''' </summary>
    Public Sub ChangeFileName()

        If FullName = "" Then Return
        Dim newTempFile As String = ""

        Dim newName As String = SubItems(pos.Title).Text
        Dim ext As String = Path.GetExtension(FullName)
        Dim oldName As String = Path.GetFileNameWithoutExtension(FullName)

        If newName <> oldName Then
            Renamed = True
            newTempFile = Path.Combine(Directory.GetParent(FullName).ToString, newName + ext)
            ' A finished file is moved directly. Otherwise the in-progress temp file is moved next
            ' to the final path with ".temp" appended. Example: FullName "C:\v\a.mp4" and title
            ' "b": if a.mp4 does not exist, TempName moves to "C:\v\b.mp4.temp", FullName becomes
            ' "C:\v\b.mp4" and TempName is set to the moved file.
            If (File.Exists(FullName)) Then
                If MoveFile(FullName, newTempFile) Then
                    FullName = newTempFile
                Else
                    _needDetectChangeFileName = True
                End If
            Else
                Dim newFullFile As String = newTempFile + ".temp"
                If (MoveFile(TempName, newFullFile)) Then
                    FullName = newFullFile.Substring(0, newFullFile.LastIndexOf("."))
                    ' Must follow the FullName assignment, whose setter would otherwise leave
                    ' TempName pointing into the configured temp folder.
                    TempName = newFullFile
                Else
                    _needDetectChangeFileName = True
                End If
            End If
        End If
    End Sub

    Friend Sub Debug(ByVal content As String)
        ' Each line carries the current local time; the whole log stays in memory in DownloadLog.
        DownloadLog.Append(Now.ToString() + ": " + content + vbNewLine)
    End Sub

    Private Sub TimerTick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Once complete, the tick only pins the display and, unless the file is playing,
            ' deletes the temp file. The timer stops only after a successful delete, so a missing
            ' temp file leaves it ticking.
            If (Status = DownloadStatus.Complete) Then
                ProgressBar.Value = ProgressBar.Maximum
                LeftTime = "00:00:00"
                ElapsedTime = "00:00:00"
                If Not isPlaying Then
                    Try
                        If (IO.File.Exists(TempName)) Then
                            Debug("Info=> Temp file exist")
                            IO.File.Delete(TempName)
                            Debug("Info=> Delete temp file")
                            _timer.Enabled = False
                        Else
                            Debug("Info=> Temp file does not exist")
                        End If

                    Catch ex As Exception
                        Debug("Error=> " + ex.Message)
                    End Try
                End If
                Exit Sub
            End If
            ' Incrementing first keeps the divisor at 1 or more in the speed formulas below.
            ElapsedSeconds += 1
            If (ElapsedSeconds > 0) Then
                If DownloadFromType = DownloadType.HTTP AndAlso RTMPDuration = 0 Then

                    ' Assumes the bar maximum was set through TotalBytes. Speed counts only bytes
                    ' fetched in this session: resumed at 1,000,000, now at 3,000,000 after 4 s
                    ' gives 500,000 B/s, and with 8,000,000 total, 10 s left.
                    ProgressBar.Value = DownloadBytes
                    Dim currentSpeed As Double = (DownloadBytes - InitDownloadByte) / ElapsedSeconds
                    If (currentSpeed > 0) Then
                        Me.Speed = FormatSizeFromByte(currentSpeed, 2) + "/s"
                        LeftTime = FormatTimeFromSecondsToHHMMSS(Convert.ToInt64((TotalBytes - DownloadBytes) / currentSpeed))
                    End If
                    ElapsedTime = FormatTimeFromSecondsToHHMMSS(ElapsedSeconds)
                ElseIf (DownloadFromType = DownloadType.F4M) Then
                    ' Progress is the share of clips fetched, for example 3 of 12 gives 25. Speed
                    ' is the current file size on disk divided by elapsed seconds, with no
                    ' time-left estimate.
                    If (HDSClipsCount > 0) Then
                        ProgressBar.Value = ((HDSCurrentDownloadingCount) / (HDSClipsCount)) * 100
                    End If

                    If (IO.File.Exists(FullName)) Then
                        Dim fl As FileInfo = New FileInfo(FullName)
                        Size = FormatSizeFromByte(fl.Length, 2)
                        Dim currentSpeed As Double = fl.Length / ElapsedSeconds
                        Speed = FormatSizeFromByte(currentSpeed, 2) + "/s"
                    End If
                    ElapsedTime = FormatTimeFromSecondsToHHMMSS(ElapsedSeconds)
                Else
                    ' This branch serves RTMP, MMS, RTSP, M3U8 and HTTP rows that have an RTMP
                    ' duration, all driven by a percentage and a byte count.
                    ProgressBar.Value = RTMPDownloadPercent
                    Dim currentSpeed As Double = RTMPDownloadSize / ElapsedSeconds
                    If (currentSpeed > 0 And RTMPDownloadPercent >= 0) Then
                        Me.Speed = FormatSizeFromByte(currentSpeed, 2) + "/s"
                        ' The total is extrapolated from the percentage: 20 MB at 25% gives 80 MB,
                        ' so 60 MB remain; at 2 MB/s that is 30 s left.
                        Dim total As Double = RTMPDownloadSize / (RTMPDownloadPercent / 100)
                        Dim result As String = ""
                        result = total - RTMPDownloadSize
                        If result <> "" Then
                            If (IsNumeric(result)) Then
                                Dim leftTimeTotal As String = ""
                                leftTimeTotal = CDbl(result) / currentSpeed
                                If (IsNumeric(leftTimeTotal)) Then
                                    LeftTime = FormatTimeFromSecondsToHHMMSS(CDbl(leftTimeTotal))
                                End If
                            End If
                        End If

                    Else
                        ' Without a usable speed, size and speed fall back to the output file's
                        ' length on disk.
                        If (IO.File.Exists(FullName)) Then
                            Dim fl As FileInfo = New FileInfo(FullName)
                            Size = FormatSizeFromByte(fl.Length, 2)
                            Dim fileSpeed As Double = fl.Length / ElapsedSeconds
                            Me.Speed = FormatSizeFromByte(fileSpeed, 2) + "/s"
                        End If
                    End If
                    ElapsedTime = FormatTimeFromSecondsToHHMMSS(ElapsedSeconds)
                End If
            End If
        Catch ex As Exception
            ' Errors are logged and the timer keeps running, so the next tick tries again.
            log(ex.ToString, True)

        End Try
    End Sub

    Private Sub TimerTickYouTubeDashVideoMerge(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs every 100 ms while converting. Counts 0 to 5 draw "*", "*", "**" up to "*****"
        ' because PadRight never shortens. At 6 the count resets without drawing, giving a
        ' seven-tick cycle.
        If Status = DownloadStatus.Converting Then
            If _dashvideoMergeTickCount < 6 Then
                SubItems(pos.Speed).Text = "*".PadRight(CInt(_dashvideoMergeTickCount), "*"c)
                _dashvideoMergeTickCount += 1
            Else
                _dashvideoMergeTickCount = 0
            End If
        End If
    End Sub

End Class
