' Stand-in for the sound recorder control (a plain stand-in device). It records 44.1 kHz 16-bit
' stereo sound from the PulseAudio source of the chosen device through Debian's ffmpeg
' (`-f pulse`). Where there is no ffmpeg or no sound server it records silence instead, so a
' recording always lasts as long as it ran. The sound goes to a WAV file, to an mp3 file (through
' ffmpeg's libmp3lame) or, with no file name, to memory. The VU peaks come from the recorded
' samples, and the graphic bars are small controls drawn inside the parent window they are given.
Imports System.Diagnostics
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms

Namespace AudioSoundRecorder
    Public Enum enumErrorCodes
        NO_ERROR = 0
        ERR_NOT_INITIALIZED = -1
        ERR_RECORDER_BUSY = -2
        ERR_INVALID_DEVICE = -3
        ERR_CANNOT_CREATE_FILE = -4
    End Enum

    Public Enum enumRecorderStates
        STOPPED = 0
        RECORDING = 1
    End Enum

    Public Enum enumRecordingModes
        CONTINUOUS_RECORDING = 0
    End Enum

    Public Enum enumEncodingFormats
        efPCM = 0
        mp3 = 1
    End Enum

    Public Enum enumAacEncodeModes
        vbr = 0
    End Enum

    Public Enum enumMp3EncodeModes
        vbr = 0
    End Enum

    Public Enum enumMp3EncodePresets
        medium = 0
    End Enum

    Public Enum enumOggEncodeModes
        vbr = 0
    End Enum

    Public Enum enumWmaEncodeModes
        vbr = 0
    End Enum

    Public Enum enumGraphicBarOrientations
        grbHorizontal = 0
    End Enum

    Public Structure GRAPHIC_BAR_SETTINGS
        ''' <summary>
        ''' A falling value sinks step by step instead of jumping down.
        ''' </summary>
        Public bAutomaticDrop As Boolean
        ''' <summary>
        ''' One smooth bar; otherwise separate blocks.
        ''' </summary>
        Public bSmoothing As Boolean
        Public bAppearance3d As Boolean
        Public nOrientation As enumGraphicBarOrientations
    End Structure

    Public Class RecordingStoppedEventArgs
        Inherits EventArgs
    End Class

    Public Class VUMeterValueChangeEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal peakLeft As Short, ByVal peakRight As Short)
            nPeakLeft = peakLeft
            nPeakRight = peakRight
        End Sub

        ''' <summary>
        ''' The largest sample of the left channel since the last change, 0..32767.
        ''' </summary>
        Public ReadOnly Property nPeakLeft As Short
        Public ReadOnly Property nPeakRight As Short
    End Class

    ''' <summary>
    ''' The recorder. It is a control only so that forms can hold it; it shows nothing itself.
    ''' </summary>
    Public Class AudioSoundRecorder
        Inherits Control

        ''' <summary>
        ''' The recorder's input devices, by number: the sound server's default input and the
        ''' monitor of its default output (what the playback device plays).
        ''' </summary>
        Friend Const DeviceMicrophone As Short = 0
        Friend Const DeviceSystemSound As Short = 1

        Private Const SampleRate As Integer = 44100
        Private Const Channels As Integer = 2
        Private Const BytesPerFrame As Integer = 4
        Private Const BlockMilliseconds As Integer = 50
        Private Const BlockBytes As Integer = (SampleRate * BlockMilliseconds \ 1000) * BytesPerFrame

        Public Event RecordingStopped(ByVal sender As Object, ByVal e As RecordingStoppedEventArgs)
        Public Event VUMeterValueChange(ByVal sender As Object, ByVal e As VUMeterValueChangeEventArgs)

        Private ReadOnly _vuMeter As New VUMeter
        Private ReadOnly _graphicBars As New GraphicBars
        Private ReadOnly _recordedSound As RecordedSoundMemory
        Private ReadOnly _stopRequest As New ManualResetEvent(False)
        Private ReadOnly _silence(BlockBytes - 1) As Byte
        Private _initialised As Boolean = False
        Private _recordingMode As enumRecordingModes = enumRecordingModes.CONTINUOUS_RECORDING
        Private _status As enumRecorderStates = enumRecorderStates.STOPPED
        Private _capture As Process
        Private _encoder As Process
        Private _output As Stream
        Private _isWave As Boolean
        Private _dataBytes As Long
        Private _clock As Stopwatch
        Private _thread As Thread
        Private _context As SynchronizationContext

        Public Sub New()
            _recordedSound = New RecordedSoundMemory(Me)
            Visible = False
        End Sub

