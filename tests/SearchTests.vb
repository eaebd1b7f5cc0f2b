Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' The search pane of the download tab as the main window holds it, against the local video site
''' (stubs/VideoSite) serving three clips: two of a few seconds, one of 1300 s.
''' </summary>
<Collection("Program")>
Public Class SearchTests
    Implements IDisposable

    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "searchtest-media-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "searchtest-out-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly savedPath As String
    Private ReadOnly savedDuration As Integer
    ''' <summary>
    ''' The site address is read during field initialisation, before the constructor body points it
    ''' at the local site.
    ''' </summary>
    Private ReadOnly savedAddress As String = GarvoVia.GarvoVia.SiteAddress
    Private ReadOnly site As VideoSite.Site
    Private ReadOnly address As String
    Private ReadOnly tab As ctl_VideoDownload

    Public Sub New()
        ProgramFolder.Prepare()
        Directory.CreateDirectory(media)
        Directory.CreateDirectory(output)
        MakeClip("cat dance.mp4", 3)
        MakeClip("cat sleep.mp4", 5)
        ' The clips last 3, 5 and 1300 s, and these lengths decide which of them the SHORT and
        ' LONG filters keep.
        MakeClip("dog run.mp4", 1300)
        Dim port As Integer = FreePort()
        site = New VideoSite.Site(port, media)
        address = String.Format("http://127.0.0.1:{0}/", port)
        GarvoVia.GarvoVia.SiteAddress = address
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        tab = main.tabDownload
        savedPath = Config.DownloadPath
        savedDuration = Config.SearchDuration
        Config.DownloadPath = output
        ' With no keywords a change of length starts no search.
        tab.txtKeywords.Text = ""
        tab.ctlSearchDuration.VideoDuration = GarvoVia.SearchVideoDuration.ANY
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        site.Stop()
        GarvoVia.GarvoVia.SiteAddress = savedAddress
        Config.DownloadPath = savedPath
        tab.txtKeywords.Text = ""
        ' The keywords are cleared first, so putting the length back starts no search. Config is
        ' then set to the saved value directly.
        tab.ctlSearchDuration.VideoDuration = CType(savedDuration, GarvoVia.SearchVideoDuration)
        Config.SearchDuration = savedDuration
        Directory.Delete(media, True)
        Directory.Delete(output, True)
    End Sub

    Private Sub MakeClip(ByVal name As String, ByVal seconds As Integer)
        ' The lavfi color source makes a single-colour 16x16 video at 1 frame per second for the
        ' given time; d=3 gives a 3-second file. -y overwrites an existing file.
        Dim psi As New ProcessStartInfo("ffmpeg", String.Format("-v error -y -f lavfi -i color=s=16x16:r=1:d={0} ""{1}""", seconds, Path.Combine(media, name)))
        psi.UseShellExecute = False
        ' WaitForExit makes sure each clip exists before the site starts serving the folder.
        Process.Start(psi).WaitForExit()
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub Click(ByVal c As Windows.Forms.Control)
        ' OnClick is protected, so reflection raises Click on any control, including a PictureBox
        ' such as picImage, which has no PerformClick.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Function Tiles() As String()
        ' Titles are sorted so that the order in which tiles were added does not matter.
        Return tab.Panel_ShowSearchResult.Controls.OfType(Of SearchItem).Select(Function(x) x.Title).OrderBy(Function(x) x).ToArray
    End Function

    ''' <summary>
    ''' Waits for the search the last action started and returns the tiles it shows.
    ''' </summary>
    Private Function Results() As String()
        PumpUntil(Function() Not tab.isSearching)
        ' One more DoEvents handles the messages posted as the search ended.
        Windows.Forms.Application.DoEvents()
        Return Tiles()
    End Function

    <Fact>
    Public Sub SearchShowsTheMatchingClipsAndAnAddedTileDownloads()
        tab.txtKeywords.Text = "cat"
        Click(tab.btnSearch)
        ' Titles are the file names without their extension, and dog run does not match cat.
        Assert.Equal({"cat dance", "cat sleep"}, Results())

        Dim tile As SearchItem = tab.Panel_ShowSearchResult.Controls.OfType(Of SearchItem).First(Function(x) x.Title = "cat sleep")
        ' The 5-second clip is shown as 0:05.
        Assert.Equal("0:05", tile.Duration)
        Click(tile.btnAddtoDownload)
        ' Last picks the newest row for this URL, in which the space is percent-encoded, because
        ' earlier tests may have added the same one.
        Dim item As ctl_download_item = tab.lvDownload.Items.Cast(Of ctl_download_item).Last(Function(x) x.URL = address & "cat%20sleep.mp4")
        PumpUntil(Function() item.Status = DownloadStatus.Complete)
        Assert.Equal(DownloadStatus.Complete, item.Status)
        Assert.Equal(File.ReadAllBytes(Path.Combine(media, "cat sleep.mp4")), File.ReadAllBytes(Path.Combine(output, "cat sleep.mp4")))
    End Sub

    <Fact>
    Public Sub DurationFilterSearchesAgainAndIsKept()
        tab.txtKeywords.Text = "mp4"
        Click(tab.btnSearch)
        ' All three file names contain mp4, so every clip matches.
        Assert.Equal({"cat dance", "cat sleep", "dog run"}, Results())

        tab.ctlSearchDuration.VideoDuration = GarvoVia.SearchVideoDuration.SHORT
        ' SHORT keeps the 3-second and 5-second clips and drops the 1300-second one.
        Assert.Equal({"cat dance", "cat sleep"}, Results())
        Assert.Equal(CInt(GarvoVia.SearchVideoDuration.SHORT), Config.SearchDuration)

        tab.ctlSearchDuration.VideoDuration = GarvoVia.SearchVideoDuration.LONG
        ' LONG keeps only the 1300-second clip.
        Assert.Equal({"dog run"}, Results())
        Assert.Equal(CInt(GarvoVia.SearchVideoDuration.LONG), Config.SearchDuration)
    End Sub

    <Fact>
    Public Sub SecondClickStopsTheSearchAndItsResultIsDropped()
        ' A site that takes the request and never answers.
        Dim port As Integer = FreePort()
        ' The system accepts connections into the listener's backlog, but nothing reads or answers
        ' them, so the search stays pending.
        Dim silent As New TcpListener(IPAddress.Loopback, port)
        silent.Start()
        Try
            Dim before As String() = Tiles()
            GarvoVia.GarvoVia.SiteAddress = String.Format("http://127.0.0.1:{0}/", port)
            tab.txtKeywords.Text = "cat"
            Click(tab.btnSearch)
            Assert.True(tab.isSearching)
            Assert.True(tab.picLoading.Visible)
            Click(tab.btnSearch)
            Assert.False(tab.isSearching)
            Assert.False(tab.picLoading.Visible)
            ' Stopping the listener ends the pending request. One second of pumping gives any late
            ' result time to reach the panel, and the tiles must still be the ones from before.
            silent.Stop()
            PumpUntil(Function() False, 1)
            Assert.Equal(before, Tiles())
        Finally
            silent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ChannelsComeFromTheShippedListAndFillThePanel()
        Dim savedAdult As Boolean = Config.DownloadDisableAdultWebsites
        Try
            Config.DownloadDisableAdultWebsites = False
            tab.InitRecommendVideoChannelComboBox()
            ' The third entry, marked with *, is the one dropped when adult sites are disabled.
            Assert.Equal({"Video site: channel one", "Video site: channel two", "Video site: channel three *"}, tab.cmbRecommendVideoChannel.Items.Cast(Of String).ToArray)
            Config.DownloadDisableAdultWebsites = True
            tab.InitRecommendVideoChannelComboBox()
            Assert.Equal({"Video site: channel one", "Video site: channel two"}, tab.cmbRecommendVideoChannel.Items.Cast(Of String).ToArray)

            tab.cmbRecommendVideoChannel.SelectedIndex = 1
            ' Choosing a channel starts a listing, and the local site answers it with all three
            ' clips.
            Assert.Equal({"cat dance", "cat sleep", "dog run"}, Results())
        Finally
            Config.DownloadDisableAdultWebsites = savedAdult
            tab.InitRecommendVideoChannelComboBox()
        End Try
    End Sub

    <Fact>
    Public Sub ChannelAddressOpensItsListAndTheTickedVideosAreAdded()
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As frmVideoChannel = Windows.Forms.Application.OpenForms.OfType(Of frmVideoChannel).FirstOrDefault
                                   ' The list fills after the window opens, so the timer waits
                                   ' until all three items are there.
                                   If f Is Nothing OrElse f.lv.Items.Count < 3 Then Exit Sub
                                   timer.Stop()
                                   f.lv.Items(0).Checked = True
                                   f.lv.Items(2).Checked = True
                                   Click(f.btnDownload)
                               End Sub
        timer.Start()
        ' Add2Download blocks while the channel window is open. The user address adds no row of
        ' its own, and the ticked videos take its place.
        tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "user/somebody", False)
        timer.Dispose()
        ' Items 0 and 2 are expected to be cat dance and dog run.
        Dim urls As String() = tab.lvDownload.Items.Cast(Of ctl_download_item).Select(Function(x) x.URL).ToArray
        Assert.Contains(address & "cat%20dance.mp4", urls)
        Assert.Contains(address & "dog%20run.mp4", urls)
        Assert.DoesNotContain(address & "user/somebody", urls)
    End Sub

    <Fact>
    Public Sub PreviewOfATileOpensAndItsDownloadAddsTheTilesVideo()
        tab.txtKeywords.Text = "sleep"
        Click(tab.btnSearch)
        Assert.Equal({"cat sleep"}, Results())
        Click(tab.Panel_ShowSearchResult.Controls.OfType(Of SearchItem).Single.picImage)
        ' Single fails unless exactly one preview window opened.
        Dim preview As frmVideoPreview = Windows.Forms.Application.OpenForms.OfType(Of frmVideoPreview).Single
        Try
            Assert.Equal("cat sleep", preview.Text)
            Click(preview.btnDownloadThisVideo)
            Assert.Contains(tab.lvDownload.Items.Cast(Of ctl_download_item), Function(x) x.URL = address & "cat%20sleep.mp4")
        Finally
            preview.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CachedResultsComeBackInATabWithoutAWindowAndTheSavedLengthStartsNoSearch()
        Dim cache As String = Path.Combine(Config.UserAppDataPath, "search_cache.xml")
        ' The cache file's text is kept so that Finally can restore it, or delete the file if it
        ' did not exist.
        Dim saved As String = If(File.Exists(cache), File.ReadAllText(cache), Nothing)
        Try
            tab.txtKeywords.Text = "dog"
            Click(tab.btnSearch)
            Assert.Equal({"dog run"}, Results())
            Tools.Cache.SaveCacheSearch()

            Config.SearchDuration = GarvoVia.SearchVideoDuration.LONG
            ' A new ctl_VideoDownload outside any window stands for the tab after a restart, and
            ' Init restores the cached tiles and the saved length.
            Using restarted As New ctl_VideoDownload
                restarted.Init()
                Assert.Equal({"dog run"}, restarted.Panel_ShowSearchResult.Controls.OfType(Of SearchItem).Select(Function(x) x.Title).ToArray)
                Assert.Equal(GarvoVia.SearchVideoDuration.LONG, restarted.ctlSearchDuration.VideoDuration)
                ' Applying the saved length while Init runs must not start a search.
                Assert.False(restarted.isSearching)
            End Using
        Finally
            ' The cache's panel is pointed back at the main tab's panel, away from the disposed
            ' control.
            Tools.Cache.PanelSearchResult = tab.Panel_ShowSearchResult
            If saved Is Nothing Then File.Delete(cache) Else File.WriteAllText(cache, saved)
        End Try
    End Sub
End Class
