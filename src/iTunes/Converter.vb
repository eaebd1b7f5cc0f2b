Imports System.IO
Imports System.Globalization
Imports StreamingVideoRecorder.Zenvitor

Namespace iTunes

    ''' <summary>
    ''' Converts one file of the iTunes window to MP4 (H.264 video, AAC sound) at the item's
    ''' OutputFullName with the converter program Func.FFMpegName (beside the exe). Only the item's
    ''' DurationTrim seconds are converted, which holds the trial limit for unregistered copies.
    ''' StartConverting returns when the converter has ended, True when it ended well.
    ''' </summary>
    Public Class Converter

        ''' <summary>
        ''' The item that supplies the input and output paths, the durations and the progress bar.
        ''' </summary>
        Private ReadOnly _item As ctl_itunes_item
        ''' <summary>
        ''' Holds the running converter only between its start and its exit, so StopConverting,
        ''' called from another thread, has a process to kill.
        ''' </summary>
        Private _process As Process = Nothing
        ''' <summary>
        ''' Never cleared, so once StopConverting runs this instance will not convert again.
        ''' </summary>
        Private _stopped As Boolean = False
        ''' <summary>
        ''' The length in seconds that OnProgress divides by to get a percentage.
        ''' </summary>
        Private _duration As Double = 0

        Public Sub New(ByVal item As ctl_itunes_item)
            _item = item
        End Sub

        Public Function StartConverting() As Boolean
            Try
                If _item Is Nothing OrElse _stopped Then Return False
                Dim output As String = _item.OutputFullName
                Dim folder As String = Path.GetDirectoryName(output)
                ' GetDirectoryName gives an empty string for a bare file name, and then no folder
                ' is created.
                If folder <> "" AndAlso Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)

                ' A DurationTrim of 0 or less means no trim, so progress is measured against the
                ' total length.
                _duration = If(_item.DurationTrim > 0, _item.DurationTrim, _item.DurationTotal)
                Dim args As String = "-hide_banner -nostdin -y -i " & Mplayer.Quote(_item.InputFullName)
                ' Example: a trim of 30 on a 200-second file adds "-t 30". A trim equal to the
                ' total adds nothing.
                If _item.DurationTrim > 0 AndAlso _item.DurationTrim < _item.DurationTotal Then args &= " -t " & _item.DurationTrim
                ' The "?" maps let a file lacking video or audio still convert. The scale rounds
                ' each side down to an even size for yuv420p, so 641x361 becomes 640x360.
                ' "-progress pipe:1" writes key=value lines to standard output for OnProgress.
                args &= " -map 0:v:0? -map 0:a:0? -c:v libx264 -pix_fmt yuv420p -vf scale=trunc(iw/2)*2:trunc(ih/2)*2" &
                        " -c:a aac -b:a 128k -movflags +faststart -sn -progress pipe:1 -nostats " & Mplayer.Quote(output)

                Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, Func.FFMpegName), args)
                With psi
                    .UseShellExecute = False
                    .CreateNoWindow = True
                    .RedirectStandardOutput = True
                    .RedirectStandardError = True
                End With
                Using p As New Process
                    p.StartInfo = psi
                    AddHandler p.OutputDataReceived, AddressOf OnProgress
                    AddHandler p.ErrorDataReceived, AddressOf OnMessage
                    p.Start()
                    _process = p
                    ' Both pipes are read asynchronously so neither fills up and stalls the
                    ' converter.
                    p.BeginOutputReadLine()
                    p.BeginErrorReadLine()
                    ' The wait without a timeout also waits for the redirected streams to end, so
                    ' every progress line is handled before the exit code is checked.
                    p.WaitForExit()
                    _process = Nothing
                    ' OnProgress stops at 99, so the bar reaches 100 only on a clean exit that was
                    ' not stopped.
                    If p.ExitCode = 0 AndAlso Not _stopped Then SetProgress(100)
                    Return p.ExitCode = 0 AndAlso Not _stopped
                End Using
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Function

        Public Sub StopConverting()
            _stopped = True
            Try
                Dim p As Process = _process
                ' Killing gives a non-zero exit code, and _stopped already makes StartConverting
                ' return False.
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        Private Sub OnProgress(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If e.Data Is Nothing OrElse Not e.Data.StartsWith("out_time_us=") Then Exit Sub
            Dim us As Long
            If Long.TryParse(e.Data.Substring(12), NumberStyles.Integer, CultureInfo.InvariantCulture, us) AndAlso _duration > 0 Then
                ' Microseconds divided by 10000 give hundredths of a second, and dividing by the
                ' seconds gives a percent: "out_time_us=15000000" with 60 seconds gives 25.
                SetProgress(CInt(Math.Max(0, Math.Min(99, us / 10000.0 / _duration))))
            End If
        End Sub

        Private Sub OnMessage(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If e.Data IsNot Nothing AndAlso e.Data.Contains("Error") Then Tools.log(e.Data, False)
        End Sub

        ''' <summary>
        ''' Sets the item's progress bar to percent of its Maximum.
        ''' </summary>
        Private Sub SetProgress(ByVal percent As Integer)
            Try
                Dim bar As ZenvitorProgressBar.SmartProgressBar = _item.ProgressBar
                If bar Is Nothing Then Exit Sub
                Dim action As MethodInvoker = Sub()
                                                  If bar.Maximum <= 0 Then bar.Maximum = 100
                                                  ' The percent is scaled to Maximum, so 25 on a
                                                  ' Maximum of 200 sets 50.
                                                  bar.Value = CLng(bar.Maximum * percent / 100)
                                              End Sub
                ' Data events arrive on pool threads, so the update is posted to the bar's thread
                ' without waiting.
                If bar.IsHandleCreated AndAlso bar.InvokeRequired Then
                    bar.BeginInvoke(action)
                Else
                    action()
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub

    End Class

End Namespace