#Region "Encoder settings"
        ' The stand-in records PCM (WAV) or mp3 only: of these settings it applies
        ' EncodeFormatForRecording and EncodeMp3Downmix, and mp3 is always ffmpeg's medium VBR
        ' quality. The others are kept as they are set.
        Public Property EncodeAacCustomString As String
        Public Property EncodeAacMode As enumAacEncodeModes
        Public Property EncodeAacQuality As Single
        Public Property EncodeAacWrapInMP4 As Boolean
        Public Property EncodeFormatForCdRipping As enumEncodingFormats
        Public Property EncodeFormatForExporting As enumEncodingFormats
        Public Property EncodeFormatForRecording As enumEncodingFormats
        Public Property EncodeMp3ABR As Integer
        Public Property EncodeMp3CBR As Integer
        Public Property EncodeMp3CustomString As String
        Public Property EncodeMp3Downmix As Boolean
        Public Property EncodeMp3Mode As enumMp3EncodeModes
        Public Property EncodeMp3Presets As enumMp3EncodePresets
        Public Property EncodeOggBitrate As Integer
        Public Property EncodeOggCustomString As String
        Public Property EncodeOggDownmix As Boolean
        Public Property EncodeOggMode As enumOggEncodeModes
        Public Property EncodeOggQuality As Single
        Public Property EncodeOggResampleFreq As Integer
        Public Property EncodeWmaCBR As Integer
        Public Property EncodeWmaMode As enumWmaEncodeModes
        Public Property EncodeWmaVBRQuality As Integer
        Public Property SilenceThreshold As Short
