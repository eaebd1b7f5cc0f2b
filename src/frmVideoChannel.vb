Public Class frmVideoChannel
    ''' <summary>
    ''' The address given to the constructor; it is shown in the link label, its host picks the site
    ''' type, it is passed to every fetch, and it is opened in the browser on click.
    ''' </summary>
    Private _url As String = ""
    ''' <summary>
    ''' Zero until a result arrives: it is then taken once from the first non-empty result, or set
    ''' on each Vevo progress callback. While it is zero, the status text leaves out the "of N"
    ''' part.
    ''' </summary>
    Private _totalItems As Integer = 0
    ''' <summary>
    ''' A 1-based YouTube page counter, incremented after each page's items are added; the status
    ''' text turns it into a range of 50 ids.
    ''' </summary>
    Private _currentPage As Integer = 1
    ''' <summary>
    ''' Only the Vevo progress callback sets this, so only Vevo status text shows a real position.
    ''' </summary>
    Private _currentIndex As Integer = 1
    ''' <summary>
    ''' Empty until the first result or Vevo callback supplies a name. For Safari, Lynda and RAI it
    ''' is overwritten by the feed title on each result, and it becomes "Sorry" when the run ends
    ''' with nothing collected.
    ''' </summary>
    Private _channelTitle As String = ""

    ''' <summary>
    ''' True only while the worker is inside a fetch; it lets stopGetting, the status text and
    ''' FormClosing tell a pending cancel from a finished run.
    ''' </summary>
    Private _isGetting As Boolean = False
    ''' <summary>
    ''' Once set it is never reset, so a stopped form cannot fetch again; _startGetting checks it
    ''' before each page.
    ''' </summary>
    Private _stopped As Boolean = False
    ''' <summary>
    ''' Set by FormClosing so that the final status update after the worker finishes closes the
    ''' form.
    ''' </summary>
    Private _closing As Boolean = False
    ''' <summary>
    ''' Nothing until Download is clicked with at least one checked item; it then maps each video
    ''' URL to its title.
    ''' </summary>
    Private _videoEntrys As Dictionary(Of String, String) = Nothing
    Public ReadOnly Property videoEntrys() As Dictionary(Of String, String)
        Get
            Return _videoEntrys
        End Get
    End Property

    ''' <summary>
    ''' YouTube is the default, so a host that matches none of the checks below is fetched as a
    ''' YouTube channel.
    ''' </summary>
    Private Property _siteType As ctl_channel_item.WebsiteType = ctl_channel_item.WebsiteType.YouTube
    Private _titlePrefix As String = ""

    ''' <summary>
    ''' New Uri throws unless the URL parses as an absolute address. The host checks are independent
    ''' Ifs, so if a host matches more than one, the last matching check sets the site type and
    ''' captions.
    ''' </summary>
    Public Sub New(ByVal url As String)
        Dim WebAddr As Uri
        ' The worker thread uses this delegate through Invoke to run UI actions, such as the error
        ' box, on the form's thread.
        Me.DoSomething = New delegateDoSomething(AddressOf Do_Something)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = My.Resources.logo

        ' Add any initialization after the InitializeComponent() call.
        _url = url
        Me.llChanelUrl.Text = _url

        ' This runs before the site type is chosen, so it takes the default YouTube branch: page 1
        ' gives "fetching video ids from 1 to 51".
        showGettingStatus()
        lv.Columns(0).Text = "Title"
        lv.Columns(1).Text = "Duration"
        WebAddr = New System.Uri(_url)

        If WebAddr.Host.ToLower.Contains("youtube.com") Then
            _siteType = ctl_channel_item.WebsiteType.YouTube
            _titlePrefix = "YouTube Channel"
            lv.Columns(2).Text = "Rating"
            lv.Columns(3).Text = "Published"
        End If

        If WebAddr.Host.ToLower.Contains("vevo.com") Then
            _siteType = ctl_channel_item.WebsiteType.VEVO
            _titlePrefix = "Vevo Playlist"
            lv.Columns(2).Text = "Artist"
            lv.Columns(3).Text = "Genres"
            ' The search layer raises this shared event during a Vevo fetch to report the title
            ' and progress counts.
            AddHandler GarvoVia.VideoSearch.onVevoPlaylistGetting, AddressOf onVevoPlaylistGetting
        End If

        If WebAddr.Host.ToLower.Contains("safaribooksonline.com") Then
            _siteType = ctl_channel_item.WebsiteType.SafariBooksOnline
            _titlePrefix = "Safari Books Online Lessons"
            lv.Columns(2).Text = "Lesson"
            lv.Columns(3).Text = "Resolution"
        End If

        If WebAddr.Host.ToLower.Contains("lynda.com") Then
            _siteType = ctl_channel_item.WebsiteType.Lynda
            _titlePrefix = "Lynda Video Course"
            lv.Columns(2).Text = "File size"
            lv.Columns(3).Text = "Date released"
        End If

        If WebAddr.Host.ToLower.Contains("rai.tv") Then
            _siteType = ctl_channel_item.WebsiteType.RAITV
            _titlePrefix = "Rai TV"
            lv.Columns(2).Text = "Date released"
            lv.Columns(3).Text = "Author"
        End If

        Me.Text = _titlePrefix
        Me.Commform1.Title = Me.Text
        Me.btnCancel.Title = Lang.btnClose
        Me.btnDownload.Title = Lang.btnAddToDownload
        Me.cbCheckAll.Text = Lang.menuSelectAll
        Me.llCancel.Text = Lang.btnCancel

        Lang.Align2Right(CommMain1, btnCancel, btnDownload, Nothing, Nothing, Nothing)
        ' The link label is stretched to end 10 pixels before the Download button after the
        ' buttons are right-aligned.
        Me.llChanelUrl.Width = btnDownload.Left - Me.llChanelUrl.Left - 10
    End Sub

    Private Sub showSelectedVideosCount()
        Try
            ' A count of 0 or 1 uses the singular word "video"; only counts above 1 use the
            ' plural.
            If lv.CheckedItems.Count > 1 Then
                lblSelectedCount.Text = String.Format("Selected {0} videos", lv.CheckedItems.Count)
            Else
                lblSelectedCount.Text = String.Format("Selected {0} video", lv.CheckedItems.Count)
            End If

            Lang.Align2Right(lv, lblSelectedCount, Nothing, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' The status text has three states: a cancel waiting for the current fetch, the final summary
    ''' once stopped, and progress while fetching.
    ''' </summary>
    Private Sub showGettingStatus()
        Try
            If _stopped Then
                If _isGetting Then
                    lblStatus.Text = "Canceling, please wait..."
                Else
                    ' An empty run with no title ends as "Sorry - collected 0 videos".
                    If lv.Items.Count = 0 AndAlso _channelTitle = "" Then
                        _channelTitle = "Sorry"
                    End If
                    lblStatus.Text = String.Format("{0} - collected {1} videos", _channelTitle, lv.Items.Count)
                    lblStatus.Height = 55

                    If _closing Then
                        ' Close is posted with BeginInvoke so it runs later on the form's thread;
                        ' FormClosing then sees _isGetting False and lets the close proceed.
                        Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
                    End If
                End If
            Else
                If _siteType = ctl_channel_item.WebsiteType.YouTube Then
                    ' YouTube pages hold 50 ids: page 3 gives fromIndex 101 and endIndex 151.
                    Dim fromIndex = (_currentPage - 1) * 50 + 1
                    Dim endIndex = fromIndex + 50
                    If _totalItems = 0 Then
                        lblStatus.Text = String.Format("Getting info... (fetching video ids from {0} to {1})", fromIndex, endIndex)
                    Else
                        lblStatus.Text = String.Format("Getting info... (fetching video ids from {0} to {1} of {2})", fromIndex, endIndex, _totalItems)
                    End If
                Else
                    ' Safari, Lynda and RAI make a single fetch before _totalItems is set, so only
                    ' Vevo callbacks reach the "of N" text here.
                    If _totalItems = 0 Then
                        lblStatus.Text = "Getting info..."
                    Else
                        lblStatus.Text = String.Format("Getting info... (fetching video info {0} of {1})", _currentIndex, _totalItems)
                    End If
                End If
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub showWindowTitle()
        ' Until a title is known, the window keeps the bare site prefix set in the constructor.
        If _channelTitle <> "" Then
            Me.Text = String.Format("{0} ({1})", _titlePrefix, _channelTitle)
            Commform1.Title = Me.Text
        End If
    End Sub

    ''' <summary>
    ''' The user's cancel and the worker's own end of run both call this. With a fetch running, it
    ''' only disables the cancel link, and the worker calls it again later with _isGetting False,
    ''' which hides the progress bar and cancel link.
    ''' </summary>
    Private Sub stopGetting()
        Try
            _stopped = True
            If _isGetting Then
                llCancel.Enabled = False
                If _siteType = ctl_channel_item.WebsiteType.VEVO Then
                    ' Only Vevo has a stop call. Other fetches run to completion, and the _stopped
                    ' check at the next _startGetting call ends the run.
                    GarvoVia.VideoSearch.getVevoPlaylistVideosStop()
                End If
            Else
                pb.Visible = False
                llCancel.Visible = False
            End If
            showGettingStatus()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub startGetting()
        ' The fetch runs on a new thread so the form stays responsive; the empty token asks
        ' YouTube for the first page.
        Dim thread As New Threading.Thread(Sub() _startGetting(""))
        thread.Start()
    End Sub

    ''' <summary>
    ''' Each call fetches one result and adds its items to the list. For YouTube it then calls
    ''' itself with the next page token, adding one stack frame per page, until the token is empty
    ''' or the run is stopped.
    ''' </summary>
    Private Sub _startGetting(Optional ByVal nextPageToken As String = "")
        Try
            If Not _stopped Then
                _isGetting = True
                showGettingStatus()
                Dim ret As GarvoVia.SearchInfo = Nothing
                Select Case _siteType
                    Case ctl_channel_item.WebsiteType.YouTube
                        ret = GarvoVia.VideoSearch.getYouTubeChannelVideos(_url, nextPageToken)
                        Exit Select
                    Case ctl_channel_item.WebsiteType.VEVO
                        ret = GarvoVia.VideoSearch.getVevoPlaylistVideos(_url)
                        Exit Select
                    Case ctl_channel_item.WebsiteType.SafariBooksOnline
                        ret = GarvoVia.VideoSearch.getSafariBooksOnlinePlaylistVideos(_url)
                        Exit Select
                    Case ctl_channel_item.WebsiteType.Lynda
                        ret = GarvoVia.VideoSearch.getLyndaOnlinePlaylistVideos(_url)
                        Exit Select
                    Case ctl_channel_item.WebsiteType.RAITV
                        ret = GarvoVia.VideoSearch.getRaiTVPlaylistVideos(_url)
                        Exit Select
                End Select

                ' A null result, a null entry array or an empty entry array all go to the
                ' end-of-run branch below.
                If Not ret Is Nothing AndAlso Not ret.Entrys Is Nothing AndAlso ret.Entrys.Length > 0 Then
                    If _totalItems = 0 Then
                        _totalItems = ret.TotalResults
                    End If

                    If _channelTitle = "" Then
                        _channelTitle = ret.AuthorName
                    End If

                    ' These three sites prefer the feed title over the author name.
                    If _siteType = ctl_channel_item.WebsiteType.SafariBooksOnline OrElse _
                        _siteType = ctl_channel_item.WebsiteType.Lynda OrElse _
                        _siteType = ctl_channel_item.WebsiteType.RAITV Then
                        _channelTitle = ret.FeedTitle
                    End If

                    showWindowTitle()

                    Dim items As ctl_channel_item() = Nothing
                    Dim index As Integer = 0
                    ' Entries with an empty Link are dropped. The array grows by one slot per kept
                    ' entry and stays Nothing if every entry is dropped.
                    For Each entry As GarvoVia.SearchInfo.VideoEntry In ret.Entrys
                        If entry.Link <> "" Then
                            ReDim Preserve items(index)
                            items(index) = New ctl_channel_item(entry, _siteType)
                            index += 1
                        End If
                    Next

                    If Not items Is Nothing Then
                        ' Invoke adds the items on the form's thread and blocks the worker until
                        ' they are in the list.
                        Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub()
                                                                            lv.BeginUpdate()
                                                                            lv.Items.AddRange(items)
                                                                            lv.EndUpdate()
                                                                        End Sub))
                    End If

                    showSelectedVideosCount()

                    _currentPage += 1
                    ' _isGetting is cleared first so that stopGetting treats the run as finished;
                    ' a recursive call sets it again.
                    _isGetting = False
                    If _siteType = ctl_channel_item.WebsiteType.YouTube Then
                        If Not String.IsNullOrEmpty(ret.nextPageToken) Then
                            ' The recursive call checks _stopped first, so a cancel made during
                            ' this page ends the run here.
                            _startGetting(ret.nextPageToken)
                        Else
                            stopGetting()
                        End If
                    Else
                        stopGetting()
                    End If
                Else
                    _isGetting = False
                    stopGetting()

                    ' The error box appears only for a non-blank message; an empty result with no
                    ' message ends silently.
                    If Not ret Is Nothing AndAlso Not ret.ErrorMessage Is Nothing AndAlso ret.ErrorMessage.Trim <> "" Then
                        Me.Invoke(Me.DoSomething, "show_error_message_box", ret.ErrorMessage)
                    End If
                End If
            Else
                stopGetting()
            End If
        Catch ex As Exception
            ' An exception ends the run the same way as an empty result, but the error is only
            ' logged.
            _isGetting = False
            stopGetting()
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub onVevoPlaylistGetting(ByVal title As String, ByVal totalCount As Integer, ByVal currentIndex As Integer)
        ' The first title received is kept; the counts are overwritten on every callback.
        If _channelTitle = "" Then
            _channelTitle = title
        End If
        _totalItems = totalCount
        _currentIndex = currentIndex
        showWindowTitle()
        showGettingStatus()
    End Sub

    Private Sub windowFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' A close during a fetch is cancelled and retried later. _closing is set before the
            ' check, so a fetch that ends meanwhile still closes the form; while the fetch runs,
            ' the status update from stopGetting shows "Canceling" and does not close. Close
            ' happens when the worker reaches stopGetting again with _isGetting False.
            _closing = True
            If _isGetting Then
                btnCancel.Enabled = False
                stopGetting()
                e.Cancel = True
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub window_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The counter reads "Selected 0 video" before the fetch starts.
        showSelectedVideosCount()
        Me.startGetting()
    End Sub

    Private Sub btnCancel_MyClick(sender As System.Object, e As System.EventArgs) Handles btnCancel.MyClick
        ' Setting DialogResult closes the dialog through FormClosing, which cancels the close
        ' while a fetch runs.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cbCheckAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbCheckAll.CheckedChanged
        Try
            If lv.Items.Count > 0 Then
                lv.BeginUpdate()
                ' Each change raises ItemChecked, which also updates the Download button and the
                ' count.
                For Each item As ctl_channel_item In lv.Items
                    item.Checked = cbCheckAll.Checked
                Next
                lv.EndUpdate()
            End If

            showSelectedVideosCount()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llCancel_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCancel.LinkClicked
        stopGetting()
    End Sub

    Private Sub llChanelUrl_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llChanelUrl.LinkClicked
        Tools.OpenWebsite(_url)
    End Sub

    Private Sub btnDownload_MyClick(sender As System.Object, e As System.EventArgs) Handles btnDownload.MyClick
        Try
            If lv.CheckedItems.Count > 0 Then
                ' A new dictionary is built for each click. Duplicate URLs keep the first title,
                ' and with nothing checked the dialog still returns OK while videoEntrys keeps its
                ' prior value.
                _videoEntrys = New Dictionary(Of String, String)
                Dim count As Integer = lv.CheckedItems.Count
                Dim item As ctl_channel_item
                For i As Integer = 0 To count - 1
                    item = lv.CheckedItems(i)
                    If Not _videoEntrys.ContainsKey(item.videoUrl) Then
                        _videoEntrys.Add(item.videoUrl, item.videoTitle)
                    End If
                Next
            End If
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub lv_ItemChecked(sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles lv.ItemChecked
        ' Download stays enabled only while at least one item is checked.
        Me.btnDownload.Enabled = (Me.lv.CheckedItems.Count > 0)
        showSelectedVideosCount()
    End Sub


    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)
    Private DoSomething As delegateDoSomething

    ''' <summary>
    ''' Only "show_error_message_box" is handled; any other action name does nothing.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Select Case ActionType
            Case "show_error_message_box"
                Tools.MsgBox.Show(Args.ToString, MsgboxType.Critical, False)
        End Select
    End Sub

    Private Sub cms_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cms.Opening
        ' Copy URL is available only when the list has a selection.
        Me.CopyURLToolStripMenuItem.Enabled = (Me.lv.SelectedItems.Count > 0)
    End Sub

    Private Sub CopyURLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyURLToolStripMenuItem.Click
        Try
            Dim sb As New System.Text.StringBuilder
            Dim item As ctl_channel_item
            For Each item In Me.lv.SelectedItems
                ' Each URL is followed by CRLF, so the clipboard text ends with a line break.
                sb.Append(item.videoUrl + vbCrLf)
            Next

            My.Computer.Clipboard.SetText(sb.ToString())
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            Tools.MsgBox.Show(ex.Message, MsgboxType.Critical, False)
        End Try
    End Sub

    Private Sub lv_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lv.DoubleClick
        Try
            If lv.SelectedItems.Count > 0 Then
                ' Only the first selected item is opened, and any failure is ignored.
                Dim item As ctl_channel_item = lv.SelectedItems(0)
                Tools.OpenWebsite(item.videoUrl)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
