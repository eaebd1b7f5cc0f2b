Imports System.IO
Imports System.Text
Imports System.Globalization
Imports StreamingVideoRecorder.Zenvitor

Namespace Converter

    ''' <summary>
    ''' Converts one item of the Convert tab with a profile and preset, or joins the converted
    ''' files of a run into one (merge). StartConvert runs the converter program Func.FFMpegName
    ''' (beside the exe) and returns when it has ended; progress and the outcome are written to the
    ''' item, the converter's messages to the item's log.
    ''' Unregistered copies give at most 30 % of each file's length, as the trial window says.
    ''' </summary>
    Public Class Convert

        Public Event onOutputInformation(ByVal content As String)

        Private Const TrialShare As Double = 0.3

        Private ReadOnly _item As ctl_convert_item = Nothing
        Private ReadOnly _profile As Profile.ProfileInfo = Nothing
        Private ReadOnly _preset As Profile.Preset = Nothing
        Private ReadOnly _mergeInfo As VideoMergeInfo = Nothing
        Private ReadOnly _totalBar As MG.Controls.BarLib.iBar = Nothing

        Private _process As Process = Nothing
        Private _stopped As Boolean = False
        Private _duration As Double = 0
        Private _lastPercent As Integer = -1

        ''' <summary>
        ''' Converts item with profile and preset into Config.ConvertPath.
        ''' </summary>
        ''' <param name="statusLabel">The tab's status text; the converter reports to it through onOutputInformation.</param>
        ''' <param name="merge">The run ends with a merge of the converted files.</param>
        Public Sub New(ByVal item As ctl_convert_item, ByVal profile As Profile.ProfileInfo, ByVal preset As Profile.Preset, ByVal statusLabel As ToolStripStatusLabel, ByVal merge As Boolean)
            _item = item
            _profile = profile
            _preset = preset
        End Sub

        ''' <summary>
        ''' Joins the files of info into one file in Config.ConvertPath, named after the first one;
        ''' the progress goes to total. firstItem's log receives the messages.
        ''' </summary>
        Public Sub New(ByVal info As VideoMergeInfo, ByVal statusLabel As ToolStripStatusLabel, ByVal total As MG.Controls.BarLib.iBar, ByVal firstItem As ctl_convert_item)
            _mergeInfo = info
            _totalBar = total
            _item = firstItem
            If info IsNot Nothing Then
                _profile = info.Profile
                _preset = info.Preset
            End If
        End Sub

        ''' <summary>
        ''' Converts (or merges) and returns when done or stopped.
        ''' </summary>
        Public Sub StartConvert()
            If _mergeInfo IsNot Nothing Then
                DoMerge()
            Else
                DoConvertItem()
            End If
        End Sub

        ''' <summary>
        ''' Ends the running converter; StartConvert then returns and the item is marked Error.
        ''' </summary>
        Public Sub StopConvert()
            _stopped = True
            Try
                Dim p As Process = _process
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

