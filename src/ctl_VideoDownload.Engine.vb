Imports System.IO
Imports GarvoVia
Imports ZenvitorProgressBar

''' <summary>
''' Raised by the download and record tabs with the files to hand to the convert tab.
''' </summary>
Public Delegate Sub Add2ConvertEventHandler(ByVal fullName As String())

''' <summary>
''' The members of the download tab that frmMain and the other parts call and that none of them
''' defines: the mouse wheel, and the entry points of the download engine and of the search (the
''' stream recorder is in ctl_VideoDownload.Recorder.vb).
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

    ''' <summary>
    ''' Shape of the UI actions a worker thread hands to Do_Something through Invoke.
    ''' </summary>
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)

#Region "Mouse wheel"

    ''' <summary>
    ''' Scrolls the download list or the search results when p (a screen position) is over them.
    ''' </summary>
    Public Sub Mouse_Wheel(ByVal p As Point, ByVal delta As Integer)
        Try
            With Panel_ShowSearchResult
                If .Visible AndAlso .VerticalScroll.Visible AndAlso .Parent IsNot Nothing Then
                    If .Parent.RectangleToScreen(.Bounds).Contains(p) Then
                        ' One wheel notch of 120 moves the results 24 pixels. A positive delta
                        ' scrolls up.
                        .AutoScrollPosition = New Point(0, CInt(.VerticalScroll.Value - (delta / 5)))
                        Exit Sub
                    End If
                End If
            End With

            With lvDownload
                If .Visible AndAlso .Items.Count > 0 AndAlso .Parent IsNot Nothing Then
                    If .Parent.RectangleToScreen(.Bounds).Contains(p) Then
                        Dim top As ListViewItem = .TopItem
                        If top Is Nothing Then Exit Sub
                        ' One notch moves as many rows as the system's wheel setting (3 by
                        ' default).
                        Dim lines As Integer = SystemInformation.MouseWheelScrollLines
                        If lines <= 0 Then lines = 3
                        Dim index As Integer = top.Index - CInt(delta / 120 * lines)
                        index = Math.Max(0, Math.Min(.Items.Count - 1, index))
                        .TopItem = .Items(index)
                    End If
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Puts the search box back in its idle state: no search running, no loading sign.
    ''' </summary>
    Private Sub ChangeToExitSearchStatus()
        Try
            isSearching = False
            picLoading.Visible = False
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs, on the UI thread, an action a worker thread asks for through Invoke(DoSomething,
    ''' ...). "add_search_videos_into_panel" (Args: a SearchInfo) fills the search results with
    ''' one tile a video; a tile's "add to download" adds its video to the list.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Try
            Select Case ActionType
                Case "add_search_videos_into_panel"
                    Dim si As SearchInfo = CType(Args, SearchInfo)
                    With Panel_ShowSearchResult
                        .SuspendLayout()
                        For Each c As Control In .Controls.Cast(Of Control).ToArray
                            c.Dispose()
                        Next
                        If si IsNot Nothing AndAlso si.Entrys IsNot Nothing Then
                            For Each entry As SearchInfo.VideoEntry In si.Entrys
                                Dim tile As New SearchItem(entry)
                                AddHandler tile.AddToDownload, Sub(t As String, link As String) Add2Download(FromType.Web, t, link, False)
                                tile.ContextMenuStrip = cmsSearch
                                .Controls.Add(tile)
                            Next
                        End If
                        .ResumeLayout()
                    End With
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Download engine"

    ''' <summary>
    ''' Adds url to the download list (addFrom: typed or pasted, or the preview window;
    ''' isRecorded: caught by the stream recorder) and starts it when a download slot is free. An
    ''' empty or malformed url is refused with a message, a url already in the list with the
    ''' duplicate prompt (until its "don't show again" is ticked). The file is named after title,
    ''' else the url's file name, in Config.DownloadPath.
    ''' </summary>
    Public Sub Add2Download(ByVal addFrom As FromType, ByVal title As String, ByVal url As String, ByVal isRecorded As Boolean)
        Try
            url = url.Trim
            ' rtmp, mms and rtsp addresses (and rtmpdump command lines) are taken as they are, as
            ' ctl_download_item tells them; any other address without a scheme is read as http.
            Dim isStream As Boolean = url.StartsWith("rtmp") OrElse url.StartsWith("mms") OrElse url.StartsWith("rtsp")
            If url <> "" AndAlso Not isStream AndAlso Not url.Contains("://") Then
                url = "http://" & url
            End If
            Dim u As Uri = Nothing
            If url = "" OrElse (Not isStream AndAlso Not Uri.TryCreate(url, UriKind.Absolute, u)) Then
                Tools.MsgBox.Show(Lang.downloadURLNotSupport, MsgboxType.Information, False)
                Exit Sub
            End If

            ' A channel or playlist page opens its list (frmVideoChannel); the videos ticked there
            ' are added one by one.
            If u IsNot Nothing AndAlso Tools.regGet(u.AbsolutePath, "/(user|channel|playlist)(/|$)") <> "" Then
                Using f As New frmVideoChannel(url)
                    f.Owner = FindForm()
                    If f.ShowDialog() = DialogResult.OK AndAlso f.videoEntrys IsNot Nothing Then
                        For Each entry As KeyValuePair(Of String, String) In f.videoEntrys
                            Add2Download(addFrom, entry.Value, entry.Key, isRecorded)
                        Next
                    End If
                End Using
                Exit Sub
            End If

            If urlsMap.ContainsKey(url) Then
                If Not _dontShowDuplicateUrl Then
                    Tools.MsgBox.Show(Lang.commDuplicateDownload, MsgboxType.Information, True)
                    _dontShowDuplicateUrl = Tools.MsgBox.isChecked
                End If
                Exit Sub
            End If

            ' Pages of the sites with formats ask for the format first while that is wanted.
            Dim site As Integer = FormatSiteOf(url)
            If site >= 0 AndAlso Config.VideoFormatConfirm Then
                Using f As New frmDownloadFormat(CType(site, VideoFormatWebsites))
                    f.Owner = FindForm()
                    f.ShowDialog()
                End Using
            End If

            Dim ext As String = ".mp4"
            If u IsNot Nothing AndAlso Func.AV.AllSupportedWebsites(Func.AV.CheckVideoType(url)) = "HTTP" Then
                ext = Path.GetExtension(u.AbsolutePath).ToLower
            ElseIf url.StartsWith("rtmp") Then
                ext = ".flv"
            End If
            title = title.Trim
            If title = "" AndAlso u IsNot Nothing Then title = Path.GetFileNameWithoutExtension(Uri.UnescapeDataString(u.AbsolutePath))
            If title = "" Then title = Tools.GetAutoNameFromTime(False)
            ' The name must not clash with a file already downloaded or a row in the list.
            Dim name As String = title
            Dim n As Integer = 1
            While File.Exists(Path.Combine(Config.DownloadPath, name & ext)) OrElse lvDownload.Items.Cast(Of ctl_download_item).Any(Function(x) String.Equals(x.FullName, Path.Combine(Config.DownloadPath, name & ext), StringComparison.OrdinalIgnoreCase))
                n += 1
                name = String.Format("{0} ({1})", title, n)
            End While

            Dim item_video As New ctl_download_item(url, name, isRecorded)
            item_video.FullName = Path.Combine(Config.DownloadPath, name & ext)

            With lvDownload
                .Items.Add(item_video)
                Dim bar As New SmartProgressBar
                With bar
                    .ProgressBarBoderStyle = TProgressBarBorderStyle.pbbsNone
                    .ProgressBarBlockSpace = 0
                    .ProgressBarFillColor = Color.SandyBrown
                    .Font = New Font(Me.Font.FontFamily, 7)
                    .Height = 12
                End With
                .AddEmbeddedControl(bar, 3, item_video.Index, DockStyle.Top)
                item_video.ProgressBar = bar
                .EnsureVisible(item_video.Index)
            End With
            AddHandler item_video.onStatusChanged, AddressOf onItemDownloadStatusChanged
            urlsMap.Add(url, url)

            ' The tip tells where the format of these sites is chosen.
            If site >= 0 AndAlso Config.VideoFormatShowEnableTips AndAlso frmMain.formFloatTips Is Nothing Then
                frmMain.formFloatTips = New frmFloatTips
                With frmMain.formFloatTips
                    Dim p As Point = buttonSelectDownloadVideoFormatPoint
                    .StartPosition = FormStartPosition.Manual
                    .Left = p.X - .Width + 28
                    .Top = p.Y + 8
                    .Show(frmMain)
                End With
            End If

            ' With Config.DownloadAutoStart off the row waits paused until Start is chosen.
            item_video.Status = If(Config.DownloadAutoStart, DownloadStatus.Waitting, DownloadStatus.Paused)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The VideoFormatWebsites value of url's site, or -1 for a site without formats.
    ''' </summary>
    Private Function FormatSiteOf(ByVal url As String) As Integer
        Dim site As String = Func.AV.AllSupportedWebsites(Func.AV.CheckVideoType(url))
        Return Array.IndexOf(New String() {"youtube.com", "dailymotion.com", "vimeo.com", "youku.com", "vevo.com"}, site)
    End Function

    ''' <summary>
    ''' Starts waiting rows, top first, while fewer than Config.DownloadMaxCount run, and keeps
    ''' Download_Task_Count and isDownloading.
    ''' </summary>
    Private Sub StartWaitingDownloads()
        Dim running As Integer = 0
        For Each x As ctl_download_item In lvDownload.Items
            If x.Status = DownloadStatus.Requesting OrElse x.Status = DownloadStatus.Downloading Then running += 1
        Next
        For Each x As ctl_download_item In lvDownload.Items
            If running >= Config.DownloadMaxCount Then Exit For
            If x.Status = DownloadStatus.Waitting Then
                running += 1
                x.StartDownload()
            End If
        Next
        Download_Task_Count = 0
        For Each x As ctl_download_item In lvDownload.Items
            If x.Status = DownloadStatus.Requesting OrElse x.Status = DownloadStatus.Downloading Then Download_Task_Count += 1
        Next
        isDownloading = Download_Task_Count > 0
    End Sub

    ''' <summary>
    ''' Follows a row's status (the download queue: start the next waiting row, keep
    ''' Download_Task_Count and isDownloading).
    ''' </summary>
    Private Sub onItemDownloadStatusChanged(ByVal sender As ctl_download_item, ByVal status As DownloadStatus)
        Try
            If status = DownloadStatus.Requesting Then Exit Sub
            StartWaitingDownloads()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

End Class
