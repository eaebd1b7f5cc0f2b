Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' The stream recorder's local HTTP proxy on 127.0.0.1 (Config.RecordProxyPort), which a browser
''' is set to use. Plain HTTP requests are forwarded, one request a connection; every media answer
''' that meets the recorder settings raises FoundMedia with its URL. CONNECT (HTTPS) is tunnelled
''' as it is and not looked into.
''' </summary>
Public Class RecorderProxy
    ''' <summary>
    ''' Raised on a connection's thread for each media answer that meets the recorder settings.
    ''' </summary>
    Public Event FoundMedia(ByVal url As String)

    Private ReadOnly _port As Integer
    Private _listener As TcpListener = Nothing

    Public Sub New(ByVal port As Integer)
        _port = port
    End Sub

    ''' <summary>
    ''' The proxy address a browser is set to, as host:port.
    ''' </summary>
    Public Shared ReadOnly Property Address As String
        Get
            Return "127.0.0.1:" & Config.RecordProxyPort
        End Get
    End Property

    ''' <summary>
    ''' Starts listening; throws when the port cannot be had.
    ''' </summary>
    Public Sub Start()
        _listener = New TcpListener(IPAddress.Loopback, _port)
        _listener.Start()
        Dim th As New Thread(AddressOf Listen) With {.IsBackground = True}
        th.Start(_listener)
    End Sub

    ''' <summary>
    ''' Stops listening, so new connections are refused. A second call changes nothing.
    ''' </summary>
    Public Sub [Stop]()
        Try
            If _listener Is Nothing Then Exit Sub
            Dim listener As TcpListener = _listener
            _listener = Nothing
            listener.Stop()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Listen(ByVal state As Object)
        Dim listener As TcpListener = CType(state, TcpListener)
        While True
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                ' Stop closes the listener, which ends the wait here.
                If _listener Is listener Then Tools.log(ex.ToString, True)
                Exit Sub
            End Try
            Dim th As New Thread(AddressOf Serve) With {.IsBackground = True}
            th.Start(client)
        End While
    End Sub

    ''' <summary>
    ''' Whether an answer is recorded: a video or audio type (or a media file name sent as plain
    ''' bytes) of at least Config.RecordSizeKB, whose extension is not in Config.RecordExcludeType
    ''' while Config.RecordExcludeEnable is on.
    ''' </summary>
    Public Shared Function IsRecordable(ByVal url As String, ByVal contentType As String, ByVal size As Long) As Boolean
        Dim ext As String = Path.GetExtension(New Uri(url).AbsolutePath).TrimStart("."c).ToLower
        Dim type As String = contentType.ToLower
        Dim media As Boolean = type.StartsWith("video/") OrElse type.StartsWith("audio/") OrElse type.Contains("mpegurl") OrElse
            Array.IndexOf(New String() {"mp4", "m4v", "flv", "f4v", "webm", "mkv", "avi", "wmv", "mov", "3gp", "ts", "mp3", "m4a", "m3u8", "f4m"}, ext) >= 0
        If Not media OrElse size < CLng(Config.RecordSizeKB) * 1024 Then Return False
        If Config.RecordExcludeEnable Then
            For Each t As String In Config.RecordExcludeType.Split(","c)
                If t.Trim.TrimStart("."c).ToLower = ext AndAlso ext <> "" Then Return False
            Next
        End If
        Return True
    End Function

    Private Sub Serve(ByVal state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            Using client
                Dim cs As NetworkStream = client.GetStream
                Dim head As String = ReadHead(cs)
                If head = "" Then Exit Sub
                Dim lines As String() = head.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim parts As String() = lines(0).Split(" "c)
                If parts.Length < 3 Then Exit Sub

                If parts(0).ToUpper = "CONNECT" Then
                    Dim hostPort As String() = parts(1).Split(":"c)
                    Using server As New TcpClient(hostPort(0), If(hostPort.Length > 1, CInt(hostPort(1)), 443))
                        Write(cs, "HTTP/1.1 200 Connection Established" & vbCrLf & vbCrLf)
                        Dim ss As NetworkStream = server.GetStream
                        Dim up As New Thread(Sub() Copy(cs, ss, server)) With {.IsBackground = True}
                        up.Start()
                        Copy(ss, cs, client)
                    End Using
                    Exit Sub
                End If

                Dim u As Uri = Nothing
                If Not Uri.TryCreate(parts(1), UriKind.Absolute, u) OrElse u.Scheme <> Uri.UriSchemeHttp Then
                    Write(cs, "HTTP/1.1 400 Bad Request" & vbCrLf & "Connection: close" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
                    Exit Sub
                End If

                ' The request goes on in origin form, one request a connection.
                Dim sb As New StringBuilder
                sb.Append(parts(0) & " " & u.PathAndQuery & " " & parts(2) & vbCrLf)
                For i As Integer = 1 To lines.Length - 1
                    Dim name As String = lines(i).Split(":"c)(0).Trim.ToLower
                    If name <> "proxy-connection" AndAlso name <> "connection" AndAlso name <> "keep-alive" Then sb.Append(lines(i) & vbCrLf)
                Next
                sb.Append("Connection: close" & vbCrLf & vbCrLf)

                Using server As New TcpClient(u.Host, u.Port)
                    Dim ss As NetworkStream = server.GetStream
                    Write(ss, sb.ToString)
                    ' A request body follows the head on the client's stream.
                    Dim up As New Thread(Sub() Copy(cs, ss, Nothing)) With {.IsBackground = True}
                    up.Start()

                    Dim answer As String = ReadHead(ss)
                    Write(cs, answer)
                    Dim status As Integer = 0
                    Dim first As String() = answer.Split(" "c)
                    If first.Length > 1 Then Integer.TryParse(first(1), status)
                    Dim contentType As String = HeaderOf(answer, "Content-Type")
                    Dim size As Long = -1
                    Long.TryParse(HeaderOf(answer, "Content-Length"), size)
                    ' A part (206) counts with the size of the whole file.
                    Dim range As String = HeaderOf(answer, "Content-Range")
                    If range.Contains("/") Then Long.TryParse(range.Substring(range.IndexOf("/") + 1), size)

                    Dim wanted As Boolean = (status = 200 OrElse status = 206)
                    If wanted AndAlso size >= 0 Then
                        If IsRecordable(u.AbsoluteUri, contentType, size) Then RaiseEvent FoundMedia(u.AbsoluteUri)
                        Copy(ss, cs, Nothing)
                    Else
                        ' Without a length the size is known once the server has closed.
                        Dim sent As Long = Copy(ss, cs, Nothing)
                        If wanted AndAlso IsRecordable(u.AbsoluteUri, contentType, sent) Then RaiseEvent FoundMedia(u.AbsoluteUri)
                    End If
                End Using
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a message head up to and with its empty line, a character a byte ("" when the stream ends first).
    ''' </summary>
    Private Shared Function ReadHead(ByVal s As Stream) As String
        Dim sb As New StringBuilder
        While sb.Length < 65536
            Dim b As Integer = s.ReadByte()
            If b < 0 Then Return ""
            sb.Append(ChrW(b))
            If sb.Length >= 4 AndAlso sb.ToString(sb.Length - 4, 4) = vbCrLf & vbCrLf Then Return sb.ToString
        End While
        Return ""
    End Function

    Private Shared Function HeaderOf(ByVal head As String, ByVal name As String) As String
        For Each line As String In head.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim i As Integer = line.IndexOf(":")
            If i > 0 AndAlso String.Equals(line.Substring(0, i).Trim, name, StringComparison.OrdinalIgnoreCase) Then Return line.Substring(i + 1).Trim
        Next
        Return ""
    End Function

    Private Shared Sub Write(ByVal s As Stream, ByVal text As String)
        ' Latin-1 gives back each byte ReadHead read, as it was.
        Dim data As Byte() = Encoding.GetEncoding(28591).GetBytes(text)
        s.Write(data, 0, data.Length)
    End Sub

    ''' <summary>
    ''' Copies from one stream to the other until it ends, then closes closeAfter (the other side
    ''' of a tunnel); returns the bytes copied.
    ''' </summary>
    Private Shared Function Copy(ByVal source As Stream, ByVal target As Stream, ByVal closeAfter As TcpClient) As Long
        Dim total As Long = 0
        Try
            Dim buffer(65535) As Byte
            Dim n As Integer = source.Read(buffer, 0, buffer.Length)
            While n > 0
                target.Write(buffer, 0, n)
                total += n
                n = source.Read(buffer, 0, buffer.Length)
            End While
        Catch ex As IOException
            ' The other side closed the connection.
        Catch ex As ObjectDisposedException
        End Try
        If closeAfter IsNot Nothing Then closeAfter.Close()
        Return total
    End Function
End Class
