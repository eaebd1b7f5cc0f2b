' Stand-in for the screen capturing library (a COM component). The screen recording hands on to
' Debian's ffmpeg (`-f x11grab`): a region of $DISPLAY, the full screen, or a region that follows
' the mouse, with the chosen codec, bitrate, frame rate, mouse cursor, sound input and overlay
' text (drawtext). Each Run/Resume records a part into TemporaryFolder; Pause ends the part and
' Stop joins the parts into OutputFileName. The codec lists are the encoders of this machine's ffmpeg (video: libx264, mpeg4; audio: aac, libmp3lame,
' pcm_s16le), and each audio codec has its sample formats as text. The sound input is the sound
' server's default source, found when ffmpeg can read from PulseAudio. No registration is checked.
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO

Namespace BytescoutScreenCapturingLib
    Public Enum CaptureAreaType
        catRegion = 0
        catScreen = 1
        catMouse = 2
    End Enum

    Public Class CapturerClass
        Private Shared ReadOnly VideoCandidates As String() = {"libx264", "mpeg4"}
        Private Shared ReadOnly AudioCandidates As String() = {"aac", "libmp3lame", "pcm_s16le"}
        Private Shared _videoCodecs As List(Of String) = Nothing
        Private Shared _audioCodecs As List(Of String) = Nothing
        Private Shared _audioDevices As Integer = -1
        Private _logFile As String = ""

        Public Property RegistrationName As String = ""
        Public Property RegistrationKey As String = ""
        Public Property TemporaryFolder As String = ""

        ''' <summary>
        ''' The audio codec, by its index in the audio codec list, whose formats
        ''' WMVAudioFormatCount and GetWMVAudioFormatDescription give.
        ''' </summary>
        Public Property CurrentWMVAudioCodec As Integer = 0

        Public Property CapturingType As CaptureAreaType = CaptureAreaType.catScreen
        Public Property CaptureRectLeft As Integer = 0
        Public Property CaptureRectTop As Integer = 0
        Public Property CaptureRectWidth As Integer = 640
        Public Property CaptureRectHeight As Integer = 480
        Public Property CurrentWMVVideoCodecName As String = ""
        ''' <summary>
        ''' Bits per second; 0 leaves it to the encoder.
        ''' </summary>
        Public Property WMVVideoBitrate As Integer = 0
        Public Property FPS As Single = 15
        Public Property CaptureMouseCursor As Boolean = True
        Public Property AudioEnabled As Boolean = False
        ''' <summary>
        ''' The PulseAudio sources recorded (mixed when there are two).
        ''' </summary>
        Public Property AudioSources As String() = {"default"}
        Public Property CurrentWMVAudioFormat As Integer = 0
        ''' <summary>
        ''' Drawn at the top left of the video when not empty.
        ''' </summary>
        Public Property OverlayText As String = ""
        Public Property OutputFileName As String = ""

        Private _parts As New List(Of String)
        Private _process As Process

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return _process IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Starts a new recording into OutputFileName.
        ''' </summary>
        Public Sub Run()
            [Stop]()
            _parts.Clear()
            StartPart()
        End Sub

        Public Sub Pause()
            EndPart()
        End Sub

        Public Sub [Resume]()
            If _process Is Nothing AndAlso _parts.Count > 0 Then StartPart()
        End Sub

        ''' <summary>
        ''' Ends the recording and writes OutputFileName from its parts.
        ''' </summary>
        Public Sub [Stop]()
            EndPart()
            If _parts.Count = 0 Then Return
            Dim parts As List(Of String) = _parts.Where(Function(f) File.Exists(f)).ToList
            _parts = New List(Of String)
            If parts.Count = 1 Then
                If File.Exists(OutputFileName) Then File.Delete(OutputFileName)
                File.Move(parts(0), OutputFileName)
            ElseIf parts.Count > 1 Then
                Dim list As String = Path.ChangeExtension(parts(0), ".txt")
                File.WriteAllLines(list, parts.Select(Function(f) "file '" & f.Replace("'", "'\''") & "'"))
                RunFFmpeg(String.Format("-nostdin -y -f concat -safe 0 -i ""{0}"" -c copy ""{1}""", list, OutputFileName))
                File.Delete(list)
                For Each f As String In parts
                    File.Delete(f)
                Next
            End If
        End Sub

        Private Sub StartPart()
            Dim folder As String = If(TemporaryFolder <> "", TemporaryFolder, Path.GetTempPath)
            Directory.CreateDirectory(folder)
            Dim part As String = Path.Combine(folder, String.Format("{0}.part{1}{2}", Path.GetFileNameWithoutExtension(OutputFileName), _parts.Count, Path.GetExtension(OutputFileName)))
            Dim args As String = "-y " & GrabInput()
            Dim filters As New List(Of String)
            Dim audioMap As String = ""
            If AudioEnabled AndAlso AudioSources.Length > 0 Then
                For Each src As String In AudioSources
                    args &= If(PulseReachable(), String.Format(" -f pulse -i ""{0}""", src), " -f lavfi -i anullsrc=r=44100:cl=stereo")
                Next
                If AudioSources.Length > 1 Then
                    filters.Add(String.Join("", AudioSources.Select(Function(x, i) "[" & (i + 1) & ":a]")) & "amix=inputs=" & AudioSources.Length & "[a]")
                    audioMap = " -map ""[a]"""
                Else
                    audioMap = " -map 1:a"
                End If
            End If
            Dim videoMap As String = " -map 0:v"
            If OverlayText <> "" Then
                filters.Add("[0:v]drawtext=text='" & OverlayText.Replace("\", "").Replace("'", "").Replace(":", "\:").Replace(",", "\,") & "':x=10:y=10:fontsize=24:fontcolor=white:box=1:boxcolor=black@0.5[v]")
                videoMap = " -map ""[v]"""
            End If
            If filters.Count > 0 Then args &= " -filter_complex """ & String.Join(";", filters) & """"
            args &= videoMap & audioMap
            Dim codec As String = If(VideoCodecs.Contains(CurrentWMVVideoCodecName), CurrentWMVVideoCodecName, If(VideoCodecs.Count > 0, VideoCodecs(0), "mpeg4"))
            ' A fixed output rate gives every part the same time base, which Stop's concat copy needs.
            args &= " -c:v " & codec & If(codec = "libx264", " -preset ultrafast", "") & " -pix_fmt yuv420p -r " & FPS.ToString(CultureInfo.InvariantCulture)
            If WMVVideoBitrate > 0 Then args &= " -b:v " & WMVVideoBitrate
            If audioMap <> "" AndAlso CurrentWMVAudioCodec >= 0 AndAlso CurrentWMVAudioCodec < AudioCodecs.Count Then
                args &= " -c:a " & AudioCodecs(CurrentWMVAudioCodec)
                If Not AudioCodecs(CurrentWMVAudioCodec).StartsWith("pcm_") AndAlso CurrentWMVAudioFormat >= 0 AndAlso CurrentWMVAudioFormat < WMVAudioFormatCount Then args &= " -b:a " & GetWMVAudioFormatDescription(CurrentWMVAudioFormat).Split(" "c)(0) & "k"
            End If
            args &= String.Format(" ""{0}""", part)
            Log("ffmpeg " & args)
            Dim psi As New ProcessStartInfo("ffmpeg", "-hide_banner -loglevel error " & args)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardInput = True
            _process = Process.Start(psi)
            _parts.Add(part)
        End Sub

        Private Shared _pulseReachable As Integer = -1

        ''' <summary>
        ''' Whether ffmpeg can read the sound server; without it the sound track is silence.
        ''' </summary>
        Private Function PulseReachable() As Boolean
            If _pulseReachable < 0 Then
                Try
                    Dim psi As New ProcessStartInfo("ffmpeg", "-hide_banner -loglevel quiet -nostdin -f pulse -i default -t 0.1 -f null -")
                    psi.UseShellExecute = False
                    psi.CreateNoWindow = True
                    Using p As Process = Process.Start(psi)
                        If Not p.WaitForExit(5000) Then p.Kill()
                        _pulseReachable = If(p.HasExited AndAlso p.ExitCode = 0, 1, 0)
                    End Using
                Catch ex As Exception
                    _pulseReachable = 0
                End Try
            End If
            Return _pulseReachable = 1
        End Function

        ''' <summary>
        ''' x11grab of $DISPLAY: the region, the primary screen, or the region centred on the mouse.
        ''' The size is made even, as yuv420p needs.
        ''' </summary>
        Private Function GrabInput() As String
            Dim display As String = Environment.GetEnvironmentVariable("DISPLAY")
            If String.IsNullOrEmpty(display) Then display = ":0"
            Dim r As New Drawing.Rectangle(CaptureRectLeft, CaptureRectTop, CaptureRectWidth, CaptureRectHeight)
            If CapturingType = CaptureAreaType.catScreen Then r = Windows.Forms.Screen.PrimaryScreen.Bounds
            Return String.Format(CultureInfo.InvariantCulture, "-f x11grab -framerate {0} -video_size {1}x{2} -draw_mouse {3}{4} -i {5}+{6},{7}", FPS, r.Width And Not 1, r.Height And Not 1, If(CaptureMouseCursor, 1, 0), If(CapturingType = CaptureAreaType.catMouse, " -follow_mouse centered", ""), display, r.X, r.Y)
        End Function

        ''' <summary>
        ''' Asks ffmpeg to finish its file ("q"), and ends it when it does not within 10 seconds.
        ''' </summary>
        Private Sub EndPart()
            If _process Is Nothing Then Return
            Try
                _process.StandardInput.Write("q")
                _process.StandardInput.Close()
                If Not _process.WaitForExit(10000) Then _process.Kill()
            Catch ex As Exception
                Log("stop: " & ex.Message)
            End Try
            _process.Dispose()
            _process = Nothing
        End Sub

        Public Sub SetLogFile(ByVal logFile As String)
            _logFile = logFile
        End Sub

        Public ReadOnly Property WMVVideoCodecsCount As Integer
            Get
                Return VideoCodecs.Count
            End Get
        End Property

        Public Function GetWMVVideoCodecName(ByVal index As Integer) As String
            Return VideoCodecs(index)
        End Function

        Public ReadOnly Property WMVAudioCodecsCount As Integer
            Get
                Return AudioCodecs.Count
            End Get
        End Property

        ''' <summary>
        ''' The stand-in has one audio codec list for every output, so this is WMVAudioCodecsCount.
        ''' </summary>
        Public ReadOnly Property AudioCodecsCount As Integer
            Get
                Return AudioCodecs.Count
            End Get
        End Property

        Public Function GetWMVAudioCodecName(ByVal index As Integer) As String
            Return AudioCodecs(index)
        End Function

        Public ReadOnly Property WMVAudioFormatCount As Integer
            Get
                Return CurrentAudioFormats.Count
            End Get
        End Property

        Public Function GetWMVAudioFormatDescription(ByVal index As Integer) As String
            Return CurrentAudioFormats(index).Description
        End Function

        Public ReadOnly Property AudioDeviceCount As Integer
            Get
                If _audioDevices < 0 Then
                    _audioDevices = 0
                    For Each line As String In RunFFmpeg("-devices").Split(ChrW(10))
                        Dim parts As String() = line.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                        If parts.Length >= 2 AndAlso parts(0).StartsWith("D") AndAlso parts(1) = "pulse" Then _audioDevices = 1
                    Next
                End If
                Return _audioDevices
            End Get
        End Property

        Private ReadOnly Property VideoCodecs As List(Of String)
            Get
                LoadEncoders()
                Return _videoCodecs
            End Get
        End Property

        Private ReadOnly Property AudioCodecs As List(Of String)
            Get
                LoadEncoders()
                Return _audioCodecs
            End Get
        End Property

        ''' <summary>
        ''' Keeps the candidates that `ffmpeg -encoders` lists; with no ffmpeg both lists are empty.
        ''' </summary>
        Private Sub LoadEncoders()
            If _videoCodecs IsNot Nothing Then Return
            Dim encoders As New List(Of String)
            Dim listing As Boolean = False
            For Each line As String In RunFFmpeg("-encoders").Split(ChrW(10))
                Dim parts As String() = line.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If parts.Length >= 2 AndAlso listing Then
                    encoders.Add(parts(1))
                ElseIf parts.Length = 1 AndAlso parts(0).StartsWith("---") Then
                    listing = True
                End If
            Next
            _videoCodecs = New List(Of String)
            For Each name As String In VideoCandidates
                If encoders.Contains(name) Then _videoCodecs.Add(name)
            Next
            _audioCodecs = New List(Of String)
            For Each name As String In AudioCandidates
                If encoders.Contains(name) Then _audioCodecs.Add(name)
            Next
        End Sub

        Private ReadOnly Property CurrentAudioFormats As List(Of AudioFormat)
            Get
                Dim formats As New List(Of AudioFormat)
                If CurrentWMVAudioCodec < 0 OrElse CurrentWMVAudioCodec >= AudioCodecs.Count Then Return formats
                If AudioCodecs(CurrentWMVAudioCodec).StartsWith("pcm_") Then
                    For Each rate As Integer In {44100, 22050}
                        For Each channels As Integer In {2, 1}
                            formats.Add(New AudioFormat(rate, channels, rate * channels * 16 \ 1000))
                        Next
                    Next
                Else
                    For Each kbps As Integer In {64, 96, 128, 160, 192, 256, 320}
                        formats.Add(New AudioFormat(44100, 2, kbps))
                    Next
                End If
                Return formats
            End Get
        End Property

        Private Function RunFFmpeg(ByVal args As String) As String
            Try
                Dim psi As New ProcessStartInfo("ffmpeg", "-hide_banner " & args)
                psi.UseShellExecute = False
                psi.CreateNoWindow = True
                psi.RedirectStandardOutput = True
                Using p As Process = Process.Start(psi)
                    Dim output As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    Return output
                End Using
            Catch ex As Exception
                Log(String.Format("ffmpeg {0}: {1}", args, ex.Message))
                Return ""
            End Try
        End Function

        Private Sub Log(ByVal msg As String)
            If _logFile = "" Then Return
            Try
                File.AppendAllText(_logFile, String.Format("[{0:yyyy-MM-dd HH:mm:ss}] {1}{2}", Now, msg, vbCrLf))
            Catch ex As Exception
            End Try
        End Sub

        Private Class AudioFormat
            Private ReadOnly _sampleRate As Integer
            Private ReadOnly _channels As Integer
            Private ReadOnly _kbps As Integer

            Public Sub New(ByVal sampleRate As Integer, ByVal channels As Integer, ByVal kbps As Integer)
                _sampleRate = sampleRate
                _channels = channels
                _kbps = kbps
            End Sub

            ''' <summary>
            ''' For example "128 kbps, 44.1 kHz, stereo".
            ''' </summary>
            Public Function Description() As String
                Return String.Format(CultureInfo.InvariantCulture, "{0} kbps, {1:0.###} kHz, {2}", _kbps, _sampleRate / 1000, If(_channels = 2, "stereo", "mono"))
            End Function
        End Class
    End Class
End Namespace
