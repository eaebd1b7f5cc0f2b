Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' Options' "start to download when a new task is added", through the download tab as the main
''' window holds it, against the local video site on a free 127.0.0.1 port.
''' </summary>
<Collection("Program")>
Public Class DownloadAutoStartTests
    Implements IDisposable

    Private ReadOnly media As String = Path.Combine(Path.GetTempPath(), "autostart-media-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly output As String = Path.Combine(Path.GetTempPath(), "autostart-out-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly saved As Object()
    Private ReadOnly site As VideoSite.Site
    Private ReadOnly address As String
    Private ReadOnly tab As ctl_VideoDownload

    Public Sub New()
        ProgramFolder.Prepare()
        Directory.CreateDirectory(media)
        Directory.CreateDirectory(output)
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        site = New VideoSite.Site(port, media)
        address = String.Format("http://127.0.0.1:{0}/", port)
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        tab = main.tabDownload
        saved = {Config.DownloadPath, Config.DownloadAutoStart, Config.DownloadMaxCount}
        Config.DownloadPath = output
        Config.DownloadMaxCount = 4
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        site.Stop()
        Directory.Delete(media, True)
        Directory.Delete(output, True)
        Config.DownloadPath = CStr(saved(0))
        Config.DownloadAutoStart = CBool(saved(1))
        Config.DownloadMaxCount = CInt(saved(2))
    End Sub

    Private Shared Sub Pump(ByVal done As Func(Of Boolean), ByVal seconds As Integer)
        Dim until As Date = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub WithAutoStartOffAnAddedUrlWaitsPausedUntilStarted()
        Dim data(199999) As Byte
        Call New Random(3).NextBytes(data)
        File.WriteAllBytes(Path.Combine(media, "later.mp4"), data)
        Config.DownloadAutoStart = False
        tab.txtUrl.Text = address & "later.mp4"
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.btnAddToDownload, {EventArgs.Empty})
        Dim item As ctl_download_item = tab.lvDownload.Items.Cast(Of ctl_download_item).Last(Function(x) x.URL = address & "later.mp4")
        Pump(Function() False, 1)
        Assert.Equal(DownloadStatus.Paused, item.Status)
        Assert.False(File.Exists(item.FullName))

        tab.lvDownload.SelectedItems.Clear()
        item.Selected = True
        GetType(Windows.Forms.ToolStripDropDown).GetMethod("OnOpening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.cmsDownload, {New System.ComponentModel.CancelEventArgs})
        tab.menuStart.PerformClick()
        Pump(Function() item.Status = DownloadStatus.Complete, 20)
        Assert.Equal(data, File.ReadAllBytes(item.FullName))
    End Sub

End Class