#Region "Convert one item"

        Private Sub DoConvertItem()
            Try
                If _item Is Nothing OrElse _profile Is Nothing OrElse _preset Is Nothing Then
                    If _item IsNot Nothing Then _item.ConvertStatus = ConvertStatus.Error
                    Exit Sub
                End If
                _item.ProcessValue = 0
                _item.ConvertStatus = ConvertStatus.Converting
                _item.OutputFullName = GetOutputFullName(_item.InputFullName, _profile.Extension, "")

                ' The part converted: the trim range when set, else the whole file; unregistered
                ' copies give at most 30 % of the file's length.
                Dim start As Double = 0
                Dim length As Double = _item.DurationSeconds
                If _item.Trim IsNot Nothing AndAlso _item.Trim.Enabled AndAlso _item.Trim.EndTime > _item.Trim.StartTime Then
                    start = _item.Trim.StartTime
                    length = _item.Trim.EndTime - _item.Trim.StartTime
                End If
                If Not Reg.Registered Then length = Math.Min(length, _item.DurationSeconds * TrialShare)
                _duration = length

                Dim ok As Boolean = RunConverter(BuildItemArguments(start, length), _item.Log)
                If ok AndAlso Not _stopped AndAlso File.Exists(_item.OutputFullName) Then
                    _item.ConvertedDuration = length
                    _item.ProcessValue = 100
                    _item.ConvertStatus = ConvertStatus.Complete
                Else
                    _item.ConvertStatus = ConvertStatus.Error
                End If
            Catch ex As Exception
                If _item IsNot Nothing Then _item.ConvertStatus = ConvertStatus.Error
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Private Function BuildItemArguments(ByVal start As Double, ByVal length As Double) As String
            Dim args As New StringBuilder("-hide_banner -nostdin -y")
            If start > 0 Then args.AppendFormat(CultureInfo.InvariantCulture, " -ss {0:0.###}", start)
            args.Append(" -i " & Mplayer.Quote(_item.InputFullName))

            Dim hasVideo As Boolean = (_item.MediaFileType = Mplayer.MediaFileType.BothVideoAndAudio OrElse _item.MediaFileType = Mplayer.MediaFileType.VideoOnly)
            Dim hasAudio As Boolean = (_item.MediaFileType = Mplayer.MediaFileType.BothVideoAndAudio OrElse _item.MediaFileType = Mplayer.MediaFileType.AudioOnly) _
                                      AndAlso (_item.Audio Is Nothing OrElse _item.Audio.Enabled)
            Dim audioID As Integer = If(_item.Audio Is Nothing, 0, _item.Audio.AudioID)
            Dim effect As EffectInfo = _item.Effect
            Dim audioDelay As Double = If(effect IsNot Nothing AndAlso effect.Enabled, effect.AudioDelay, 0)

            ' An audio delay takes the sound from a second, shifted reading of the same file.
            ' A positive delay moves the picture later, as in the player.
            Dim audioInput As Integer = 0
            If hasAudio AndAlso audioDelay <> 0 AndAlso Not _profile.AudioOnly AndAlso hasVideo Then
                audioInput = 1
                args.AppendFormat(CultureInfo.InvariantCulture, " -itsoffset {0:0.###}", -audioDelay)
                If start > 0 Then args.AppendFormat(CultureInfo.InvariantCulture, " -ss {0:0.###}", start)
                args.Append(" -i " & Mplayer.Quote(_item.InputFullName))
            End If

            If length > 0 Then args.AppendFormat(CultureInfo.InvariantCulture, " -t {0:0.###}", length)

            If hasVideo AndAlso Not _profile.AudioOnly Then
                args.Append(" -map 0:v:0")
            End If
            If hasAudio Then
                args.AppendFormat(" -map {0}:a:{1}?", audioInput, audioID)
            End If

            If _profile.AudioOnly OrElse Not hasVideo Then
                args.Append(" -vn")
            Else
                Dim filters As New List(Of String)
                Dim crop As CropInfo = _item.Crop
                If crop IsNot Nothing AndAlso crop.Enabled AndAlso crop.Width > 0 AndAlso crop.Height > 0 Then
                    filters.Add(String.Format("crop={0}:{1}:{2}:{3}", crop.Width, crop.Height, crop.Left, crop.Top))
                End If
                If effect IsNot Nothing AndAlso effect.Enabled AndAlso (effect.Contrast <> 0 OrElse effect.Brightness <> 0 OrElse effect.Saturation <> 0) Then
                    filters.Add(String.Format(CultureInfo.InvariantCulture, "eq=contrast={0}:brightness={1}:saturation={2}",
                                              1 + effect.Contrast / 100, effect.Brightness / 100, 1 + effect.Saturation / 100))
                End If
                Dim subFilter As String = SubtitleFilter(start)
                If subFilter <> "" Then filters.Add(subFilter)
                Dim size As String = Tools.regGet(_preset.Size, "^\d+x\d+")
                If size <> "" Then
                    filters.Add("scale=" & size.Replace("x", ":"))
                Else
                    ' Most encoders need an even width and height.
                    filters.Add("scale=trunc(iw/2)*2:trunc(ih/2)*2")
                End If
                args.Append(" -vf " & QuoteArgument(String.Join(",", filters.ToArray)))

                If _preset.VideoCodec <> "" Then args.Append(" -c:v " & _preset.VideoCodec)
                If _preset.VideoCodec = "libx264" Then args.Append(" -pix_fmt yuv420p")
                If _preset.VideoBitrate <> "" Then args.Append(" -b:v " & _preset.VideoBitrate)
                If _preset.FrameRate <> "" Then args.Append(" -r " & _preset.FrameRate)
            End If

            If hasAudio Then
                If _preset.AudioCodec <> "" Then args.Append(" -c:a " & _preset.AudioCodec)
                If _preset.AudioBitrate <> "" Then args.Append(" -b:a " & _preset.AudioBitrate)
                If _preset.SampleRate <> "" Then args.Append(" -ar " & _preset.SampleRate)
                If _preset.Channels <> "" Then args.Append(" -ac " & _preset.Channels)
            Else
                args.Append(" -an")
            End If
            args.Append(" -sn")

            args.Append(" -progress pipe:1 -nostats " & Mplayer.Quote(_item.OutputFullName))
            Return args.ToString
        End Function

        ''' <summary>
        ''' The filter that draws the item's subtitle into the picture, or "" for none.
        ''' </summary>
        Private Function SubtitleFilter(ByVal start As Double) As String
            Dim s As SubtitleInfo = _item.Subtitle
            If s Is Nothing OrElse Not s.Enabled Then Return ""
            Dim options As New List(Of String)
            If s.UseSubtitleID Then
                options.Add("filename=" & OptionValue(UnixPath(_item.InputFullName)))
                options.Add("si=" & Math.Max(0, s.SubtitleID))
            ElseIf s.SubtitleFile <> "" AndAlso File.Exists(s.SubtitleFile) Then
                options.Add("filename=" & OptionValue(UnixPath(s.SubtitleFile)))
                If s.Encoding <> "" Then options.Add("charenc=" & OptionValue(Mplayer.CodePageName(s.Encoding)))
            Else
                Return ""
            End If
            Dim style As New List(Of String)
            If s.FontName <> "" Then style.Add("FontName=" & s.FontName)
            If s.Size > 0 Then style.Add("Fontsize=" & CInt(Math.Round(s.Size * 5)))
            ' Pos is where the player puts the subtitle, in % of the height from the top; libass
            ' lays SRT out on 288 lines (its PlayResY), so the margin below is that share of 288.
            If s.Pos >= 0 AndAlso s.Pos < 100 Then style.Add("MarginV=" & CInt((100 - s.Pos) * 2.88))
            If style.Count > 0 Then options.Add("force_style=" & OptionValue(String.Join(",", style.ToArray)))
            If s.FontPath <> "" AndAlso File.Exists(s.FontPath) Then options.Add("fontsdir=" & OptionValue(UnixPath(Path.GetDirectoryName(s.FontPath))))
            Dim f As String = "subtitles=" & GraphText(String.Join(":", options.ToArray))

            ' With the input cut at its start, the subtitle times are moved along with it.
            Dim shift As Double = s.Delay - start
            If shift <> 0 Then
                Return String.Format(CultureInfo.InvariantCulture, "setpts=PTS+({0:0.###})/TB,{1},setpts=PTS-({0:0.###})/TB", -shift, f)
            End If
            Return f
        End Function

#End Region

#Region "Merge"

        Private Sub DoMerge()
            Try
                Dim files As List(Of String) = _mergeInfo.FullName.FindAll(Function(x) x <> "" AndAlso File.Exists(x))
                If files.Count < 2 Then Exit Sub
                _duration = 0
                For Each d As Double In _mergeInfo.Duration
                    _duration += d
                Next

                Dim ext As String = If(_profile IsNot Nothing AndAlso _profile.Extension <> "", _profile.Extension, Path.GetExtension(files(0)).TrimStart("."c))
                Dim output As String = GetOutputFullName(files(0), ext, "_merged")
                Dim args As String = BuildMergeArguments(files, output)

                Dim log As StringBuilder = If(_item IsNot Nothing, _item.Log, New StringBuilder)
                Dim ok As Boolean = RunConverter(args, log)
                If ok AndAlso Not _stopped Then
                    SetTotal(100)
                    RaiseEvent onOutputInformation(Path.GetFileName(output) & " - " & Lang.commFinished)
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' The parts are joined by the concat filter and encoded once more with the preset, so
        ''' parts of different frame sizes or formats give one file: each picture is fitted into
        ''' the first part's frame and frame rate, a part without sound gets silence.
        ''' </summary>
        Private Function BuildMergeArguments(ByVal files As List(Of String), ByVal output As String) As String
            Dim args As New StringBuilder("-hide_banner -nostdin -y")
            Dim width As Integer = 0, height As Integer = 0, fps As Double = 0
            Dim hasVideo As New List(Of Boolean), hasAudio As New List(Of Boolean)
            For Each f As String In files
                Dim mi As New MediaInfoWrapper.MediaInfo(f)
                hasVideo.Add(mi.VideoCount > 0)
                hasAudio.Add(mi.AudioCount > 0)
                If width = 0 AndAlso mi.VideoCount > 0 Then
                    width = CInt(Val(mi.Video(0).Width))
                    height = CInt(Val(mi.Video(0).Height))
                    fps = Val(mi.Video(0).FrameRate)
                End If
                args.Append(" -i " & Mplayer.Quote(f))
            Next
            Dim video As Boolean = hasVideo.Contains(True) AndAlso width > 0 AndAlso height > 0
            Dim audio As Boolean = hasAudio.Contains(True)
            Dim graph As New StringBuilder, inputs As New StringBuilder
            ' Every picture takes the first part's frame rate; concat gives a file that never ends otherwise.
            Dim rate As String = If(fps > 0, fps, 25).ToString("0.###", CultureInfo.InvariantCulture)
            For i As Integer = 0 To files.Count - 1
                Dim d As String = _mergeInfo.Duration(_mergeInfo.FullName.IndexOf(files(i))).ToString("0.###", CultureInfo.InvariantCulture)
                If video Then
                    If hasVideo(i) Then
                        graph.AppendFormat("[{0}:v:0]scale={1}:{2}:force_original_aspect_ratio=decrease,pad={1}:{2}:(ow-iw)/2:(oh-ih)/2,setsar=1,format=yuv420p,fps={3}[v{0}];", i, width, height, rate)
                    Else
                        graph.AppendFormat("color=black:s={1}x{2}:d={3},setsar=1,format=yuv420p,fps={4}[v{0}];", i, width, height, d, rate)
                    End If
                    inputs.AppendFormat("[v{0}]", i)
                End If
                If audio Then
                    If hasAudio(i) Then
                        graph.AppendFormat("[{0}:a:0]aresample=44100,aformat=sample_fmts=fltp:channel_layouts=stereo[a{0}];", i)
                    Else
                        graph.AppendFormat("anullsrc=r=44100:cl=stereo,atrim=duration={1}[a{0}];", i, d)
                    End If
                    inputs.AppendFormat("[a{0}]", i)
                End If
            Next
            graph.AppendFormat("{0}concat=n={1}:v={2}:a={3}", inputs, files.Count, If(video, 1, 0), If(audio, 1, 0))
            If video Then graph.Append("[v]")
            If audio Then graph.Append("[a]")
            args.Append(" -filter_complex " & QuoteArgument(graph.ToString))
            If video Then
                args.Append(" -map [v]")
                If _preset IsNot Nothing AndAlso _preset.VideoCodec <> "" Then args.Append(" -c:v " & _preset.VideoCodec)
                If _preset IsNot Nothing AndAlso _preset.VideoBitrate <> "" Then args.Append(" -b:v " & _preset.VideoBitrate)
            End If
            If audio Then
                args.Append(" -map [a]")
                If _preset IsNot Nothing AndAlso _preset.AudioCodec <> "" Then args.Append(" -c:a " & _preset.AudioCodec)
                If _preset IsNot Nothing AndAlso _preset.AudioBitrate <> "" Then args.Append(" -b:a " & _preset.AudioBitrate)
            End If
            args.Append(" -progress pipe:1 -nostats " & Mplayer.Quote(output))
            Return args.ToString
        End Function

        Private Sub SetTotal(ByVal percent As Integer)
            Try
                If _totalBar Is Nothing Then Exit Sub
                Dim action As MethodInvoker = Sub() _totalBar.BarFillProcent = percent
                If _totalBar.IsHandleCreated AndAlso _totalBar.InvokeRequired Then
                    _totalBar.Invoke(action)
                Else
                    action()
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

