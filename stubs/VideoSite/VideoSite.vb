' The local video site that downloads and searches are tried against (it stands in for the video
' sites on the Internet). A small HTTP server on 127.0.0.1:
'   VideoSite.exe <port> <folder>
' GET or HEAD /<file> serves a file of the folder with its Content-Length and Content-Type;
' a "Range: bytes=<from>-[<to>]" request is answered 206 with that part (416 past the end).
' GET /search?q=<keywords> and GET /channel?url=<anything> answer in the line format that
' stubs/GarvoVia.vb reads (UTF-8 text, one video a line: title<TAB>url<TAB>seconds<TAB>image-url):
' search lists the files whose names hold every keyword, channel lists every file; seconds is the
' length ffprobe reads from the file (empty when it reads none).
' GET /news/<anything> answers the news list ctl_get_latest_news reads: <news><item title url/>,
' one item a file, newest first.
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml.Linq

Namespace VideoSite

    ''' <summary>
    ''' The Site constructor starts the listener and a background accept thread, and Listen hands
    ''' each request to a thread-pool work item, so Answer calls can run at the same time; the
    ''' ffprobe durations cached in _seconds are therefore read and written only under a lock on
    ''' that dictionary, keyed by path plus last-write ticks so that a changed file is probed again.
    ''' Answer tries the search and channel listing first, then the news prefix, then file serving,
    ''' where a path that resolves outside the served folder gets 404. Stop ends the listener, which
    ''' ends the accept loop, and any exception while answering aborts that response.
    ''' </summary>
    Public Class Site
        Private ReadOnly _listener As New HttpListener
        Private ReadOnly _folder As String
        Private ReadOnly _seconds As New Dictionary(Of String, Integer)

        ''' <summary>
        ''' Starts serving folder on http://127.0.0.1:port/ (on thread-pool threads).
        ''' </summary>
        Public Sub New(ByVal port As Integer, ByVal folder As String)
            _folder = Path.GetFullPath(folder)
            _listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
            _listener.Start()
            Dim th As New Thread(AddressOf Listen) With {.IsBackground = True}
            th.Start()
        End Sub

        Public Sub [Stop]()
            Try
                _listener.Stop()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Listen()
            While _listener.IsListening
                Try
                    Dim context As HttpListenerContext = _listener.GetContext()
                    ThreadPool.QueueUserWorkItem(Sub() Answer(context))
                Catch ex As Exception
                End Try
            End While
        End Sub

        Private Sub Answer(ByVal context As HttpListenerContext)
            Dim response As HttpListenerResponse = context.Response
            Try
                Dim path As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c)
                Console.WriteLine("{0} {1} {2}", context.Request.HttpMethod, context.Request.Url.PathAndQuery, context.Request.Headers("Range"))
                If path = "search" OrElse path = "channel" Then
                    Dim words As String() = If(path = "search", If(context.Request.QueryString("q"), "").ToLower.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries), New String() {})
                    Dim lines As New StringBuilder
                    For Each f As String In Directory.GetFiles(_folder).OrderBy(Function(x) x)
                        Dim name As String = IO.Path.GetFileName(f)
                        If words.All(Function(w) name.ToLower.Contains(w)) Then
                            Dim seconds As Integer = SecondsOf(f)
                            lines.AppendFormat("{0}{1}{2}{1}{3}{1}{4}", IO.Path.GetFileNameWithoutExtension(name), vbTab, Uri.EscapeDataString(name), If(seconds > 0, seconds.ToString, ""), vbLf)
                        End If
                    Next
                    Send(response, 200, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes(lines.ToString))
                    Return
                End If

                If path.StartsWith("news/") Then
                    Dim news As New XElement("news", From f In New DirectoryInfo(_folder).GetFiles().OrderByDescending(Function(x) x.LastWriteTimeUtc)
                                                     Select New XElement("item", New XAttribute("title", IO.Path.GetFileNameWithoutExtension(f.Name)), New XAttribute("url", New Uri(context.Request.Url, "/" & Uri.EscapeDataString(f.Name)).AbsoluteUri)))
                    Send(response, 200, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(news.ToString))
                    Return
                End If

                Dim file As String = IO.Path.GetFullPath(IO.Path.Combine(_folder, path))
                If path = "" OrElse Not file.StartsWith(_folder) OrElse Not IO.File.Exists(file) Then
                    Send(response, 404, "text/plain", Encoding.UTF8.GetBytes("not found"))
                    Return
                End If

                Dim length As Long = New FileInfo(file).Length
                Dim first As Long = 0
                Dim last As Long = length - 1
                Dim range As Match = Regex.Match(If(context.Request.Headers("Range"), ""), "^bytes=(\d+)-(\d*)$")
                response.ContentType = ContentTypeOf(file)
                response.Headers("Accept-Ranges") = "bytes"
                If range.Success Then
                    first = CLng(range.Groups(1).Value)
                    If range.Groups(2).Value <> "" Then last = Math.Min(last, CLng(range.Groups(2).Value))
                    If first >= length OrElse first > last Then
                        response.Headers("Content-Range") = "bytes */" & length
                        Send(response, 416, "text/plain", New Byte() {})
                        Return
                    End If
                    response.StatusCode = 206
                    response.Headers("Content-Range") = String.Format("bytes {0}-{1}/{2}", first, last, length)
                End If
                response.ContentLength64 = last - first + 1
                If context.Request.HttpMethod <> "HEAD" Then
                    Using input As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        input.Position = first
                        Dim left As Long = last - first + 1
                        Dim buffer(65535) As Byte
                        While left > 0
                            Dim n As Integer = input.Read(buffer, 0, CInt(Math.Min(buffer.Length, left)))
                            If n <= 0 Then Exit While
                            response.OutputStream.Write(buffer, 0, n)
                            left -= n
                        End While
                    End Using
                End If
                response.Close()
            Catch ex As Exception
                Try
                    response.Abort()
                Catch ex2 As Exception
                End Try
            End Try
        End Sub

        ''' <summary>
        ''' The length of a media file in whole seconds as ffprobe reads it, 0 when it reads none.
        ''' Kept per file and modification time.
        ''' </summary>
        Private Function SecondsOf(ByVal file As String) As Integer
            Dim key As String = file & "|" & IO.File.GetLastWriteTimeUtc(file).Ticks
            SyncLock _seconds
                If _seconds.ContainsKey(key) Then Return _seconds(key)
            End SyncLock
            Dim seconds As Integer = 0
            Try
                Dim psi As New Diagnostics.ProcessStartInfo("ffprobe", String.Format("-v error -show_entries format=duration -of csv=p=0 ""{0}""", file))
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                psi.CreateNoWindow = True
                Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                    Dim text As String = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    Dim d As Double
                    If Double.TryParse(text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then seconds = CInt(Math.Round(d))
                End Using
            Catch ex As Exception
            End Try
            SyncLock _seconds
                _seconds(key) = seconds
            End SyncLock
            Return seconds
        End Function

        Private Shared Sub Send(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal type As String, ByVal body As Byte())
            response.StatusCode = status
            response.ContentType = type
            response.ContentLength64 = body.Length
            response.OutputStream.Write(body, 0, body.Length)
            response.Close()
        End Sub

        Private Shared Function ContentTypeOf(ByVal file As String) As String
            Select Case IO.Path.GetExtension(file).ToLower
                Case ".mp4", ".m4v" : Return "video/mp4"
                Case ".flv" : Return "video/x-flv"
                Case ".webm" : Return "video/webm"
                Case ".mkv" : Return "video/x-matroska"
                Case ".avi" : Return "video/x-msvideo"
                Case ".mp3" : Return "audio/mpeg"
                Case ".m3u8" : Return "application/vnd.apple.mpegurl"
                Case ".jpg", ".jpeg" : Return "image/jpeg"
                Case ".png" : Return "image/png"
                Case Else : Return "application/octet-stream"
            End Select
        End Function
    End Class

    Public Module Program
        Public Sub Main(ByVal args As String())
            If args.Length < 2 Then
                Console.Error.WriteLine("usage: VideoSite.exe <port> <folder>")
                Environment.Exit(2)
            End If
            Dim site As New Site(CInt(args(0)), args(1))
            Console.WriteLine("Serving {0} on http://127.0.0.1:{1}/", Path.GetFullPath(args(1)), args(0))
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

End Namespace
