Imports System.Threading
Imports GarvoVia

''' <summary>
''' The search pane of the download tab: the keyword search, its length filter, the recommended
''' channels and the collapse button. Lists are fetched on a worker thread and shown as
''' SearchItem tiles through Do_Something("add_search_videos_into_panel", ...).
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

    ''' <summary>
    ''' Counts the searches started or stopped; a worker whose number is no longer current drops
    ''' its result, so a stopped search shows nothing.
    ''' </summary>
    Private searchNumber As Integer = 0

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Try
            ' A second click while a search runs stops it.
            If isSearching Then
                StopSearch()
            Else
                StartSearch(True)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub txtKeywords_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKeywords.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                StartSearch(True)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub txtKeywords_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtKeywords.MouseDown
        Try
            If txtKeywords.Text = Lang.downloadEnterKeywords Then txtKeywords.Text = ""
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ctlSearchDuration_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctlSearchDuration.SelectedIndexChanged
        Try
            If isInit Then Exit Sub
            Config.SearchDuration = ctlSearchDuration.VideoDuration
            ' Searches again with the new length when there are keywords; no message otherwise.
            StartSearch(False)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnCollapseExpandSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCollapseExpandSearch.Click
        Try
            sc.Panel2Collapsed = Not sc.Panel2Collapsed
            If sc.Panel2Collapsed Then
                btnCollapseExpandSearch.Image = My.Resources.collapse
            Else
                btnCollapseExpandSearch.Image = My.Resources.expand
            End If
            Config.SearchShowPanel = Not sc.Panel2Collapsed
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The combo is filtered (adult titles), so the channel is looked up by its title. Its url is
    ''' taken relative to the video site (GarvoVia.SiteAddress).
    ''' </summary>
    Private Sub cmbRecommendVideoChannel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRecommendVideoChannel.SelectedIndexChanged
        Try
            If isInit OrElse VideoChannels.Channels Is Nothing Then Exit Sub
            Dim title As String = CStr(cmbRecommendVideoChannel.SelectedItem)
            Dim ch As VideoChannels.clsChannels = VideoChannels.Channels.FirstOrDefault(Function(x) x.title = title)
            If ch Is Nothing Then Exit Sub
            Dim url As String = New Uri(New Uri(GarvoVia.GarvoVia.SiteAddress), ch.url).AbsoluteUri
            RunSearch(Function() VideoSearch.getYouTubeChannelVideos(url, ""))
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Searches for the keywords with the chosen length. With no keywords (or the placeholder)
    ''' the search is refused, with the placeholder's text as message when askKeywords is set.
    ''' </summary>
    Private Sub StartSearch(ByVal askKeywords As Boolean)
        Dim keywords As String = txtKeywords.Text.Trim
        If keywords = "" OrElse keywords = Lang.downloadEnterKeywords Then
            If askKeywords Then
                Tools.MsgBox.Show(Lang.downloadEnterKeywords, MsgboxType.Information, False)
                txtKeywords.Focus()
            End If
            Exit Sub
        End If
        Dim duration As SearchVideoDuration = ctlSearchDuration.VideoDuration
        RunSearch(Function() VideoSearch.Search(keywords, duration))
    End Sub

    ''' <summary>
    ''' The search tile the menu opened on (the tile or one of its parts).
    ''' </summary>
    Private Function MenuSearchItem() As SearchItem
        Dim c As Control = cmsSearch.SourceControl
        While c IsNot Nothing AndAlso Not TypeOf c Is SearchItem
            c = c.Parent
        End While
        Return CType(c, SearchItem)
    End Function

    Private Sub AddToDownloadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToDownloadToolStripMenuItem.Click
        Try
            Dim tile As SearchItem = MenuSearchItem()
            If tile IsNot Nothing Then Add2Download(FromType.Web, tile.Title, tile.URL, False)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub PreviewToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewToolStripMenuItem1.Click
        Try
            Dim tile As SearchItem = MenuSearchItem()
            If tile IsNot Nothing Then tile.PictureBox_Click(tile, e)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub StopSearch()
        Interlocked.Increment(searchNumber)
        ChangeToExitSearchStatus()
    End Sub

    ''' <summary>
    ''' Runs getList on a worker thread and shows its videos; a running search is replaced.
    ''' </summary>
    Private Sub RunSearch(ByVal getList As Func(Of SearchInfo))
        Dim number As Integer = Interlocked.Increment(searchNumber)
        isSearching = True
        picLoading.Visible = True
        Dim th As New Thread(Sub()
                                 Dim si As SearchInfo = Nothing
                                 Try
                                     si = getList()
                                 Catch ex As Exception
                                     Tools.log(ex.ToString, True)
                                 End Try
                                 Try
                                     If number = searchNumber AndAlso Not Me.IsDisposed Then
                                         Me.BeginInvoke(New MethodInvoker(Sub() ShowSearchResult(number, si)))
                                     End If
                                 Catch ex As Exception
                                     Tools.log(ex.ToString, True)
                                 End Try
                             End Sub)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub ShowSearchResult(ByVal number As Integer, ByVal si As SearchInfo)
        Try
            If number <> searchNumber Then Exit Sub
            ChangeToExitSearchStatus()
            If si Is Nothing Then Exit Sub
            If si.ErrorMessage <> "" Then
                Tools.MsgBox.Show(si.ErrorMessage, MsgboxType.Critical, False)
                Exit Sub
            End If
            Do_Something("add_search_videos_into_panel", si)
            If si.Entrys Is Nothing OrElse si.Entrys.Length = 0 Then
                Tools.MsgBox.Show(Lang.searchNoResult, MsgboxType.Information, False)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

End Class
