' Stand-in for the core-audio device library (a plain stand-in device). It offers one playback
' device and one microphone, both "Default" (the sound server's default output and input), and
' the virtual recording device "System sound", which carries what the playback device plays
' (the monitor of the default output). The sound server provides that monitor itself, so Start
' needs no audio repeater and only notes in the log what is recorded. Device IDs are the input
' device numbers of the AudioSoundRecorder stand-in.
Namespace ZenvitorCoreAudio.ZenvitorCoreAudio
    Public Enum DeviceType
        PhysicalDevice = 0
        ''' <summary>
        ''' frmOptions.RecordingAndHotkeys tests recording devices against the number 4 itself.
        ''' </summary>
        VirtualDevice = 4
    End Enum

    Public Enum RecordFrom
        FromDevice = 0
        FromPlayback = 1
    End Enum

    Public Class AudioRepeaterArgs
        Public Enum Priority
            Normal = 0
            High = 1
            Realtime = 2
        End Enum
    End Class

    Public Class PlaybackDeviceInfo
        Friend Sub New(ByVal id As Integer, ByVal name As String, ByVal type As DeviceType)
            Me.ID = id
            FullName = name
            DeviceType = type
        End Sub

        Public ReadOnly Property ID As Integer
        Public ReadOnly Property FullName As String
        Public ReadOnly Property DeviceType As DeviceType

        ''' <summary>
        ''' The text a combo box shows for the device.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return FullName
        End Function
    End Class

    Public Class RecordingDeviceInfo
        Friend Sub New(ByVal id As Integer, ByVal channelId As Integer, ByVal name As String, ByVal channelName As String, ByVal type As DeviceType)
            Me.ID = id
            Me.ChannelID = channelId
            FullName = name
            Me.ChannelName = channelName
            DeviceType = type
        End Sub

        Public ReadOnly Property ID As Integer
        Public ReadOnly Property ChannelID As Integer
        Public ReadOnly Property FullName As String
        Public ReadOnly Property ChannelName As String
        Public ReadOnly Property DeviceType As DeviceType

        ''' <summary>
        ''' The text a combo box shows for the device.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return FullName
        End Function
    End Class

    Public Class PlaybackDevices
        Friend Sub New()
            Devices.Add(New PlaybackDeviceInfo(0, "Default", DeviceType.PhysicalDevice))
            DefaultPlaybackDevice_ID = Devices(0).ID
            DefaultPlaybackDevice_Name = Devices(0).FullName
        End Sub

        ''' <summary>
        ''' The device whose sound "System sound" records.
        ''' </summary>
        Public Property DefaultPlaybackDevice_ID As Integer
        Public Property DefaultPlaybackDevice_Name As String
        Public ReadOnly Property Devices As New List(Of PlaybackDeviceInfo)

        Public ReadOnly Property HasPlaybackDevice As Boolean
            Get
                Return Devices.Count > 0
            End Get
        End Property
    End Class

    Public Class RecordingDevices
        Friend Sub New()
            Dim microphone As New RecordingDeviceInfo(Global.AudioSoundRecorder.AudioSoundRecorder.DeviceMicrophone, 0, "Default", "Default", DeviceType.PhysicalDevice)
            Dim systemSound As New RecordingDeviceInfo(Global.AudioSoundRecorder.AudioSoundRecorder.DeviceSystemSound, 0, "System sound", "Monitor of the default output", DeviceType.VirtualDevice)
            Devices.Add(microphone)
            Devices.Add(systemSound)
            MicrophoneID = microphone.ID
            MicrophoneChannelID = microphone.ChannelID
            MicrophoneName = microphone.FullName
            MicrophoneChannelName = microphone.ChannelName
            VirtualRecordingDevice_ID = systemSound.ID
            VirtualRecordingDevice_Channel_ID = systemSound.ChannelID
        End Sub

        ''' <summary>
        ''' The microphone recorded from; the program sets it from its settings.
        ''' </summary>
        Public Property MicrophoneID As Integer
        Public Property MicrophoneChannelID As Integer
        Public Property MicrophoneName As String
        Public Property MicrophoneChannelName As String

        ''' <summary>
        ''' The recording device that carries the sound of the playback device.
        ''' </summary>
        Public ReadOnly Property VirtualRecordingDevice_ID As Integer
        Public ReadOnly Property VirtualRecordingDevice_Channel_ID As Integer

        Public ReadOnly Property Devices As New List(Of RecordingDeviceInfo)

        Public ReadOnly Property HasRecordingDevice As Boolean
            Get
                Return Devices.Exists(Function(d) d.DeviceType <> DeviceType.VirtualDevice)
            End Get
        End Property
    End Class

    Public Class CoreAudio
        Private ReadOnly _logFile As String
        Private ReadOnly _writeLog As Boolean
        Private _started As Boolean = False

        ''' <summary>
        ''' asr is the recorder that records from these devices; the stand-in's device IDs are the
        ''' recorder's own input numbers, so nothing is asked of it. With writeLog each step is
        ''' appended to logFile.
        ''' </summary>
        Public Sub New(ByVal asr As Global.AudioSoundRecorder.AudioSoundRecorder, ByVal logFile As String, ByVal writeLog As Boolean)
            _logFile = logFile
            _writeLog = writeLog
            For Each d As PlaybackDeviceInfo In PlaybackDevice.Devices
                Log(String.Format("playback device {0}: {1}", d.ID, d.FullName))
            Next
            For Each d As RecordingDeviceInfo In RecordingDevice.Devices
                Log(String.Format("recording device {0}/{1}: {2} ({3})", d.ID, d.ChannelID, d.FullName, d.ChannelName))
            Next
        End Sub

        Public ReadOnly Property PlaybackDevice As New PlaybackDevices
        Public ReadOnly Property RecordingDevice As New RecordingDevices

        Public Sub Start(ByVal from As RecordFrom)
            _started = True
            Select Case from
                Case RecordFrom.FromDevice
                    Log(String.Format("start: recording from {0} ({1})", RecordingDevice.MicrophoneName, RecordingDevice.MicrophoneChannelName))
                Case RecordFrom.FromPlayback
                    Log(String.Format("start: recording what {0} plays", PlaybackDevice.DefaultPlaybackDevice_Name))
            End Select
        End Sub

        Public Sub [Stop]()
            If Not _started Then Return
            _started = False
            Log("stop")
        End Sub

        Private Sub Log(ByVal msg As String)
            If Not _writeLog OrElse String.IsNullOrEmpty(_logFile) Then Return
            Try
                File.AppendAllText(_logFile, String.Format("[{0:yyyy-MM-dd HH:mm:ss}] CoreAudio: {1}{2}", Now, msg, vbCrLf))
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
