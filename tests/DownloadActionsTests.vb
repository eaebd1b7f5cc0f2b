Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports VideoDownloadCapture

''' <summary>
''' The download list's context menu, keys and rename, through the download tab as the main
''' window holds it, on rows downloaded from the local video site (stubs/VideoSite).
''' </summary>
<Collection("Program")>
Public Class DownloadActionsTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder for the files the site serves and its own folder for
    ''' downloads.
    ''' </summary>
    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "actions-media-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "actions-out-" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Holds the four download settings the constructor changes, in the order Dispose restores
    ''' them.
    ''' </summary>
    Private ReadOnly saved As Object()
    Private ReadOnly site As VideoSite.Site
    Private ReadOnly address As String
    Private ReadOnly main As frmMain
    Private ReadOnly tab As ctl_VideoDownload

    Public Sub New()
        ProgramFolder.Prepare()
        Directory.CreateDirectory(media)
        Directory.CreateDirectory(output)
        ' Binding to port 0 lets the system pick a free loopback port. The listener is stopped at
        ' once and the port is handed to VideoSite.Site.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        site = New VideoSite.Site(port, media)
        address = String.Format("http://127.0.0.1:{0}/", port)
        main = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        tab = main.tabDownload
        ' Another test may have left the convert tab in front.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.btn_tabDownload, {EventArgs.Empty})
        saved = {Config.DownloadPath, Config.DownloadMaxCount, Config.DownloadDeleteConfirm, Config.DownloadStopConfirm}
        Config.DownloadPath = output
        ' Four slots let rows download at once. Turning off the delete and stop questions keeps
        ' modal boxes out of the tests.
        Config.DownloadMaxCount = 4
        Config.DownloadDeleteConfirm = False
        Config.DownloadStopConfirm = False
    End Sub

    ''' <summary>
    ''' xUnit disposes each test's instance, so the site stops and the settings and folders are
    ''' restored after every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        site.Stop()
        Config.DownloadPath = CStr(saved(0))
        Config.DownloadMaxCount = CInt(saved(1))
        Config.DownloadDeleteConfirm = CBool(saved(2))
        Config.DownloadStopConfirm = CBool(saved(3))
        Directory.Delete(media, True)
        Directory.Delete(output, True)
    End Sub

    ''' <summary>
    ''' Returns at the 20-second limit without failing. Tests that need the state assert it
    ''' afterwards.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Function Row(ByVal name As String) As ctl_download_item
        ' LastOrDefault takes the newest row for the address and gives Nothing once that row is
        ' gone.
        Return tab.lvDownload.Items.Cast(Of ctl_download_item).LastOrDefault(Function(x) x.URL = address & name)
    End Function

    ''' <summary>
    ''' Adds name to the list and, when a download slot is free, waits until it has finished.
    ''' </summary>
    Private Function Add(ByVal name As String) As ctl_download_item
        tab.Add2Download(GarvoVia.FromType.QUERY, "", address & name, False)
        Dim item As ctl_download_item = Row(name)
        ' With DownloadMaxCount at 0 the new row is returned at once, so tests can keep a row that
        ' has not finished.
        If Config.DownloadMaxCount > 0 Then PumpUntil(Function() item.Status = DownloadStatus.Complete)
        Return item
    End Function

    Private Function Downloaded(ByVal name As String, ByVal size As Integer) As ctl_download_item
        ' New Byte(size - 1) holds size zero bytes; for example, 20000 gives a 20,000-byte file.
        File.WriteAllBytes(Path.Combine(media, name), New Byte(size - 1) {})
        Return Add(name)
    End Function

    ''' <summary>
    ''' A one-second video with sound, made by ffmpeg.
    ''' </summary>
    Private Function DownloadedMedia(ByVal name As String) As ctl_download_item
        ' ffmpeg makes 1 s of 64x48 video at 5 frames per second with an AAC tone.
        Process.Start("ffmpeg", String.Format("-v error -y -f lavfi -i testsrc=duration=1:size=64x48:rate=5 -f lavfi -i sine=duration=1 -shortest -c:v mpeg4 -c:a aac ""{0}""", Path.Combine(media, name))).WaitForExit()
        Return Add(name)
    End Function

    ''' <summary>
    ''' Selects the rows and opens the context menu's states, as a right click does.
    ''' </summary>
    Private Sub SelectOnly(ByVal ParamArray rows As ctl_download_item())
        ' The selection is cleared, the rows are selected, and then OnOpening is raised so the
        ' menu items' Enabled states are worked out for that selection. With no rows, nothing
        ' stays selected.
        tab.lvDownload.SelectedItems.Clear()
        For Each r As ctl_download_item In rows
            r.Selected = True
        Next
        GetType(ToolStripDropDown).GetMethod("OnOpening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.cmsDownload, {New System.ComponentModel.CancelEventArgs})
    End Sub

    Private Shared Sub Key(ByVal c As Control, ByVal keys As Keys)
        ' Key presses are raised through the protected OnKeyDown by reflection.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New KeyEventArgs(keys)})
    End Sub

    <Fact>
    Public Sub WithAutoStartOffAnAddedRowWaitsPausedUntilStarted()
        Dim autoStart As Boolean = Config.DownloadAutoStart
        Try
            Config.DownloadAutoStart = False
            File.WriteAllBytes(Path.Combine(media, "manual.mp4"), New Byte(199999) {})
            tab.Add2Download(GarvoVia.FromType.QUERY, "", address & "manual.mp4", False)
            Dim item As ctl_download_item = Row("manual.mp4")
            ' Pumps for about 1 s (50 × 20 ms). The row must still be Paused, with no file at its
            ' FullName.
            For i As Integer = 1 To 50
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
            Assert.Equal(DownloadStatus.Paused, item.Status)
            Assert.False(File.Exists(item.FullName))

            SelectOnly(item)
            tab.menuStart.PerformClick()
            PumpUntil(Function() item.Status = DownloadStatus.Complete)
            Assert.Equal(DownloadStatus.Complete, item.Status)
        Finally
            Config.DownloadAutoStart = autoStart
        End Try
    End Sub

    <Fact>
    Public Sub MenuItemsFollowTheStatesOfTheSelectedRowsAndPauseStartThem()
        Dim done As ctl_download_item = Downloaded("state.mp4", 20000)
        ' No free slot, so the next added row stays waiting.
        Config.DownloadMaxCount = 0
        Dim waiting As ctl_download_item = Add("later.mp4")

        SelectOnly(done)
        Assert.True(tab.btnPlay.Enabled)
        Assert.True(tab.menuPlay.Enabled AndAlso tab.menuConvert.Enabled AndAlso tab.menuITunes.Enabled AndAlso tab.menuFileInformation.Enabled AndAlso tab.menuRename.Enabled)
        Assert.False(tab.menuStart.Enabled OrElse tab.menuPause.Enabled)

        SelectOnly(waiting)
        Assert.False(tab.btnPlay.Enabled)
        Assert.True(tab.menuPause.Enabled AndAlso tab.menuRemove.Enabled AndAlso tab.menuShowlog.Enabled AndAlso tab.menuClear.Enabled)
        Assert.False(tab.menuStart.Enabled OrElse tab.menuPlay.Enabled OrElse tab.menuConvert.Enabled OrElse tab.menuFileInformation.Enabled)
        tab.menuPause.PerformClick()
        Assert.Equal(DownloadStatus.Paused, waiting.Status)

        SelectOnly(waiting, done)
        ' With a finished row and a paused row selected, Start is offered but Pause and Rename are
        ' not.
        Assert.True(tab.menuStart.Enabled)
        Assert.False(tab.menuPause.Enabled OrElse tab.menuRename.Enabled)
        tab.menuStart.PerformClick()
        ' The started row goes to Waitting because no slot is free, and the finished row keeps
        ' Complete.
        Assert.Equal(DownloadStatus.Waitting, waiting.Status)
        Assert.Equal(DownloadStatus.Complete, done.Status)
    End Sub

    <Fact>
    Public Sub RemoveAndClearKeepTheFilesWhileDeleteTakesThemFromDisk()
        Dim kept As ctl_download_item = Downloaded("kept.mp4", 20000)
        Dim gone As ctl_download_item = Downloaded("gone.mp4", 20000)
        Dim cleared As ctl_download_item = Downloaded("cleared.mp4", 20000)
        Config.DownloadMaxCount = 0
        Dim unfinished As ctl_download_item = Add("partial.mp4")
        ' A partial temp file is written for the unfinished row, so Shift+Delete can be shown to
        ' remove it.
        File.WriteAllBytes(unfinished.TempName, New Byte(999) {})

        SelectOnly(kept)
        ' Delete removes only the row, menuDelete also removes the file, and Shift+Delete removes
        ' the unfinished row and its temp file.
        Key(tab.lvDownload, Keys.Delete)
        SelectOnly(gone)
        tab.menuDelete.PerformClick()
        SelectOnly(unfinished)
        Key(tab.lvDownload, Keys.Shift Or Keys.Delete)
        Assert.DoesNotContain(kept, tab.lvDownload.Items.Cast(Of ctl_download_item))
        Assert.True(File.Exists(kept.FullName))
        Assert.DoesNotContain(gone, tab.lvDownload.Items.Cast(Of ctl_download_item))
        Assert.False(File.Exists(gone.FullName))
        Assert.Null(Row("partial.mp4"))
        Assert.False(File.Exists(unfinished.TempName))

        Dim waiting As ctl_download_item = Add("waiting.mp4")
        SelectOnly()
        ' Clear removes the finished row but keeps its file, and the unfinished row stays in the
        ' list.
        tab.menuClear.PerformClick()
        Assert.Null(Row("cleared.mp4"))
        Assert.True(File.Exists(cleared.FullName))
        Assert.Same(waiting, Row("waiting.mp4"))
        SelectOnly(waiting)
        ' The waiting row is removed so it does not stay in the shared list.
        tab.menuRemove.PerformClick()
    End Sub

    <Fact>
    Public Sub RenameInPlaceMovesTheFileAndAPausedDownloadResumesUnderItsNewName()
        Dim done As ctl_download_item = Downloaded("before.mp4", 20000)
        ' The rename box is the single TextBox among the list's parent's controls.
        Dim editbox As TextBox = tab.lvDownload.Parent.Controls.OfType(Of TextBox).Single
        SelectOnly(done)
        Key(tab.lvDownload, Keys.F2)
        Assert.True(editbox.Visible)
        ' The name is shown for editing without its extension.
        Assert.Equal("before", editbox.Text)
        editbox.Text = "after"
        Key(editbox, Keys.Enter)
        Assert.Equal("after", done.SubItems(1).Text)
        Assert.Equal(Path.Combine(output, "after.mp4"), done.FullName)
        Assert.True(File.Exists(done.FullName))
        Assert.False(File.Exists(Path.Combine(output, "before.mp4")))

        ' The first 100000 bytes of the paused download are zeros, so a resumed file shows them.
        Dim data(299999) As Byte
        ' A seed of 7 gives the same 300000 source bytes on every run.
        Call New Random(7).NextBytes(data)
        File.WriteAllBytes(Path.Combine(media, "part.mp4"), data)
        Config.DownloadMaxCount = 0
        Dim part As ctl_download_item = Add("part.mp4")
        ' 100000 zero bytes stand as the already-downloaded part. The final file's first 100000
        ' bytes must be zeros and the rest must equal the source from offset 100000, which shows
        ' the download resumed from the temp file's length rather than starting over.
        File.WriteAllBytes(part.TempName, New Byte(99999) {})
        SelectOnly(part)
        tab.menuPause.PerformClick()
        Key(tab.lvDownload, Keys.F2)
        editbox.Text = "part two"
        Key(editbox, Keys.Enter)
        ' The temp file is renamed with the row: the new name, then ".mp4.temp".
        Assert.Equal(Path.Combine(output, "part two.mp4.temp"), part.TempName)
        Assert.True(File.Exists(part.TempName))

        ' Slots are opened again so the resumed row can download.
        Config.DownloadMaxCount = 4
        SelectOnly(part)
        tab.menuStart.PerformClick()
        PumpUntil(Function() part.Status = DownloadStatus.Complete)
        Dim got As Byte() = File.ReadAllBytes(Path.Combine(output, "part two.mp4"))
        Assert.Equal(New Byte(99999) {}, got.Take(100000).ToArray)
        Assert.Equal(data.Skip(100000).ToArray, got.Skip(100000).ToArray)
    End Sub

    <Fact>
    Public Sub ConvertHandsOnlyTheFinishedFilesToTheConvertTab()
        Dim done As ctl_download_item = DownloadedMedia("convert me.mp4")
        Config.DownloadMaxCount = 0
        Dim waiting As ctl_download_item = Add("not yet.mp4")
        Dim handed As String() = Nothing
        ' The handler keeps the array the tab passes on, so the test can check it after the click.
        Dim h As Add2ConvertEventHandler = Sub(files) handed = files
        AddHandler tab.Add2Convert, h
        Try
            SelectOnly(done, waiting)
            tab.menuConvert.PerformClick()
        Finally
            RemoveHandler tab.Add2Convert, h
        End Try

        ' Of the two selected rows, only the finished file is handed on, and it shows up as a row
        ' on the convert tab.
        Assert.Equal({done.FullName}, handed)
        Assert.Contains(main.tabConvert.PanelConvertItems.Controls.Cast(Of ctl_convert_item), Function(i) i.InputFullName = done.FullName)
    End Sub

    <Fact>
    Public Sub FileInformationShowsTheDurationAndFormatOfTheFile()
        Dim done As ctl_download_item = DownloadedMedia("info.mp4")
        Dim text As String = Nothing
        Using t As New Timer With {.Interval = 100}
            ' The window is modal: it is read and closed from inside its own message loop.
            AddHandler t.Tick, Sub()
                                   ' Waits until the window is both open and visible before
                                   ' reading its text and closing it.
                                   Dim f As frmFileInfomation = Application.OpenForms.OfType(Of frmFileInfomation).FirstOrDefault
                                   If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                   t.Stop()
                                   text = f.RichTextBox1.Text
                                   f.Close()
                               End Sub
            t.Start()
            SelectOnly(done)
            tab.menuFileInformation.PerformClick()
        End Using

        ' The made clip is 1 s long, in an MPEG-4 container with AAC audio.
        Assert.Matches("Duration\s+: 1 s", text)
        Assert.Matches("Format\s+: MPEG-4", text)
        Assert.Matches("Format\s+: AAC", text)
    End Sub
End Class
