' Previews one search result in an embedded browser and lists its related videos beside it. On
' load the form shows a placeholder page, then a worker thread fetches the related-video source
' through a shared URL cache. It passes the result back to the UI thread with Invoke on a delegate
' that dispatches by action name. The dispatcher fills a player page template with list items and
' the site's player markup, writes it to a temp file and navigates there. Page script can call
' ShowCurrentVideoID through ObjectForScripting, and the download button sends the id and title it
' records.
Imports GarvoVia
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Threading

''' <summary>
''' COM visibility lets the form act as the browser's ObjectForScripting, so script in the loaded
''' page can reach its public members.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(True)> _
<PermissionSet(SecurityAction.Demand, Name:="FullTrust")> _
Public Class frmVideoPreview
#Region "DllImport DLL"
    ''' <summary>
    ''' System-command message id, sent with SendMessage by the resize handler.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' Releasing mouse capture first lets the system command sent next take over the drag.
    ''' </summary>
    <DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    End Function
#End Region

    ''' <summary>
    ''' Signature of Do_Something, so worker-thread code can run it on the UI thread through Invoke.
    ''' </summary>
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)
    ''' <summary>
    ''' Sets button titles, then right-aligns the two buttons. The download button is placed from
    ''' the close button's new Left, so the order matters: with Width 900, close width 80 and
    ''' download width 120, close.Left is 810 and download.Left is 680.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Try
            Me.btnClose.Title = Lang.btnClose
            Me.btnDownloadThisVideo.Title = Lang.btnAddToDownload
            Me.btnClose.Left = Me.Width - Me.btnClose.Width - 10
            Me.btnDownloadThisVideo.Left = Me.btnClose.Left - Me.btnDownloadThisVideo.Width - 10
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Looks the URL up by scanning the shared hashtable. It refetches with a GET when the cached
    ''' text is empty or starts with "Exception:" or "Error:", then stores whatever came back,
    ''' failures included. A failed entry is therefore fetched again on the next call.
    ''' </summary>
    Private Function GetHtmlFromCache(ByVal url As String) As String
        Dim result As String = ""
        For Each one As DictionaryEntry In Func.CacheUrlHtmlHashtable
            If one.Key = url Then
                result = CType(one.Value, String)
                Exit For
            End If
        Next

        If result = "" Or result.StartsWith("Exception:") Or result.StartsWith("Error:") Then
            result = EasyHttp.Send(url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
        End If

        If Func.CacheUrlHtmlHashtable.ContainsKey(url) = False Then
            Func.CacheUrlHtmlHashtable.Add(url, result)
        Else
            Func.CacheUrlHtmlHashtable(url) = result
        End If
        Return result
    End Function

    ''' <summary>
    ''' Hands a mouse-down on the resize control to Windows as a system command, so the OS performs
    ''' the window resize.
    ''' </summary>
    Private Sub btnResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ReleaseCapture()
        SendMessage(Me.Handle, WM_SYSCOMMAND, &HF008, 0)
    End Sub

    ''' <summary>
    ''' Must be set before the form loads; LoadHTML does nothing when it is Nothing.
    ''' </summary>
    Public Property CurrentYouTubeEntry As GarvoVia.SearchInfo.VideoEntry
    ''' <summary>
    ''' Start as the entry's id and title, then follow whatever ShowCurrentVideoID reports from the
    ''' page.
    ''' </summary>
    Public Property CurrentPlayVideoID As String = ""
    Public Property CurrentPlayVideoTitle As String = ""

    Private DoSomething As New delegateDoSomething(AddressOf Do_Something)

    ''' <summary>
    ''' Runs on the UI thread via Invoke. The loading-window actions do nothing, and an unknown
    ''' action falls through silently.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Try
            Select Case (ActionType)
                Case "show_error_message"
                    Dim eMsg As String = Args.ToString
                    ' The error text is HTML-encoded into the error template's {error} slot, then
                    ' also shown in a message box.
                    Dim html As String = Tools.GetStringFromStream(Tools.GetResource("preview_error.txt")).Replace("{error}", System.Net.WebUtility.HtmlEncode(eMsg))
                    Me.wb.DocumentStream = Tools.GetStreamFromString(html)

                    Tools.MsgBox.Show(eMsg, MsgboxType.Critical, False)
                Case "show_loading_window"

                Case "close_loading_window"

                Case "load_html"
                    Dim HtmlSource As String = Args.ToString
                    Dim HtmlFilePath As String = ""
                    Dim InitVideoObject As String = ""
                    Dim xmlDoc As New System.Xml.XmlDocument
                    ' The embedded XML has a root element with one child per site, holding player
                    ' markup with {width}, {height} and {video_id} placeholders.
                    xmlDoc.Load(Tools.GetResource("swfObject.xml"))

                    Dim xmlNode As XmlNode = xmlDoc.SelectSingleNode("/Zenvitor")
                    Dim VideoItemsHtmlBuilder As New StringBuilder
                    ' Only the two listed sites get player markup and list items. For any other
                    ' site both stay empty.
                    Select Case (Me.CurrentYouTubeEntry.Website)
                        Case SearchInfo.SearchFrom.YouTube
                            InitVideoObject = xmlNode("youtube").InnerText.Trim
                            ' A parse that yields nothing, or no entries, leaves the list empty
                            ' rather than failing.
                            Dim yInfo As SearchInfo = VideoSearch.ParseYouTubeDataJson(HtmlSource)
                            If yInfo Is Nothing = False AndAlso yInfo.Entrys Is Nothing = False Then
                                For Each one In yInfo.Entrys
                                    Dim extra As String = ""
                                    If Not one.Statistics Is Nothing AndAlso one.Statistics.viewCount <> "" Then
                                        extra = " views: " & one.Statistics.viewCount
                                    End If
                                    ' Every field is HTML-encoded. The vid attribute carries the
                                    ' id for the page script, and the duration appears both in the
                                    ' div and in the image tooltip.
                                    VideoItemsHtmlBuilder.Append(String.Format("<li><a href=""javascript:void(0);"" vid=""{0}"" title=""{2}""><img src=""{1}"" title=""{3} | {2}""/></a><div class=""duration"">{3}{4}</div></li>", System.Net.WebUtility.HtmlEncode(one.VideoID), System.Net.WebUtility.HtmlEncode(one.ImageURL), System.Net.WebUtility.HtmlEncode(one.Title), System.Net.WebUtility.HtmlEncode(one.Duration), System.Net.WebUtility.HtmlEncode(extra)))
                                Next
                            End If
                        Case SearchInfo.SearchFrom.RedTube
                            InitVideoObject = xmlNode("redtube").InnerText.Trim

                            ' This site is scraped from HTML instead: each block runs from a
                            ' thumbnail div to the next closing li tag.
                            Dim videos As ArrayList = Tools.regGetAll(HtmlSource, "<div class=""videoThumbLink"">[\s\S]+?</li>")

                            For Each one As String In videos
                                Dim j_img As String = Tools.getUrl(Tools.regGet(one, "\ssrc=""http://.*?.jpg""")).Trim
                                Dim j_h3 As String = Tools.regGet(one, "<a\s+title=.*?</a>")
                                Dim j_title As String = Tools.regGet(j_h3, "title="".*?""").Replace("title=", "").Replace("""", "").Trim
                                ' The id is a quoted "/digits" run of 5 to 10 digits inside the
                                ' title anchor, reduced to its digits; "/1234567" yields 1234567.
                                Dim j_vid As String = Tools.regGet(Tools.regGet(j_h3, """/\d{5,10}"""), "\d{5,10}")
                                Dim j_Duration As String = Tools.regGet(one, "\d+:[\d\:]+")
                                ' The rating is the sum of the digit in each star_N.gif match.
                                ' star_4.gif plus star_1.gif gives " rating: 5", and a zero sum
                                ' adds no text.
                                Dim j_arrStar As ArrayList = Tools.regGetAll(one, "star_\d.gif")
                                Dim j_star As String = ""
                                Dim j_intStar As Integer = 0
                                For Each j_star_one As String In j_arrStar
                                    Dim j_star_num As String = Tools.regGet(j_star_one, "\d")
                                    If IsNumeric(j_star_num) Then j_intStar += j_star_num
                                Next
                                If j_intStar > 0 Then
                                    j_star = " rating: " & j_intStar
                                End If
                                VideoItemsHtmlBuilder.Append(String.Format("<li><a href=""javascript:void(0);"" vid=""{0}"" title=""{2}""><img src=""{1}"" title=""{3} | {2}""/></a><div class=""duration"">{3}{4}</div></li>", System.Net.WebUtility.HtmlEncode(j_vid), System.Net.WebUtility.HtmlEncode(j_img), System.Net.WebUtility.HtmlEncode(j_title), System.Net.WebUtility.HtmlEncode(j_Duration), System.Net.WebUtility.HtmlEncode(j_star)))
                            Next
                    End Select

                    ' Fixed player size, written into both the page template and the player
                    ' markup.
                    Dim VideoWidth As Integer = 842
                    Dim VideoHeight As Integer = 480
                    HtmlFilePath = Tools.GetStringFromStream(Tools.GetResource("player.html"))
                    HtmlFilePath = HtmlFilePath.Replace("{video_items}", VideoItemsHtmlBuilder.ToString)
                    HtmlFilePath = HtmlFilePath.Replace("{init_video_title}", System.Net.WebUtility.HtmlEncode(Me.CurrentYouTubeEntry.Title.Trim))
                    ' {video_object} receives the markup before its placeholders are filled.
                    ' {init_video_object} receives it after the width, height and encoded id are
                    ' substituted.
                    HtmlFilePath = HtmlFilePath.Replace("{video_object}", InitVideoObject)
                    HtmlFilePath = HtmlFilePath.Replace("{video_width}", VideoWidth)
                    HtmlFilePath = HtmlFilePath.Replace("{video_height}", VideoHeight)
                    InitVideoObject = InitVideoObject.Replace("{width}", VideoWidth)
                    InitVideoObject = InitVideoObject.Replace("{height}", VideoHeight)
                    InitVideoObject = InitVideoObject.Replace("{video_id}", System.Net.WebUtility.HtmlEncode(Me.CurrentYouTubeEntry.VideoID))

                    HtmlFilePath = HtmlFilePath.Replace("{init_video_object}", InitVideoObject)
                    ' A random file name gives each load its own HTML file in the temp folder.
                    Dim HtmlFile As String = System.IO.Path.Combine(Config.dirTemp, System.IO.Path.GetRandomFileName & ".html")
                    System.IO.File.WriteAllText(HtmlFile, HtmlFilePath)
                    Me.wb.Navigate(HtmlFile)
            End Select
        Catch ex As Exception
            ' Any failure while building the page is logged and shown, and the browser keeps its
            ' previous content.
            Tools.log(ex.ToString, True)
            Tools.MsgBox.Show(ex.Message, MsgboxType.Critical, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread started in Load. It prefers the entry's RelatedURL, building one
    ''' from the video id only for YouTube. With no URL it still loads the player, passing an empty
    ''' source. Exceptions here are swallowed without logging.
    ''' </summary>
    Private Sub LoadHTML()
        Try
            If Me.CurrentYouTubeEntry Is Nothing = False Then
                'start load
                Me.Text = Me.CurrentYouTubeEntry.Title
                Me.Commform1.Title = Me.CurrentYouTubeEntry.Title
                Me.CurrentPlayVideoID = Me.CurrentYouTubeEntry.VideoID
                Me.CurrentPlayVideoTitle = Me.CurrentYouTubeEntry.Title

                Dim VideoUrl As String = Me.CurrentYouTubeEntry.RelatedURL
                If String.IsNullOrEmpty(VideoUrl) AndAlso Me.CurrentYouTubeEntry.Website = SearchInfo.SearchFrom.YouTube Then
                    VideoUrl = VideoSearch.BuildYouTubeRelatedUrl(Me.CurrentYouTubeEntry.VideoID)
                End If

                If VideoUrl <> "" Then
                    Dim HtmlSource As String = GetHtmlFromCache(VideoUrl)
                    ' Uses the same failure test as GetHtmlFromCache, so the failure text itself
                    ' becomes the error message.
                    If HtmlSource = "" Or HtmlSource.StartsWith("Exception:") Or HtmlSource.StartsWith("Error:") Then
                        Me.Invoke(DoSomething, New Object() {"show_error_message", HtmlSource})
                    Else
                        Me.Invoke(DoSomething, New Object() {"load_html", HtmlSource})
                    End If
                Else
                    Me.Invoke(DoSomething, New Object() {"load_html", ""})
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The scripting object is set before any page loads. The placeholder page gets {ImagePath} as
    ''' a URL to the web resource folder, and fetching runs on a new thread so the form appears
    ''' before the network call finishes.
    ''' </summary>
    Private Sub frmYouTubePlayer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.wb.ObjectForScripting = Me
            Dim html As String = Tools.GetStringFromStream(Tools.GetResource("init_web_page.html"))
            Dim PicPath As String = Tools.GetURLFromFilePath(Config.dirWebResource)
            html = html.Replace("{ImagePath}", PicPath)
            Me.wb.DocumentStream = Tools.GetStreamFromString(html)
            Dim t As New Thread(AddressOf LoadHTML)
            t.Start()
            Me.ChangeLanguageText()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnClose_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MyClick
        Try
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Public so the page script can report the video now playing. Only the id, title and captions
    ''' change; CurrentYouTubeEntry, and thus the site used for downloads, stays the same.
    ''' </summary>
    Public Sub ShowCurrentVideoID(ByVal vid As String, ByVal vtitle As String)
        Me.CurrentPlayVideoID = vid
        Me.CurrentPlayVideoTitle = vtitle
        Me.Text = vtitle
        Me.Commform1.Title = Me.Text
    End Sub

    Private Sub btnDownloadThisVideo_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadThisVideo.MyClick
        Try
            Dim VideoUrl As String = ""
            ' The site comes from the first entry and the id from the video now playing. Any other
            ' site gives an empty url; while the entry's own video plays, its page (Link) is taken.
            Select Case (Me.CurrentYouTubeEntry.Website)
                Case SearchInfo.SearchFrom.RedTube
                    ' The playing id is appended straight to the site root.
                    VideoUrl = "http://www.redtube.com/" & Me.CurrentPlayVideoID
                Case SearchInfo.SearchFrom.YouTube
                    VideoUrl = "http://www.youtube.com/watch?v=" & Me.CurrentPlayVideoID
            End Select
            If Me.CurrentPlayVideoID = Me.CurrentYouTubeEntry.VideoID AndAlso Me.CurrentYouTubeEntry.Link <> "" Then VideoUrl = Me.CurrentYouTubeEntry.Link
            With frmMain.tabDownload
                ' Queues the built URL under the playing title in the main form's download tab.
                .Add2Download(GarvoVia.FromType.Web, Me.CurrentPlayVideoTitle, VideoUrl, False)
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
