Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' Download by URL through the download tab as the main window holds it, against the local video
''' site (stubs/VideoSite) on a free 127.0.0.1 port.
''' </summary>
<Collection("Program")>
Public Class DownloadTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own GUID-named media and output folders. Files served by the site
    ''' come from media, and finished downloads are expected in output.
    ''' </summary>
    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "dltest-media-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "dltest-out-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' These hold the download path and limit as the main window loaded them. Dispose writes them
    ''' back, so later tests in the collection see the same settings.
    ''' </summary>
    Private ReadOnly savedPath As String
    Private ReadOnly savedMax As Integer
    Private ReadOnly site As VideoSite.Site
    Private ReadOnly address As String
    Private ReadOnly tab As ctl_VideoDownload

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test gets its own site, port, folders
    ''' and saved settings.
    ''' </summary>
    Public Sub New()
        ProgramFolder.Prepare()
        Directory.CreateDirectory(media)
        Directory.CreateDirectory(output)
        Dim port As Integer = FreePort()
        site = New VideoSite.Site(port, media)
        address = String.Format("http://127.0.0.1:{0}/", port)
        ' The default instance is one shared window, so rows added by earlier tests can still be
        ' in its list.
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        ' A ten-minute interval (600000 ms) puts the timer's first Tick well beyond the 20-second
        ' waits used here.
        main.timerReg.Interval = 600000
        main.Show()
        tab = main.tabDownload
        ' Set after the window has loaded the settings.
        savedPath = Config.DownloadPath
        savedMax = Config.DownloadMaxCount
        ' Only the folder is redirected here; each test sets DownloadMaxCount itself when the
        ' queue order matters.
        Config.DownloadPath = output
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The site is stopped before its media folder is deleted. Then both settings are put back.
        site.Stop()
        Directory.Delete(media, True)
        Directory.Delete(output, True)
        Config.DownloadPath = savedPath
        Config.DownloadMaxCount = savedMax
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the OS choose a free loopback port. It is read back and released so
    ''' the site or an HttpListener can take it.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>
    ''' The Random is seeded with the size, so one size always yields the same bytes. The bytes are
    ''' returned for comparison with the downloaded file, e.g. MakeFile("queue1.flv", 400000) writes
    ''' 400000 bytes.
    ''' </summary>
    Private Function MakeFile(ByVal name As String, ByVal size As Integer) As Byte()
        Dim data(size - 1) As Byte
        Call New Random(size).NextBytes(data)
        File.WriteAllBytes(Path.Combine(media, name), data)
        Return data
    End Function

    ''' <summary>
    ''' Last picks the newest row for the URL, since the shared window may hold older ones. It
    ''' throws if no row has that URL.
    ''' </summary>
    Private Function Row(ByVal url As String) As ctl_download_item
        Return tab.lvDownload.Items.Cast(Of ctl_download_item).Last(Function(x) x.URL = url)
    End Function

    ''' <summary>
    ''' The test runs on the thread that owns the forms, so DoEvents lets timers and posted events
    ''' run while waiting. After 20 s it gives up without failing, and the asserts that follow
    ''' report the state.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The format button opens the dialog at the typed URL's site; OK keeps the chosen format and
    ''' the "don't ask again" box, and the dialog shows both when it opens again.
    ''' </summary>
    <Fact>
    Public Sub ChosenFormatAndDontAskAgainAreKeptAndShownAgain()
        ' The dialog writes these three settings; Finally restores them.
        Dim savedFormat As GarvoVia.VimeoVideoFormat = Config.VimeoVideoFormat, savedConfirm As Boolean = Config.VideoFormatConfirm
        Dim savedHD As String = Config.YouTubeHDResolution
        Dim seen As New List(Of String)
        ' The timer answers the dialog. Its Tick runs inside the dialog's message loop while the
        ' button click is still running, polling every 200 ms for a visible dialog.
        Dim answer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim f As frmDownloadFormat = Windows.Forms.Application.OpenForms.OfType(Of frmDownloadFormat).FirstOrDefault(Function(x) x.Visible)
                                    If f Is Nothing Then Exit Sub
                                    ' The timer stops before answering so one opening is handled
                                    ' once. The next pass of the loop starts it again.
                                    answer.Stop()
                                    Dim items As ctl_video_quality_item_vimeo() = f.tabVimeo.Controls.OfType(Of ctl_video_quality_item_vimeo).ToArray
                                    ' Records the tab name, the checkbox state and the selected
                                    ' format, e.g. "tabVimeo False <format>". Single throws unless
                                    ' exactly one quality item is selected.
                                    seen.Add(f.tabControl.SelectedTab.Name & " " & f.ckDontShowAgain.Checked & " " & items.Single(Function(x) x.Selected).VideoFormat.ToString)
                                    ' On the first opening only, a different format is picked and
                                    ' the box is ticked. That pass ends with OK and the second
                                    ' with Cancel, so the second opening changes nothing.
                                    If seen.Count = 1 Then
                                        items.First(Function(x) Not x.Selected).Selected = True
                                        f.ckDontShowAgain.Checked = True
                                    End If
                                    ' Control.OnClick is protected, so reflection calls it to
                                    ' raise Click the way a press would.
                                    GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(If(seen.Count = 1, f.btnOK, f.btnCancel), {EventArgs.Empty})
                                End Sub
        Try
            ' Confirmation starts on, so clearing it can only come from the ticked box.
            Config.VideoFormatConfirm = True
            ' A saved resolution that no button offers falls back to the first one.
            Config.YouTubeHDResolution = "2160P"
            tab.txtUrl.Text = "http://vimeo.com/12345"
            ' The first pass changes and saves; the second pass only reads back what the dialog
            ' shows.
            For Each i As Integer In {1, 2}
                answer.Start()
                GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.btnDownloadFormartSelect, {EventArgs.Empty})
            Next
            Assert.NotEqual(savedFormat, Config.VimeoVideoFormat)
            Assert.False(Config.VideoFormatConfirm)
            ' "1080P" is the first resolution button, the one the unsupported "2160P" falls back
            ' to.
            Assert.Equal("1080P", Config.YouTubeHDResolution)
            ' The second entry must show the ticked box and the newly saved format, proving the
            ' dialog reads both back.
            Assert.Equal({"tabVimeo False " & savedFormat.ToString, "tabVimeo True " & Config.VimeoVideoFormat.ToString}, seen.ToArray)
        Finally
            answer.Dispose()
            ' The URL box is cleared so later tests on the shared tab start empty.
            tab.txtUrl.Text = ""
            Config.VimeoVideoFormat = savedFormat
            Config.VideoFormatConfirm = savedConfirm
            Config.YouTubeHDResolution = savedHD
        End Try
    End Sub

    <Fact>
    Public Sub TypedUrlDownloadsTheSameBytesIntoTheDownloadFolder()
        ' The name has a space. The URL escapes it as %20, and the saved file is expected under
        ' the unescaped name "typed clip.mp4".
        Dim data As Byte() = MakeFile("typed clip.mp4", 700000)
        Dim url As String = address & "typed%20clip.mp4"
        tab.txtUrl.Text = url
        ' This path goes through the button, which reads the URL from txtUrl rather than taking it
        ' as an argument.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.btnAddToDownload, {EventArgs.Empty})
        Dim item As ctl_download_item = Row(url)
        PumpUntil(Function() item.Status = DownloadStatus.Complete)

        Assert.Equal(DownloadStatus.Complete, item.Status)
        Assert.Equal(Path.Combine(output, "typed clip.mp4"), item.FullName)
        Assert.Equal(data, File.ReadAllBytes(item.FullName))
        ' After completion the temporary file is gone, and the progress bar ends full at the
        ' file's 700000 bytes.
        Assert.False(File.Exists(item.TempName))
        Assert.Equal(item.ProgressBar.Maximum, item.ProgressBar.Value)
        Assert.Equal(700000L, item.ProgressBar.Maximum)
    End Sub

    <Fact>
    Public Sub QueueRunsNoMoreThanTheMaximumAndResumesFromTheTempFile()
        Dim first As Byte() = MakeFile("queue1.flv", 400000)
        Dim second As Byte() = MakeFile("queue2.flv", 300000)
        ' A limit of zero keeps the new row Waitting. This leaves time to plant a partial temp
        ' file before it starts.
        Config.DownloadMaxCount = 0
        tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "queue1.flv", False)
        Dim a As ctl_download_item = Row(address & "queue1.flv")
        Assert.Equal(DownloadStatus.Waitting, a.Status)

        ' A paused download holds its first 100000 bytes (zeros here, so a resumed file shows them).
        File.WriteAllBytes(a.TempName, New Byte(99999) {})
        ' With one slot and a set back to Waitting, adding b starts a and leaves b queued behind
        ' it.
        Config.DownloadMaxCount = 1
        a.Status = DownloadStatus.Waitting
        tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "queue2.flv", False)
        Dim b As ctl_download_item = Row(address & "queue2.flv")
        Assert.Equal(DownloadStatus.Requesting, a.Status)
        Assert.Equal(DownloadStatus.Waitting, b.Status)
        Assert.True(tab.isDownloading)

        ' Under a limit of one, b completes only after a, so waiting on b covers both.
        PumpUntil(Function() b.Status = DownloadStatus.Complete)
        Assert.Equal(DownloadStatus.Complete, a.Status)
        Assert.Equal(DownloadStatus.Complete, b.Status)
        Assert.False(tab.isDownloading)
        Dim got As Byte() = File.ReadAllBytes(a.FullName)
        ' The first 100000 bytes are the planted zeros, and the rest matches the server's file
        ' from offset 100000 on. So only 300000 of the 400000 bytes were fetched.
        Assert.Equal(New Byte(99999) {}, got.Take(100000).ToArray)
        Assert.Equal(first.Skip(100000).ToArray, got.Skip(100000).ToArray)
        Assert.Equal(second, File.ReadAllBytes(b.FullName))
    End Sub

    <Fact>
    Public Sub ServerIgnoringTheRangeStartsAgainFromZero()
        ' 150000 bytes are served against a 50000-byte partial file of zeros. The expected result
        ' is the whole file, so the planted bytes must be discarded.
        Dim data As Byte() = MakeFile("whole.mp4", 150000)
        Dim port As Integer = FreePort()
        Dim listener As New HttpListener
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        ' Answers 200 with the whole file whatever the Range header asks.
        listener.BeginGetContext(Sub(ar)
                                     Dim context As HttpListenerContext = listener.EndGetContext(ar)
                                     context.Response.ContentLength64 = data.Length
                                     context.Response.OutputStream.Write(data, 0, data.Length)
                                     context.Response.Close()
                                 End Sub, Nothing)
        Try
            Dim url As String = String.Format("http://127.0.0.1:{0}/whole.mp4", port)
            ' Zero holds the row at Waitting while its partial temp file is written.
            Config.DownloadMaxCount = 0
            tab.Add2Download(GarvoVia.FromType.QUERY, "", url, False)
            Dim item As ctl_download_item = Row(url)
            File.WriteAllBytes(item.TempName, New Byte(49999) {})
            ' Raising the limit and marking the row Waitting lets the queue start it.
            Config.DownloadMaxCount = 4
            item.Status = DownloadStatus.Waitting
            PumpUntil(Function() item.Status = DownloadStatus.Complete)

            Assert.Equal(data, File.ReadAllBytes(item.FullName))
        Finally
            ' Closing the listener releases the port even when an assert fails.
            listener.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MissingFileEndsInErrorWithTheReasonInTheLog()
        tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "gone.mp4", False)
        Dim item As ctl_download_item = Row(address & "gone.mp4")
        PumpUntil(Function() item.Status = DownloadStatus.Error)

        Assert.Equal(DownloadStatus.Error, item.Status)
        ' The site answers 404 for a file absent from media, and the reason must reach the row's
        ' log.
        Assert.Contains("404", item.DownloadLog.ToString)
        Assert.False(File.Exists(item.FullName))
        Assert.False(tab.isDownloading)
    End Sub

    <Fact>
    Public Sub SavedListIsReadBackAtStart()
        ' Nothing means no cache file existed, so Finally deletes the file instead of writing it
        ' back.
        Dim saved As String = If(File.Exists(Config.fileCacheDownload), File.ReadAllText(Config.fileCacheDownload), Nothing)
        Try
            Dim data As Byte() = MakeFile("kept.mp4", 200000)
            tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "kept.mp4", False)
            Dim item As ctl_download_item = Row(address & "kept.mp4")
            PumpUntil(Function() item.Status = DownloadStatus.Complete)
            ' The finished list is written out here so a second tab can read it back in Init.
            tab.SaveDownloadTask(True)

            ' A separate tab instance stands for the program starting again.
            Using restarted As New ctl_VideoDownload
                ' The tab gets its window first, as the main window's tab has one.
                Assert.NotEqual(IntPtr.Zero, restarted.Handle)
                restarted.Init()
                ' Single fails on duplicates as well as absence, so the list must come back with
                ' exactly one row for this URL.
                Dim back As ctl_download_item = restarted.lvDownload.Items.Cast(Of ctl_download_item).Single(Function(x) x.URL = address & "kept.mp4")
                Assert.Equal(DownloadStatus.Complete, back.Status)
                Assert.Equal(item.FullName, back.FullName)
                Assert.Equal(200000L, back.ProgressBar.Maximum)
            End Using
        Finally
            If saved Is Nothing Then File.Delete(Config.fileCacheDownload) Else File.WriteAllText(Config.fileCacheDownload, saved)
        End Try
    End Sub
End Class