#End Region

#Region "Running the converter"

        ''' <summary>
        ''' Runs the converter program with args and waits for it. Its progress lines (stdout)
        ''' move the progress; its messages (stderr) go to log. True when it ended without error.
        ''' </summary>
        Private Function RunConverter(ByVal args As String, ByVal log As StringBuilder) As Boolean
            If _stopped Then Return False
            Dim exe As String = Path.Combine(Application.StartupPath, Func.FFMpegName)
            SyncLock log
                log.AppendLine(Path.GetFileName(exe) & " " & args)
            End SyncLock
            Dim psi As New ProcessStartInfo(exe, args)
            With psi
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .WorkingDirectory = Config.dirTemp
            End With
            Using p As New Process
                p.StartInfo = psi
                AddHandler p.OutputDataReceived, AddressOf OnProgress
                AddHandler p.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                    If e.Data Is Nothing Then Exit Sub
                                                    SyncLock log
                                                        log.AppendLine(e.Data)
                                                    End SyncLock
                                                End Sub
                p.Start()
                _process = p
                p.BeginOutputReadLine()
                p.BeginErrorReadLine()
                p.WaitForExit()
                _process = Nothing
                SyncLock log
                    log.AppendLine("exit code " & p.ExitCode)
                End SyncLock
                Return p.ExitCode = 0
            End Using
        End Function

        Private Sub OnProgress(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            Try
                If e.Data Is Nothing OrElse Not e.Data.StartsWith("out_time_us=") Then Exit Sub
                Dim us As Long
                If Not Long.TryParse(e.Data.Substring(12), us) OrElse _duration <= 0 Then Exit Sub
                Dim percent As Integer = CInt(Math.Max(0, Math.Min(99, us / 10000.0 / _duration)))
                If percent = _lastPercent Then Exit Sub
                _lastPercent = percent
                Dim name As String
                If _mergeInfo IsNot Nothing Then
                    SetTotal(percent)
                    name = Lang.commMerge
                Else
                    _item.ProcessValue = percent
                    name = _item.SafeName
                End If
                RaiseEvent onOutputInformation(String.Format("{0}: {1}%", name, percent))
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

#End Region

#Region "Names"

        ''' <summary>
        ''' A file name in Config.ConvertPath from the input's name, suffix and extension that
        ''' no file has yet: "clip.mp4", else "clip (1).mp4" …
        ''' </summary>
        Private Shared Function GetOutputFullName(ByVal input As String, ByVal extension As String, ByVal suffix As String) As String
            Dim folder As String = Config.ConvertPath
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            Dim baseName As String = Path.GetFileNameWithoutExtension(input) & suffix
            Dim name As String = Path.Combine(folder, baseName & "." & extension)
            Dim n As Integer = 1
            While File.Exists(name)
                name = Path.Combine(folder, String.Format("{0} ({1}).{2}", baseName, n, extension))
                n += 1
            End While
            Return name
        End Function

        Private Shared Function UnixPath(ByVal path As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return path.Replace("\"c, "/"c)
            Return path
        End Function

        ''' <summary>
        ''' A filter option value with the characters the option parser reads ("\ ' :") escaped.
        ''' </summary>
        Private Shared Function OptionValue(ByVal value As String) As String
            Return value.Replace("\", "\\").Replace("'", "\'").Replace(":", "\:")
        End Function

        ''' <summary>
        ''' A filter's options with the characters the filter chain parser reads ("\ ' [ ] , ;")
        ''' escaped.
        ''' </summary>
        Private Shared Function GraphText(ByVal value As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In value
                If "\'[],;".IndexOf(c) >= 0 Then sb.Append("\"c)
                sb.Append(c)
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' Puts one command-line argument in double quotes.
        ''' </summary>
        Private Shared Function QuoteArgument(ByVal value As String) As String
            Return """" & value.Replace("\", "\\").Replace("""", "\""") & """"
        End Function

#End Region

    End Class

End Namespace
