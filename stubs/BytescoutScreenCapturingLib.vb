' Stand-in for the screen capturing library (a COM component). The screen recording itself is to
' hand on to Debian's ffmpeg (`-f x11grab`). So far the program only asks for the codec lists:
' they are the encoders of this machine's ffmpeg (video: libx264, mpeg4; audio: aac, libmp3lame,
' pcm_s16le), and each audio codec has its sample formats as text. The sound input is the sound
' server's default source, found when ffmpeg can read from PulseAudio. No registration is checked.
Imports System.Diagnostics
Imports System.Globalization

Namespace BytescoutScreenCapturingLib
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
