Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The download engine behind one row of the download list (ctl_download_item holds one while
''' its file is being fetched). StartDownload runs on the row's download thread; every change
''' the row shows is handed to the list's UI thread.
''' </summary>
''' <remarks>
''' HTTP is fetched here into the row's TempName, resumed with a Range request from the bytes
''' already in it (a server that answers 200 instead of 206 sends the whole file, which then
''' starts again from 0). RTMP runs rtmpdump (Func.RTMPDump), M3U8/MMS/RTSP run ffmpeg
''' (Func.FFMpegName) and WGET runs wget (Func.WGET), each under its name beside the exe. On
''' success the file moves to the row's FullName.
''' </remarks>
Public Class Downloader
    Private ReadOnly _item As ctl_download_item
    Private _stopped As Boolean = False
    Private _request As HttpWebRequest = Nothing
    Private _process As Process = Nothing

    Public Sub New(ByVal item As ctl_download_item)
        _item = item
    End Sub

    ''' <summary>
    ''' Stops the transfer; the row then ends as Paused, keeping what is in its temp file.
    ''' </summary>
    Public Sub StopDownload()
        Try
            _stopped = True
            If _request IsNot Nothing Then _request.Abort()
            If _process IsNot Nothing AndAlso Not _process.HasExited Then _process.Kill()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the row's URL by its transport and ends the row as Complete, Paused (stopped) or
    ''' Error (the reason goes to its DownloadLog).
    ''' </summary>
    Public Sub StartDownload()
        Dim result As DownloadStatus = DownloadStatus.Error
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(_item.FullName))
            Select Case _item.DownloadFromType
                Case DownloadType.HTTP
                    DownloadHttp()
                Case DownloadType.RTMP
                    ' A row added from an rtmpdump command line carries its own arguments.
                    Dim args As String = _item.URL
                    If args.StartsWith("rtmpdump") Then
                        args = Regex.Replace(args.Substring(8), "\s-o\s+(""[^""]*""|\S+)", "")
                    Else
                        args = String.Format("-r ""{0}""", _item.URL)
                    End If
                    RunProgram(Func.RTMPDump, String.Format("{0} -o ""{1}""", args.Trim, _item.TempName))
                Case DownloadType.M3U8, DownloadType.MMS, DownloadType.RTSP
                    RunProgram(Func.FFMpegName, String.Format("-y -i ""{0}"" -c copy -f {1} ""{2}""", _item.URL, MuxerOf(_item.FullName), _item.TempName))
                Case DownloadType.WGET
                    RunProgram(Func.WGET, String.Format("-c -O ""{0}"" ""{1}""", _item.TempName, _item.URL))
                Case Else
                    Throw New NotSupportedException(_item.DownloadFromType.ToString & " downloads are not supported")
            End Select

            If _stopped Then
                result = DownloadStatus.Paused
            Else
                File.Move(_item.TempName, _item.FullName)
                result = DownloadStatus.Complete
            End If
        Catch ex As Exception
            If _stopped Then
                result = DownloadStatus.Paused
            Else
                UI(Sub() _item.Debug("Error=> " & ex.Message))
                Tools.log(ex.ToString, True)
            End If
        End Try
        UI(Sub() _item.Status = result)
    End Sub

    Private Sub DownloadHttp()
        Dim have As Long = 0
        If File.Exists(_item.TempName) Then have = New FileInfo(_item.TempName).Length

        _request = CType(WebRequest.Create(_item.URL), HttpWebRequest)
        With _request
            .Timeout = 30000
            .ReadWriteTimeout = 30000
            If _item.UserAgent <> "" Then .UserAgent = _item.UserAgent
            If _item.Referer <> "" Then .Referer = _item.Referer
            If _item.Cookie <> "" Then .Headers.Add(HttpRequestHeader.Cookie, _item.Cookie)
            If have > 0 Then .AddRange(have)
        End With
        UI(Sub() _item.Debug(String.Format("Info=> GET {0} from byte {1}", _item.URL, have)))

        Dim response As HttpWebResponse
        Try
            response = CType(_request.GetResponse(), HttpWebResponse)
        Catch ex As WebException
            Dim answer As HttpWebResponse = TryCast(ex.Response, HttpWebResponse)
            ' The temp file already holds the whole file: nothing is left to fetch.
            If answer IsNot Nothing AndAlso answer.StatusCode = HttpStatusCode.RequestedRangeNotSatisfiable AndAlso have > 0 Then
                answer.Close()
                Return
            End If
            If answer IsNot Nothing Then answer.Close()
            Throw
        End Try

        Using response
            Dim resumed As Boolean = (response.StatusCode = HttpStatusCode.PartialContent)
            If Not resumed Then have = 0
            Dim total As Long = If(response.ContentLength >= 0, have + response.ContentLength, 0)
            _item.Range = resumed
            _item.InitDownloadByte = have
            _item.DownloadBytes = have
            UI(Sub()
                   _item.TotalBytes = total
                   _item.Status = DownloadStatus.Downloading
               End Sub)

            Using input As Stream = response.GetResponseStream(),
                  output As New FileStream(_item.TempName, If(resumed, FileMode.Append, FileMode.Create), FileAccess.Write)
                Dim buffer(65535) As Byte
                Dim n As Integer = input.Read(buffer, 0, buffer.Length)
                While n > 0 AndAlso Not _stopped
                    output.Write(buffer, 0, n)
                    _item.DownloadBytes += n
                    n = input.Read(buffer, 0, buffer.Length)
                End While
            End Using
            If Not _stopped AndAlso total > 0 AndAlso _item.DownloadBytes < total Then
                Throw New IOException(String.Format("the server closed the connection after {0} of {1} bytes", _item.DownloadBytes, total))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Runs a helper program beside the exe and waits for it; its output goes to the row's log.
    ''' </summary>
    Private Sub RunProgram(ByVal name As String, ByVal args As String)
        Dim exe As String = Path.Combine(Application.StartupPath, name)
        UI(Sub() _item.Debug(String.Format("Info=> {0} {1}", name, args)))
        UI(Sub()
               _item.ProgressBar.Maximum = 100
               _item.Status = DownloadStatus.Downloading
           End Sub)
        Dim psi As New ProcessStartInfo(exe, args)
        With psi
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
        End With
        _process = New Process With {.StartInfo = psi}
        AddHandler _process.OutputDataReceived, AddressOf ProgramOutput
        AddHandler _process.ErrorDataReceived, AddressOf ProgramOutput
        _process.Start()
        _process.BeginOutputReadLine()
        _process.BeginErrorReadLine()
        _process.WaitForExit()
        If Not _stopped AndAlso _process.ExitCode <> 0 Then
            Throw New Exception(String.Format("{0} ended with code {1}", name, _process.ExitCode))
        End If
    End Sub

    Private Sub ProgramOutput(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data Is Nothing Then Exit Sub
        Dim line As String = e.Data
        UI(Sub()
               If File.Exists(_item.TempName) Then _item.RTMPDownloadSize = New FileInfo(_item.TempName).Length
               ' rtmpdump reports "1234.567 kB / 12.34 sec (45.6%)".
               Dim m As Match = Regex.Match(line, "\(([0-9.]+)%\)")
               If m.Success Then _item.RTMPDownloadPercent = CInt(Val(m.Groups(1).Value))
               _item.Debug(line)
           End Sub)
    End Sub

    Private Shared Function MuxerOf(ByVal fileName As String) As String
        Select Case Path.GetExtension(fileName).ToLower
            Case ".flv" : Return "flv"
            Case ".mkv" : Return "matroska"
            Case ".ts" : Return "mpegts"
            Case Else : Return "mp4"
        End Select
    End Function

    ''' <summary>
    ''' Runs action on the thread of the row's list (the row writes its cells and progress bar).
    ''' </summary>
    Private Sub UI(ByVal action As Action)
        Try
            Dim lv As ListView = _item.ListView
            If lv IsNot Nothing AndAlso lv.IsHandleCreated AndAlso lv.InvokeRequired Then
                lv.Invoke(action)
            Else
                action()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