#End Region

        Public ReadOnly Property DisplayVUMeter As VUMeter
            Get
                Return _vuMeter
            End Get
        End Property

        Public ReadOnly Property GraphicBarsManager As GraphicBars
            Get
                Return _graphicBars
            End Get
        End Property

        Public ReadOnly Property RecordedSound As RecordedSoundMemory
            Get
                Return _recordedSound
            End Get
        End Property

        Public ReadOnly Property Status As enumRecorderStates
            Get
                Return _status
            End Get
        End Property

        ''' <summary>
        ''' Must run before the first recording.
        ''' </summary>
        Public Function InitRecordingSystem() As enumErrorCodes
            _initialised = True
            Return enumErrorCodes.NO_ERROR
        End Function

        ''' <summary>
        ''' Continuous recording is the stand-in's only mode.
        ''' </summary>
        Public Sub SetRecordingMode(ByVal mode As enumRecordingModes)
            _recordingMode = mode
        End Sub

        ''' <summary>
        ''' Starts recording from device nDevice (DeviceMicrophone or DeviceSystemSound; each has a
        ''' single input channel) into strOutputPath, or into memory when strOutputPath is "".
        ''' </summary>
        Public Function StartFromDirectSoundDevice(ByVal nDevice As Short, ByVal nInputChannel As Short, ByVal strOutputPath As String) As enumErrorCodes
            If Not _initialised Then Return enumErrorCodes.ERR_NOT_INITIALIZED
            If _status = enumRecorderStates.RECORDING Then Return enumErrorCodes.ERR_RECORDER_BUSY
            Dim source As String = PulseSource(nDevice)
            If source Is Nothing Then Return enumErrorCodes.ERR_INVALID_DEVICE
            Try
                OpenOutput(strOutputPath)
            Catch ex As Exception
                CloseOutput()
                Return enumErrorCodes.ERR_CANNOT_CREATE_FILE
            End Try

            _capture = StartFFmpeg(String.Format("-nostdin -f pulse -i ""{0}"" -ac {1} -ar {2} -f s16le pipe:1", source, Channels, SampleRate), False)
            _context = SynchronizationContext.Current
            _stopRequest.Reset()
            _clock = Stopwatch.StartNew()
            _status = enumRecorderStates.RECORDING
            _thread = New Thread(AddressOf CaptureLoop)
            _thread.IsBackground = True
            _thread.Start()
            Return enumErrorCodes.NO_ERROR
        End Function

        ''' <summary>
        ''' Ends the recording, completes its file and raises RecordingStopped. Does nothing when
        ''' not recording.
        ''' </summary>
        Public Sub [Stop]()
            If _status <> enumRecorderStates.RECORDING Then Return
            EndRecording()
            RaiseEvent RecordingStopped(Me, New RecordingStoppedEventArgs)
        End Sub

        Friend Shared Function PulseSource(ByVal device As Short) As String
            Select Case device
                Case DeviceMicrophone
                    Return "default"
                Case DeviceSystemSound
                    Return "@DEFAULT_MONITOR@"
            End Select
            Return Nothing
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If _status = enumRecorderStates.RECORDING Then EndRecording()
                _recordedSound.FreeMemory()
                _stopRequest.Close()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Shared Function StartFFmpeg(ByVal args As String, ByVal writeInput As Boolean) As Process
            Try
                Dim psi As New ProcessStartInfo("ffmpeg", "-hide_banner -loglevel quiet " & args)
                psi.UseShellExecute = False
                psi.CreateNoWindow = True
                psi.RedirectStandardInput = writeInput
                psi.RedirectStandardOutput = Not writeInput
                Return Process.Start(psi)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Sub OpenOutput(ByVal path As String)
            _dataBytes = 0
            If path = "" Then
                _output = _recordedSound.Renew()
                _isWave = True
            ElseIf EncodeFormatForRecording = enumEncodingFormats.mp3 Then
                ' Creating the file first reports a path that cannot be written at once; ffmpeg
                ' then overwrites it.
                File.Create(path).Close()
                _encoder = StartFFmpeg(String.Format("-f s16le -ac {0} -ar {1} -i pipe:0 -c:a libmp3lame -q:a 4{2} -y ""{3}""", Channels, SampleRate, If(EncodeMp3Downmix, " -ac 1", ""), path), True)
                If _encoder Is Nothing Then Throw New IOException("ffmpeg could not be started")
                _output = _encoder.StandardInput.BaseStream
                _isWave = False
            Else
                _output = New FileStream(path, FileMode.Create, FileAccess.Write)
                _isWave = True
            End If
            If _isWave Then
                Dim header As Byte() = WaveHeader(0)
                _output.Write(header, 0, header.Length)
            End If
        End Sub

        ''' <summary>
        ''' Completes a WAV output with its sizes, or closes the encoder's input so that it
        ''' finishes its file. A memory recording stays until RecordedSound.FreeMemory.
        ''' </summary>
        Private Sub CloseOutput()
            Try
                If _output Is Nothing Then Return
                If _isWave Then
                    Dim header As Byte() = WaveHeader(_dataBytes)
                    _output.Seek(0, SeekOrigin.Begin)
                    _output.Write(header, 0, header.Length)
                    _output.Flush()
                    If Not _recordedSound.Holds(_output) Then _output.Close()
                Else
                    _output.Close()
                    _encoder.WaitForExit(10000)
                End If
            Catch ex As Exception
            Finally
                If _encoder IsNot Nothing Then _encoder.Dispose()
                _encoder = Nothing
                _output = Nothing
            End Try
        End Sub

        Private Shared Function WaveHeader(ByVal dataBytes As Long) As Byte()
            Using ms As New MemoryStream(44), w As New BinaryWriter(ms)
                w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
                w.Write(CUInt(Math.Min(UInteger.MaxValue, 36 + dataBytes)))
                w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
                w.Write(16)
                w.Write(CShort(1))
                w.Write(CShort(Channels))
                w.Write(SampleRate)
                w.Write(SampleRate * BytesPerFrame)
                w.Write(CShort(BytesPerFrame))
                w.Write(CShort(16))
                w.Write(System.Text.Encoding.ASCII.GetBytes("data"))
                w.Write(CUInt(Math.Min(UInteger.MaxValue - 36, dataBytes)))
                w.Flush()
                Return ms.ToArray
            End Using
        End Function

        ''' <summary>
        ''' Runs on its own thread: copies the source's samples to the output. When the source
        ''' ends early (no ffmpeg or no sound server) it writes silence in step with the clock.
        ''' </summary>
        Private Sub CaptureLoop()
            Dim buffer(BlockBytes - 1) As Byte
            Dim input As Stream = Nothing
            If _capture IsNot Nothing Then input = _capture.StandardOutput.BaseStream
            Try
                Do Until _stopRequest.WaitOne(0)
                    If input IsNot Nothing Then
                        Dim count As Integer = ReadBlock(input, buffer)
                        If count < buffer.Length Then input = Nothing
                        WriteBlock(buffer, count - count Mod BytesPerFrame)
                    Else
                        If _stopRequest.WaitOne(BlockMilliseconds) Then Exit Do
                        WriteSilence(DueBytes())
                    End If
                Loop
            Catch ex As Exception
                ' The output failed (an encoder that ended, a full disk): the recording writes
                ' nothing more until Stop.
            End Try
        End Sub

        Private Shared Function ReadBlock(ByVal input As Stream, ByVal buffer As Byte()) As Integer
            Dim count As Integer = 0
            Do While count < buffer.Length
                Dim n As Integer = input.Read(buffer, count, buffer.Length - count)
                If n <= 0 Then Exit Do
                count += n
            Loop
            Return count
        End Function

        ''' <summary>
        ''' The output length in bytes that the time recorded so far calls for.
        ''' </summary>
        Private Function DueBytes() As Long
            Return CLng(Math.Floor(_clock.Elapsed.TotalSeconds * SampleRate)) * BytesPerFrame
        End Function

        Private Sub WriteSilence(ByVal untilBytes As Long)
            Do While _dataBytes < untilBytes
                WriteBlock(_silence, CInt(Math.Min(_silence.Length, untilBytes - _dataBytes)))
            Loop
        End Sub

        Private Sub WriteBlock(ByVal buffer As Byte(), ByVal count As Integer)
            If count <= 0 Then Return
            _output.Write(buffer, 0, count)
            _dataBytes += count
            If _vuMeter.IsShown Then
                Dim left As Integer = 0
                Dim right As Integer = 0
                For i As Integer = 0 To count - BytesPerFrame Step BytesPerFrame
                    left = Math.Max(left, Math.Abs(CInt(BitConverter.ToInt16(buffer, i))))
                    right = Math.Max(right, Math.Abs(CInt(BitConverter.ToInt16(buffer, i + 2))))
                Next
                Dim args As New VUMeterValueChangeEventArgs(CShort(Math.Min(left, Short.MaxValue)), CShort(Math.Min(right, Short.MaxValue)))
                If _context Is Nothing Then
                    RaiseVUMeterValueChange(args)
                Else
                    _context.Post(AddressOf RaiseVUMeterValueChange, args)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Peaks that arrive after the recording stopped are dropped, so they cannot overwrite
        ''' the zeroes set on RecordingStopped.
        ''' </summary>
        Private Sub RaiseVUMeterValueChange(ByVal state As Object)
            If _status = enumRecorderStates.RECORDING Then
                RaiseEvent VUMeterValueChange(Me, DirectCast(state, VUMeterValueChangeEventArgs))
            End If
        End Sub

        Private Sub EndRecording()
            _stopRequest.Set()
            Try
                ' Ending ffmpeg closes its pipe, which ends the capture thread's waiting read.
                If _capture IsNot Nothing AndAlso Not _capture.HasExited Then _capture.Kill()
            Catch ex As Exception
            End Try
            _thread.Join(5000)
            Try
                WriteSilence(DueBytes())
            Catch ex As Exception
            End Try
            CloseOutput()
            If _capture IsNot Nothing Then _capture.Dispose()
            _capture = Nothing
            _status = enumRecorderStates.STOPPED
        End Sub
    End Class

    ''' <summary>
    ''' The VU meter: while it is created and shown, the recorder raises VUMeterValueChange.
    ''' </summary>
    Public Class VUMeter
        Private _created As Boolean = False
        Private _shown As Boolean = False

        ''' <summary>
        ''' The stand-in draws no meter window of its own; the peaks reach the program through
        ''' VUMeterValueChange, so the parent window is not used.
        ''' </summary>
        Public Sub Create(ByVal hWndParent As IntPtr)
            _created = True
        End Sub

        Public Sub Show(ByVal bShow As Boolean)
            _shown = bShow
        End Sub

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _created AndAlso _shown
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The sound recorded to memory (a WAV image).
    ''' </summary>
    Public Class RecordedSoundMemory
        Private ReadOnly _owner As AudioSoundRecorder
        Private _data As MemoryStream

        Friend Sub New(ByVal owner As AudioSoundRecorder)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Frees the recorded sound. Does nothing while recording.
        ''' </summary>
        Public Sub FreeMemory()
            If _owner.Status = enumRecorderStates.RECORDING Then Return
            If _data IsNot Nothing Then _data.Close()
            _data = Nothing
        End Sub

        Friend Function Renew() As MemoryStream
            If _data IsNot Nothing Then _data.Close()
            _data = New MemoryStream
            Return _data
        End Function

        Friend Function Holds(ByVal stream As Stream) As Boolean
            Return stream Is _data
        End Function
    End Class

    ''' <summary>
    ''' Level bars, each a small control inside the window whose handle Create is given, known
    ''' by its own handle.
    ''' </summary>
    Public Class GraphicBars
        Private ReadOnly _bars As New Dictionary(Of IntPtr, LevelBar)

        ''' <summary>
        ''' Returns the new bar's handle, or IntPtr.Zero when hWndParent is no window of this
        ''' program.
        ''' </summary>
        Public Function Create(ByVal hWndParent As IntPtr, ByVal nLeft As Integer, ByVal nTop As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
            Dim parent As Control = Control.FromHandle(hWndParent)
            If parent Is Nothing Then Return IntPtr.Zero
            Dim bar As New LevelBar
            bar.SetBounds(nLeft, nTop, nWidth, nHeight)
            parent.Controls.Add(bar)
            bar.BringToFront()
            _bars(bar.Handle) = bar
            Return bar.Handle
        End Function

        Public Sub SetRange(ByVal hWnd As IntPtr, ByVal nMinimum As Integer, ByVal nMaximum As Integer)
            Dim bar As LevelBar = Find(hWnd)
            If bar IsNot Nothing Then bar.SetRange(nMinimum, nMaximum)
        End Sub

        Public Sub GetGraphicalSettings(ByVal hWnd As IntPtr, ByRef settings As GRAPHIC_BAR_SETTINGS)
            Dim bar As LevelBar = Find(hWnd)
            If bar IsNot Nothing Then settings = bar.Settings
        End Sub

        Public Sub SetGraphicalSettings(ByVal hWnd As IntPtr, ByVal settings As GRAPHIC_BAR_SETTINGS)
            Dim bar As LevelBar = Find(hWnd)
            If bar IsNot Nothing Then
                bar.Settings = settings
                bar.Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Unknown or closed bars are ignored.
        ''' </summary>
        Public Sub SetValue(ByVal hWnd As IntPtr, ByVal nValue As Integer)
            Dim bar As LevelBar = Find(hWnd)
            If bar IsNot Nothing Then bar.SetValue(nValue)
        End Sub

        Private Function Find(ByVal hWnd As IntPtr) As LevelBar
            Dim bar As LevelBar = Nothing
            If _bars.TryGetValue(hWnd, bar) AndAlso Not bar.IsDisposed Then Return bar
            Return Nothing
        End Function
    End Class

    Friend Class LevelBar
        Inherits Control

        Private WithEvents _drop As New System.Windows.Forms.Timer
        Private _minimum As Integer = 0
        Private _maximum As Integer = 100
        Private _target As Integer = 0
        Private _shown As Integer = 0
        Friend Settings As GRAPHIC_BAR_SETTINGS

        Friend Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
            _drop.Interval = 50
            Settings.bSmoothing = True
            Settings.bAppearance3d = True
            Settings.nOrientation = enumGraphicBarOrientations.grbHorizontal
        End Sub

        Friend Sub SetRange(ByVal minimum As Integer, ByVal maximum As Integer)
            If maximum <= minimum Then Return
            _minimum = minimum
            _maximum = maximum
            _target = Math.Min(Math.Max(_target, minimum), maximum)
            _shown = Math.Min(Math.Max(_shown, minimum), maximum)
            Invalidate()
        End Sub

        Friend Sub SetValue(ByVal value As Integer)
            _target = Math.Min(Math.Max(value, _minimum), _maximum)
            If Settings.bAutomaticDrop AndAlso _target < _shown Then
                _drop.Start()
            Else
                _drop.Stop()
                _shown = _target
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Lets a falling value sink by a twentieth of the range every 50 ms.
        ''' </summary>
        Private Sub _drop_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _drop.Tick
            _shown = Math.Max(_target, _shown - Math.Max(1, (_maximum - _minimum) \ 20))
            If _shown = _target Then _drop.Stop()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim inner As Rectangle = Rectangle.Inflate(ClientRectangle, -2, -2)
            Dim width As Integer = CInt(inner.Width * CDbl(_shown - _minimum) / (_maximum - _minimum))
            e.Graphics.Clear(Color.Black)
            If Settings.bSmoothing Then
                e.Graphics.FillRectangle(Brushes.LimeGreen, inner.Left, inner.Top, width, inner.Height)
            Else
                For x As Integer = 0 To width - 3 Step 4
                    e.Graphics.FillRectangle(Brushes.LimeGreen, inner.Left + x, inner.Top, 3, inner.Height)
                Next
            End If
            If Settings.bAppearance3d Then
                ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.SunkenOuter)
            Else
                ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _drop.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
