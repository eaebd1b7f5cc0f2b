Imports System.IO
Imports System.Text
Imports System.Globalization
Imports MediaInfoWrapper

Namespace Zenvitor

    ''' <summary>
    ''' Plays one media file with the player program Func.MplayerName (beside the exe), in slave
    ''' mode: commands go to its standard input, answers come back on its standard output. With a
    ''' window handle set (ctl_player.Init) the video is drawn inside that window.
    ''' </summary>
    Public Class Mplayer

        Public Enum MediaFileType
            Invalid
            AudioOnly
            VideoOnly
            BothVideoAndAudio
        End Enum

        Public Enum MediaStatus
            Playing
            Paused
            Stopped
        End Enum

        Private _process As Process = Nothing
        Private _fileName As String = ""
        Private _arguments As String = ""
        Private _embedded As Boolean = True
        Private _status As MediaStatus = MediaStatus.Stopped
        Private _position As Double = 0
        Private ReadOnly _lock As New Object

        ''' <summary>
        ''' The window the video is drawn in; IntPtr.Zero lets the player open its own window.
        ''' </summary>
        Friend Property WindowHandle As IntPtr = IntPtr.Zero

        ''' <summary>
        ''' The last playing position in seconds the player reported.
        ''' </summary>
        Friend ReadOnly Property Position As Double
            Get
                Return _position
            End Get
        End Property

        Public ReadOnly Property PlayStatus As MediaStatus
            Get
                If _status <> MediaStatus.Stopped AndAlso HasExited Then _status = MediaStatus.Stopped
                Return _status
            End Get
        End Property

        Public ReadOnly Property HasExited As Boolean
            Get
                Try
                    Return _process Is Nothing OrElse _process.HasExited
                Catch ex As Exception
                    Return True
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Builds the player's options for the file of mi with the item's edit settings; Play
        ''' starts the player with them. embedded draws the video into WindowHandle; volume is
        ''' 0 to 100.
        ''' </summary>
        Public Sub CreatMplayerArguments(ByVal mi As MediaInfo, ByVal effect As EffectInfo, ByVal subtitle As SubtitleInfo, ByVal audio As AudioInfo, ByVal crop As CropInfo, ByVal embedded As Boolean, ByVal volume As Integer)
            Try
                _fileName = ""
                If mi IsNot Nothing Then _fileName = mi.General(0).CompleteName
                _embedded = embedded

                Dim args As New StringBuilder
                args.Append("-slave -quiet -noconsolecontrols -nolirc -nomouseinput -input nodefault-bindings -noconfig all")
                ' -zoom lets video outputs without scaling of their own (x11) fill the window.
                args.Append(" -zoom -ao pulse,alsa,null,")
                args.AppendFormat(" -softvol -volume {0}", Math.Max(0, Math.Min(100, volume)))

                Dim filters As New List(Of String)
                If crop IsNot Nothing AndAlso crop.Enabled AndAlso crop.Width > 0 AndAlso crop.Height > 0 Then
                    filters.Add(String.Format("crop={0}:{1}:{2}:{3}", crop.Width, crop.Height, crop.Left, crop.Top))
                End If
                ' eq2 is always in the chain so the live contrast, brightness and saturation
                ' commands of the video editor have a filter to act on.
                Dim c As Integer = 0, b As Integer = 0, s As Integer = 0
                If effect IsNot Nothing AndAlso effect.Enabled Then
                    c = effect.Contrast
                    b = effect.Brightness
                    s = effect.Saturation
                End If
                filters.Add(String.Format(CultureInfo.InvariantCulture, "eq2=1:{0}:{1}:{2}", 1 + c / 100, b / 100, 1 + s / 100))
                args.Append(" -vf " & String.Join(",", filters.ToArray))

                If effect IsNot Nothing AndAlso effect.Enabled AndAlso effect.AudioDelay <> 0 Then
                    args.Append(" -delay " & effect.AudioDelay.ToString(CultureInfo.InvariantCulture))
                End If

                If audio IsNot Nothing Then
                    If Not audio.Enabled Then
                        args.Append(" -nosound")
                    ElseIf audio.AudioID > 0 Then
                        Dim ids As List(Of Integer) = AudioStreamIDs(_fileName)
                        args.Append(" -aid " & If(audio.AudioID < ids.Count, ids(audio.AudioID), audio.AudioID))
                    End If
                End If

                If subtitle Is Nothing OrElse Not subtitle.Enabled Then
                    args.Append(" -nosub -noautosub")
                Else
                    If subtitle.UseSubtitleID Then
                        args.Append(" -sid " & subtitle.SubtitleID)
                    ElseIf subtitle.SubtitleFile <> "" Then
                        args.Append(" -sub " & Quote(subtitle.SubtitleFile))
                        If subtitle.Encoding <> "" Then args.Append(" -subcp " & CodePageName(subtitle.Encoding))
                    End If
                    If subtitle.FontPath <> "" AndAlso File.Exists(subtitle.FontPath) Then args.Append(" -font " & Quote(subtitle.FontPath))
                    If subtitle.Size > 0 Then args.Append(" -subfont-text-scale " & subtitle.Size.ToString(CultureInfo.InvariantCulture))
                    If subtitle.Delay <> 0 Then args.Append(" -subdelay " & subtitle.Delay.ToString(CultureInfo.InvariantCulture))
                    args.Append(" -subpos " & Math.Max(0, Math.Min(100, subtitle.Pos)))
                End If
                _arguments = args.ToString
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' Starts the player with the options CreatMplayerArguments built. A running player is
        ''' stopped first.
        ''' </summary>
        Public Sub Play()
            Try
                [Stop]()
                If _fileName = "" Then Exit Sub
                Dim exe As String = Path.Combine(Application.StartupPath, Func.MplayerName)
                Dim args As String = _arguments
                If _embedded AndAlso WindowHandle <> IntPtr.Zero Then args &= " -wid " & WindowHandle.ToInt64
                args &= " " & Quote(_fileName)

                Dim psi As New ProcessStartInfo(exe, args)
                With psi
                    .UseShellExecute = False
                    .CreateNoWindow = True
                    .RedirectStandardInput = True
                    .RedirectStandardOutput = True
                    .RedirectStandardError = True
                    .WorkingDirectory = Application.StartupPath
                End With
                Dim p As New Process
                p.StartInfo = psi
                AddHandler p.OutputDataReceived, AddressOf OnOutput
                AddHandler p.ErrorDataReceived, AddressOf OnOutput
                p.Start()
                p.BeginOutputReadLine()
                p.BeginErrorReadLine()
                _position = 0
                _process = p
                _status = MediaStatus.Playing
            Catch ex As Exception
                _status = MediaStatus.Stopped
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' Pauses a playing file and resumes a paused one.
        ''' </summary>
        Public Sub Pause()
            Select Case PlayStatus
                Case MediaStatus.Playing
                    If SendCommand("pause") Then _status = MediaStatus.Paused
                Case MediaStatus.Paused
                    If SendCommand("pause") Then _status = MediaStatus.Playing
            End Select
        End Sub

        Public Sub [Stop]()
            Try
                Dim p As Process = _process
                _process = Nothing
                _status = MediaStatus.Stopped
                If p Is Nothing Then Exit Sub
                If Not p.HasExited Then
                    Try
                        p.StandardInput.WriteLine("quit")
                        p.StandardInput.Flush()
                    Catch ex As Exception
                    End Try
                    If Not p.WaitForExit(1500) Then p.Kill()
                End If
                p.Dispose()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' Moves playback to value: seconds from the start when absolute is set, otherwise a share
        ''' of max. A paused player plays on after the seek.
        ''' </summary>
        Public Sub SetSeek(ByVal value As Integer, ByVal max As Integer, ByVal absolute As Boolean)
            If HasExited Then Exit Sub
            If absolute OrElse max <= 0 Then
                If SendCommand(String.Format("seek {0} 2", value)) Then _position = value
            Else
                SendCommand(String.Format(CultureInfo.InvariantCulture, "seek {0} 1", value * 100.0 / max))
            End If
            If _status = MediaStatus.Paused Then _status = MediaStatus.Playing
        End Sub

        Public Sub SetImageContrast(ByVal value As Integer)
            SendCommand(String.Format("pausing_keep contrast {0} 1", value))
        End Sub

        Public Sub SetImageBrightness(ByVal value As Integer)
            SendCommand(String.Format("pausing_keep brightness {0} 1", value))
        End Sub

        Public Sub SetImageSaturation(ByVal value As Integer)
            SendCommand(String.Format("pausing_keep saturation {0} 1", value))
        End Sub

        Public Sub SetAudioDelay(ByVal seconds As Double)
            SendCommand(String.Format(CultureInfo.InvariantCulture, "pausing_keep audio_delay {0} 1", seconds))
        End Sub

        Public Sub SubtitleSize(ByVal value As Double)
            SendCommand(String.Format(CultureInfo.InvariantCulture, "pausing_keep sub_scale {0} 1", value))
        End Sub

        Public Sub SubtitleDelay(ByVal value As Double)
            SendCommand(String.Format(CultureInfo.InvariantCulture, "pausing_keep sub_delay {0} 1", value))
        End Sub

        Public Sub SubtitlePosition(ByVal value As Integer)
            SendCommand(String.Format("pausing_keep sub_pos {0} 1", value))
        End Sub

        Public Sub SetSubtitleID(ByVal id As Integer)
            SendCommand(String.Format("pausing_keep sub_select {0}", id))
        End Sub

        ''' <summary>
        ''' Asks a playing player for its position; the answer updates Position.
        ''' </summary>
        Friend Sub RequestPosition()
            If _status = MediaStatus.Playing Then SendCommand("get_time_pos")
        End Sub

        Private Function SendCommand(ByVal command As String) As Boolean
            Try
                SyncLock _lock
                    Dim p As Process = _process
                    If p Is Nothing OrElse p.HasExited Then Return False
                    p.StandardInput.WriteLine(command)
                    p.StandardInput.Flush()
                End SyncLock
                Return True
            Catch ex As Exception
                Tools.log(ex.ToString, True)
                Return False
            End Try
        End Function

        Private Sub OnOutput(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            Try
                If e.Data Is Nothing Then Exit Sub
                If e.Data.StartsWith("ANS_TIME_POSITION=") Then
                    Dim v As Double
                    If Double.TryParse(e.Data.Substring(18), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then _position = v
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' The player's own ids of the file's audio streams, in stream order. The player numbers
        ''' them by container (stream index in AVI, PID in MPEG-TS), not from 0 as the item does.
        ''' </summary>
        Private Shared Function AudioStreamIDs(ByVal fileName As String) As List(Of Integer)
            Dim ids As New List(Of Integer)
            Try
                Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, Func.MplayerName), "-identify -frames 0 -vo null -ao null -noconfig all " & Quote(fileName))
                psi.UseShellExecute = False
                psi.CreateNoWindow = True
                psi.RedirectStandardOutput = True
                psi.RedirectStandardError = True
                Using p As Process = Process.Start(psi)
                    p.BeginErrorReadLine()
                    Dim line As String = p.StandardOutput.ReadLine
                    While line IsNot Nothing
                        If line.StartsWith("ID_AUDIO_ID=") Then ids.Add(CInt(Val(line.Substring(12))))
                        line = p.StandardOutput.ReadLine
                    End While
                    p.WaitForExit()
                End Using
                ids.Sort()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
            Return ids
        End Function

        ''' <summary>
        ''' The player's name for a Windows code page number: UTF-8 for 65001, otherwise cp and
        ''' the number (cp1252).
        ''' </summary>
        Friend Shared Function CodePageName(ByVal codepage As String) As String
            If codepage = "65001" Then Return "utf-8"
            Return "cp" & codepage
        End Function

        ''' <summary>
        ''' Puts a path in double quotes for a command line. On Linux the backslashes of Windows
        ''' style paths become slashes, since the program receiving the line does not map them.
        ''' </summary>
        Friend Shared Function Quote(ByVal path As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            Return """" & path.Replace("""", "\""") & """"
        End Function

    End Class

End Namespace
