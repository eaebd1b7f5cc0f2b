Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports VideoDownloadCapture

''' <summary>
''' The stream recorder through the download tab as the main window holds it: its proxy on a free
''' 127.0.0.1 port, clips from the local video site (stubs/VideoSite) fetched through it.
''' </summary>
<Collection("Program")>
Public Class RecorderTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folders and site, and
    ''' Dispose removes them.
    ''' </summary>
    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "rectest-media-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "rectest-out-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' This holds Config field values by name; they are read by reflection below and written back
    ''' in Dispose.
    ''' </summary>
    Private ReadOnly saved As New Dictionary(Of String, Object)
    Private ReadOnly site As VideoSite.Site
    Private ReadOnly address As String
    Private ReadOnly proxyPort As Integer
    Private ReadOnly tab As ctl_VideoDownload

    Public Sub New()
        ProgramFolder.Prepare()
        Directory.CreateDirectory(media)
        Directory.CreateDirectory(output)
        Dim port As Integer = FreePort()
        site = New VideoSite.Site(port, media)
        address = String.Format("http://127.0.0.1:{0}/", port)
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        tab = main.tabDownload
        ' Set after the window has loaded the settings.
        For Each name As String In {"DownloadPath", "RecordProxyPort", "RecordSizeKB", "RecordExcludeEnable", "RecordExcludeType", "RecordShowNotice"}
            ' GetField finds Config's public shared field by name, and GetValue(Nothing) reads it
            ' without an instance.
            saved(name) = GetType(Config).GetField(name).GetValue(Nothing)
        Next
        proxyPort = FreePort()
        Config.DownloadPath = output
        Config.RecordProxyPort = proxyPort
        ' At 100 KB the 50000-byte small.mp4 stays below the size limit, while the 200000-byte and
        ' 300000-byte clips are over it.
        Config.RecordSizeKB = 100
        Config.RecordExcludeEnable = True
        ' The list mixes a bare extension and one with a dot, with a space after the comma, and
        ' both excluded.avi and excluded.webm must match.
        Config.RecordExcludeType = "avi, .webm"
        Config.RecordShowNotice = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recorder is stopped first, then the windows it opened are disposed, so the next test
        ' finds none of them.
        tab.StopRecord()
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is frmFoundMedia OrElse TypeOf x Is frmFirefoxConfigurationInstructions).ToArray
            f.Dispose()
        Next
        site.Stop()
        For Each pair In saved
            GetType(Config).GetField(pair.Key).SetValue(Nothing, pair.Value)
        Next
        Directory.Delete(media, True)
        Directory.Delete(output, True)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the system choose a free loopback port. It is released at once so the
        ' caller can bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    Private Function MakeFile(ByVal name As String, ByVal size As Integer) As Byte()
        Dim data(size - 1) As Byte
        ' Random seeded with the size gives the same bytes for a given size in every run. The four
        ' 300000-byte files in the first test therefore hold identical bytes.
        Call New Random(size).NextBytes(data)
        File.WriteAllBytes(Path.Combine(media, name), data)
        Return data
    End Function

    Private Sub ClickRecordLink()
        Dim link As LinkLabel = tab.llRecordOnOff
        ' OnLinkClicked is protected, so reflection raises LinkClicked with the first link, as a
        ' user's click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Sends the request head through the proxy, as a browser or curl -x does, and returns the
    ''' body of the answer.
    ''' </summary>
    Private Function ThroughProxy(ByVal head As String, Optional ByVal tunnelHead As String = Nothing) As Byte()
        Using c As New TcpClient("127.0.0.1", proxyPort), s As NetworkStream = c.GetStream, all As New MemoryStream
            Dim data As Byte() = Encoding.ASCII.GetBytes(head)
            s.Write(data, 0, data.Length)
            If tunnelHead IsNot Nothing Then
                ' The tunnel's answer ends with its empty line; the request inside follows it.
                Dim got As New StringBuilder
                While Not got.ToString.EndsWith(vbCrLf & vbCrLf)
                    ' Bytes are read one at a time so that nothing after the empty line is
                    ' consumed before the inner request is sent.
                    got.Append(ChrW(s.ReadByte()))
                End While
                Assert.StartsWith("HTTP/1.1 200", got.ToString)
                data = Encoding.ASCII.GetBytes(tunnelHead)
                s.Write(data, 0, data.Length)
            End If
            ' CopyTo returns only when the far end closes the connection, so the whole answer,
            ' head and body, is gathered.
            s.CopyTo(all)
            Dim bytes As Byte() = all.ToArray
            ' ASCII decoding gives one char per byte, so the text index of the first CRLFCRLF is
            ' also its byte offset. The body starts four bytes after it.
            Dim i As Integer = Encoding.ASCII.GetString(bytes).IndexOf(vbCrLf & vbCrLf)
            Return bytes.Skip(i + 4).ToArray
        End Using
    End Function

    Private Function Fetch(ByVal name As String) As Byte()
        ' The request line carries the absolute URL, as a client does when it talks to a proxy.
        ' The name must already be URL-encoded, as in clip%20one.mp4.
        Return ThroughProxy(String.Format("GET {0}{1} HTTP/1.1{2}Host: 127.0.0.1{2}Proxy-Connection: keep-alive{2}{2}", address, name, vbCrLf))
    End Function

    Private Function Rows() As ctl_download_item()
        ' Only rows from this test's site count, because the shared download list may hold rows
        ' from other tests.
        Return tab.lvDownload.Items.Cast(Of ctl_download_item).Where(Function(x) x.URL.StartsWith(address)).ToArray
    End Function

    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub ClipsFetchedThroughTheRecorderBecomeRecordedRowsThatDownload()
        Dim clip1 As Byte() = MakeFile("clip one.mp4", 300000)
        Dim clip2 As Byte() = MakeFile("clip2.flv", 200000)
        ' small.mp4 is under the size limit, picture.jpg is not a clip, and the .webm and .avi
        ' files are excluded. None of these may become rows.
        MakeFile("small.mp4", 50000)
        MakeFile("picture.jpg", 300000)
        MakeFile("excluded.webm", 300000)
        MakeFile("excluded.avi", 300000)

        ClickRecordLink()
        Assert.True(tab.isCapturing)
        Assert.Equal(Lang.downloadDisableRecorder, tab.llRecordOnOff.Text)
        Dim steps As frmFirefoxConfigurationInstructions = Application.OpenForms.OfType(Of frmFirefoxConfigurationInstructions).Single
        ' The instructions window must name the proxy's address and port.
        Assert.Contains("127.0.0.1:" & proxyPort, steps.Label7.Text)

        ' The ones not recorded go first: their finds would be handled before the clips'.
        Assert.Equal(300000, Fetch("picture.jpg").Length)
        Fetch("small.mp4")
        Fetch("excluded.webm")
        Fetch("excluded.avi")
        Assert.Equal(clip1, Fetch("clip%20one.mp4"))
        Fetch("clip2.flv")
        ' A part of a clip already found adds nothing.
        ThroughProxy(String.Format("GET {0}clip2.flv HTTP/1.1{1}Host: 127.0.0.1{1}Range: bytes=100-{1}{1}", address, vbCrLf))

        ' The wait ends when at least two rows exist and all of them are complete, or after 20
        ' seconds.
        PumpUntil(Function() Rows.Length >= 2 AndAlso Rows.All(Function(x) x.Status = DownloadStatus.Complete))
        Dim found As ctl_download_item() = Rows()
        ' The rows come in fetch order, and the Range request for clip2.flv added no third row.
        Assert.Equal({address & "clip%20one.mp4", address & "clip2.flv"}, found.Select(Function(x) x.URL).ToArray)
        Assert.All(found, Sub(x) Assert.True(x.isRecordedVideo))
        Assert.Equal(clip1, File.ReadAllBytes(found(0).FullName))
        Assert.Equal(clip2, File.ReadAllBytes(found(1).FullName))
        ' All the finds together open a single notice window.
        Assert.Equal(1, Application.OpenForms.OfType(Of frmFoundMedia).Count)

        ' A missing log counts as empty text. The part after the earlier length then holds only
        ' what was logged after the switch-off.
        Dim logText As Func(Of String) = Function() If(File.Exists(Config.filelog), File.ReadAllText(Config.filelog), "")
        Dim logged As String = logText()
        ClickRecordLink()
        Assert.False(tab.isCapturing)
        Assert.Equal(Lang.downloadEnableRecorder, tab.llRecordOnOff.Text)
        ' A connection to the freed port must be refused, which TcpClient reports as a
        ' SocketException.
        Assert.Throws(Of SocketException)(Sub() Call New TcpClient("127.0.0.1", proxyPort).Close())
        ' The listener's end is no fault and is not logged.
        Threading.Thread.Sleep(500)
        Assert.DoesNotContain("RecorderProxy.Listen", logText().Substring(logged.Length))
        ' Exit calls it again.
        tab.StopRecord()
        Assert.False(tab.isCapturing)
    End Sub

    <Fact>
    Public Sub ConnectIsTunnelledAsItIsAndNotRecorded()
        Dim clip As Byte() = MakeFile("tunnelled.mp4", 300000)
        tab.StartRecord()
        ' Authority is the site's host and port, the target that CONNECT names. Connection: close
        ' makes the site end the tunnel, so CopyTo returns.
        Dim got As Byte() = ThroughProxy(String.Format("CONNECT {0} HTTP/1.1{1}{1}", New Uri(address).Authority, vbCrLf),
                                         String.Format("GET /tunnelled.mp4 HTTP/1.1{0}Host: 127.0.0.1{0}Connection: close{0}{0}", vbCrLf))
        Assert.Equal(clip, got)
        ' A clip fetched after it is found; the tunnelled one is not.
        MakeFile("marker.mp4", 300000)
        Fetch("marker.mp4")
        PumpUntil(Function() Rows.Length > 0)
        ' Only the marker row appears, so the clip fetched through the tunnel was not recorded.
        Assert.Equal({address & "marker.mp4"}, Rows.Select(Function(x) x.URL).ToArray)
    End Sub

    <Fact>
    Public Sub AdvancedRecorderLinkOpensOneBrowserWindowWithTheRecorderOn()
        ' The Advanced Recorder link is clicked through the protected OnLinkClicked.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.llAdvancedRecorder, {New LinkLabelLinkClickedEventArgs(tab.llAdvancedRecorder.Links(0))})
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        Dim w As frmWebbrowser = main.frmBrowser
        Assert.True(tab.isCapturing)
        Assert.True(w.Visible)
        Assert.True(w.lblNotice.Visible)
        Assert.Contains("127.0.0.1:" & proxyPort, w.lblNotice.Text)
        w.Close()
        ' Closing the window clears main.frmBrowser.
        Assert.Null(main.frmBrowser)
        ' Turned off, then opened again: the recorder is on again, in a new window.
        ClickRecordLink()
        main.OpenAdvancedRecorder()
        Assert.True(tab.isCapturing)
        Assert.Equal(Lang.downloadDisableRecorder, tab.llRecordOnOff.Text)
        Assert.NotSame(w, main.frmBrowser)
        main.frmBrowser.Close()
    End Sub
End Class
