' Stand-in for the video-site library GarvoVia: site recognition, the search and channel lists,
' the site logins and the youtube-dl helper's version.
'
' Sites are recognised by host from a table of their own (AllSupportedWebsites). A URL whose
' path ends in a media extension (.mp4, .flv, .webm, ...) is the video itself; where the caller
' asks, an unknown address whose answer has a video/* or audio/* Content-Type is too.
'
' Search, channel and related lists come from "the video site" at GarvoVia.SiteAddress (default
' http://127.0.0.1:8090/, or the environment variable GARVOVIA_SITE). The site must answer:
'   GET <site>search?q=<keywords>       the videos whose names match the keywords
'   GET <site>channel?url=<channel url> every video of that channel or playlist, in one answer
' in UTF-8 plain text, one video a line, fields separated by a TAB:
'   title<TAB>url<TAB>seconds<TAB>image-url
' seconds and image-url may be empty or left out; url and image-url may be relative to the site.
' Empty lines and lines without a url are skipped. The search duration filter is applied here,
' on the seconds.
'
' The site logins are kept in accounts.xml in the user's application-data folder
' "StreamingVideoRecorder".
Imports System.Diagnostics
Imports System.Drawing
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml

Namespace GarvoVia

    ''' <summary>
    ''' Where a video added to the download list came from: typed or pasted (QUERY) or the
    ''' preview window (Web).
    ''' </summary>
    Public Enum FromType
        QUERY = 0
        Web = 1
    End Enum

    ''' <summary>
    ''' The lengths a search can be limited to (Short: under 4 min, Medium: 4 to 20 min, Long:
    ''' over 20 min).
    ''' </summary>
    Public Enum SearchVideoDuration
        ANY = 0
        [SHORT] = 1
        MEDIUM = 2
        [LONG] = 3
    End Enum

    ''' <summary>
    ''' YouTube formats. The integer values are stored in the settings and the download list; 0 is
    ''' the format the format dialog selects first. MP4HD, _3GP and _3D are other names for
    ''' MP4_HD, MP4_3G and MP4_3D.
    ''' </summary>
    Public Enum YouTubeVideoFormat
        MP4_HD = 0
        MP4 = 1
        WEBM = 2
        FLV = 3
        MP4_3G = 4
        MP4_3D = 5
        WebM_HD = 6
        _4K = 7
        MP4HD = MP4_HD
        _3GP = MP4_3G
        _3D = MP4_3D
    End Enum

    ''' <summary>
    ''' Dailymotion formats. 0 (HD 720p) is the format the format dialog selects first and 1 is
    ''' SD (360p). The MP4_* names, MP4, FLV and WEBM name the same values.
    ''' </summary>
    Public Enum DailymotionVideoFormat
        HD720p = 0
        SD = 1
        HQ = 2
        LD = 3
        HD1080p = 4
        MP4_HD = HD720p
        MP4_SD = SD
        MP4 = HQ
        FLV = LD
        WEBM = HD1080p
    End Enum

    ''' <summary>
    ''' Vimeo formats; the YouKu and Vevo tabs use them too. 0 is the format the format dialog
    ''' selects first. SD and HD720p are other names for MP4_SD and MP4_HD.
    ''' </summary>
    Public Enum VimeoVideoFormat
        MP4_SD = 0
        MP4_HD = 1
        WEBM = 2
        SD = MP4_SD
        HD720p = MP4_HD
    End Enum

    ''' <summary>
    ''' YouKu formats, numbered as VimeoVideoFormat, whose items the YouKu tab shows.
    ''' </summary>
    Public Enum YoukuVideoFromat
        MP4_SD = VimeoVideoFormat.MP4_SD
        MP4_HD = VimeoVideoFormat.MP4_HD
        WEBM = VimeoVideoFormat.WEBM
    End Enum

    ''' <summary>
    ''' Vevo formats, numbered as VimeoVideoFormat, whose items the Vevo tab shows.
    ''' </summary>
    Public Enum VevoVideoFromat
        MP4_SD = VimeoVideoFormat.MP4_SD
        MP4_HD = VimeoVideoFormat.MP4_HD
        WEBM = VimeoVideoFormat.WEBM
    End Enum

    ''' <summary>
    ''' Site recognition and the address of the video site.
    ''' </summary>
    Public Class GarvoVia
        ''' <summary>
        ''' Raised after the supported-site list has been built.
        ''' </summary>
        Public Shared Event onDidUpdateVideListFromServer()

        Private Const DefaultSiteAddress As String = "http://127.0.0.1:8090/"
        Private Shared _siteAddress As String = NormaliseSiteAddress(Environment.GetEnvironmentVariable("GARVOVIA_SITE"))

        ''' <summary>
        ''' The video site's address, always ending in "/".
        ''' </summary>
        Public Shared Property SiteAddress As String
            Get
                Return _siteAddress
            End Get
            Set(ByVal value As String)
                _siteAddress = NormaliseSiteAddress(value)
            End Set
        End Property

        Private Shared Function NormaliseSiteAddress(ByVal address As String) As String
            If String.IsNullOrEmpty(address) OrElse address.Trim = "" Then Return DefaultSiteAddress
            address = address.Trim
            If Not address.EndsWith("/") Then address &= "/"
            Return address
        End Function

        ' AllSupportedWebsites: 0 is a page of no known site, 1 a media file, then one entry a site
        ' (its first host below; the others are the same site's other hosts).
        Private Const TypeUnknown As Integer = 0
        Private Const TypeMedia As Integer = 1
        Private Shared ReadOnly SiteHosts As String()() = {
            New String() {"youtube.com", "youtu.be"},
            New String() {"dailymotion.com"},
            New String() {"vimeo.com"},
            New String() {"youku.com"},
            New String() {"vevo.com"},
            New String() {"redtube.com"},
            New String() {"videobash.com"},
            New String() {"safaribooksonline.com"},
            New String() {"lynda.com"},
            New String() {"rai.tv"},
            New String() {"udemy.com"},
            New String() {"fc2.com"},
            New String() {"facebook.com"},
            New String() {"nicovideo.jp"}}
        Private Shared ReadOnly MediaExtensions As String() = {".mp4", ".m4v", ".flv", ".f4v", ".webm", ".mkv", ".avi", ".wmv", ".mov", ".mpg", ".mpeg", ".3gp", ".ogv", ".mp3", ".m4a", ".aac", ".ogg", ".wav"}

        Private _websites As String()

        ''' <summary>
        ''' Builds the supported-site list, then raises onDidUpdateVideListFromServer. On a UI
        ''' thread the event is posted, so it reaches its handlers after the caller has stored this
        ''' object.
        ''' </summary>
        Public Sub New()
            Dim list As New List(Of String) From {"Unknown", "HTTP"}
            For Each hosts As String() In SiteHosts
                list.Add(hosts(0))
            Next
            _websites = list.ToArray()

            Dim context As SynchronizationContext = SynchronizationContext.Current
            If context Is Nothing Then
                RaiseUpdated(Nothing)
            Else
                context.Post(AddressOf RaiseUpdated, Nothing)
            End If
        End Sub

        Private Shared Sub RaiseUpdated(ByVal state As Object)
            Try
                RaiseEvent onDidUpdateVideListFromServer()
            Catch ex As Exception
                Trace.WriteLine(ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' The names CheckVideoType's answer indexes: "Unknown", "HTTP" (a media file), then the
        ''' sites' base domains ("youtube.com", ...).
        ''' </summary>
        Public ReadOnly Property AllSupportedWebsites As String()
            Get
                Return _websites
            End Get
        End Property

        ''' <summary>
        ''' The index in AllSupportedWebsites of what url is: a media file (its path ends in a
        ''' media extension), a page of a known site (by host), or unknown. With askServer an
        ''' unknown http(s) address is asked for its Content-Type, and video/* or audio/* make it
        ''' a media file. A url without a scheme is read as http.
        ''' </summary>
        Public Function CheckVideoType(ByVal url As String, Optional ByVal askServer As Boolean = False) As Integer
            Try
                Dim u As Uri = Nothing
                If String.IsNullOrEmpty(url) Then Return TypeUnknown
                url = url.Trim
                If Not Uri.TryCreate(url, UriKind.Absolute, u) AndAlso Not Uri.TryCreate("http://" & url, UriKind.Absolute, u) Then
                    Return TypeUnknown
                End If

                If Array.IndexOf(MediaExtensions, IO.Path.GetExtension(u.AbsolutePath).ToLowerInvariant) >= 0 Then
                    Return TypeMedia
                End If

                For i As Integer = 0 To SiteHosts.Length - 1
                    For Each host As String In SiteHosts(i)
                        If IsHost(u.Host, host) Then Return TypeMedia + 1 + i
                    Next
                Next

                If askServer AndAlso IsMediaAnswer(u) Then Return TypeMedia
            Catch ex As Exception
                Trace.WriteLine(ex.ToString)
            End Try
            Return TypeUnknown
        End Function

        ''' <summary>
        ''' True when the server answers u with a video/* or audio/* Content-Type. HEAD is asked
        ''' first; a server that refuses HEAD is asked with a GET that is dropped once its headers
        ''' are in.
        ''' </summary>
        Private Shared Function IsMediaAnswer(ByVal u As Uri) As Boolean
            If u.Scheme <> Uri.UriSchemeHttp AndAlso u.Scheme <> Uri.UriSchemeHttps Then Return False
            For Each method As String In New String() {"HEAD", "GET"}
                Dim request As HttpWebRequest = CType(WebRequest.Create(u), HttpWebRequest)
                request.Method = method
                request.Timeout = 15000
                Try
                    Dim response As WebResponse = request.GetResponse()
                    Dim type As String = If(response.ContentType, "").Trim.ToLowerInvariant
                    ' Aborted before closing, so a GET's body is not read to its end.
                    Try
                        request.Abort()
                        response.Close()
                    Catch ex As Exception
                    End Try
                    Return type.StartsWith("video/") OrElse type.StartsWith("audio/")
                Catch ex As WebException
                    Dim answer As HttpWebResponse = TryCast(ex.Response, HttpWebResponse)
                    If answer Is Nothing OrElse (answer.StatusCode <> HttpStatusCode.MethodNotAllowed AndAlso answer.StatusCode <> HttpStatusCode.NotImplemented) Then
                        Return False
                    End If
                End Try
            Next
            Return False
        End Function

        ''' <summary>
        ''' The registrable domain of uri's host: "www.youtube.com" gives "youtube.com",
        ''' "news.bbc.co.uk" gives "bbc.co.uk". An IP address is returned as it is.
        ''' </summary>
        Public Shared Function GetBaseDomain(ByVal uri As Uri) As String
            Dim host As String = uri.Host.ToLowerInvariant
            If uri.HostNameType <> UriHostNameType.Dns Then Return host
            Dim parts As String() = host.Split("."c)
            If parts.Length <= 2 Then Return host
            Dim take As Integer = 2
            ' A second level under a country code, as in co.uk or com.au, belongs to the suffix.
            If parts(parts.Length - 1).Length = 2 AndAlso Array.IndexOf(New String() {"co", "com", "net", "org", "gov", "edu", "ac", "ne", "or", "go"}, parts(parts.Length - 2)) >= 0 Then
                take = 3
            End If
            Return String.Join(".", parts, parts.Length - take, take)
        End Function

        ''' <summary>
        ''' Turns a YouTube get_video_info address into the watch page of its video_id. Any other
        ''' address is returned unchanged.
        ''' </summary>
        Public Shared Function getYouTubeWatchUrlFromGetVideoInfoUrl(ByVal url As String) As String
            Try
                Dim u As New Uri(url)
                If IsHost(u.Host, "youtube.com") AndAlso u.AbsolutePath.ToLowerInvariant.Contains("get_video_info") Then
                    Dim id As String = GetQueryValue(u, "video_id")
                    If id <> "" Then Return "http://www.youtube.com/watch?v=" & Uri.EscapeDataString(id)
                End If
            Catch ex As Exception
                Trace.WriteLine(ex.ToString)
            End Try
            Return url
        End Function
    End Class

    ''' <summary>
    ''' A list of videos from the video site.
    ''' </summary>
    Public Class SearchInfo
        ''' <summary>
        ''' Which player and related list the preview uses for an entry.
        ''' </summary>
        Public Enum SearchFrom
            YouTube = 0
            RedTube = 1
            VideoBash = 2
        End Enum

        Public Class VideoEntry
            Public Class VideoStatistics
                Public Property viewCount As String = ""
            End Class

            Public Property Title As String = ""
            Public Property Link As String = ""
            Public Property Pubdate As String = ""
            Public Property ImageURL As String = ""
            ''' <summary>The length as text, "m:ss" or "h:mm:ss"; "" when unknown.</summary>
            Public Property Duration As String = ""
            Public Property Seconds As Integer = 0
            Public Property Description As String = ""
            Public Property Website As SearchFrom = SearchFrom.YouTube
            Public Property VideoID As String = ""
            Public Property RelatedURL As String = ""
            Public Property Statistics As VideoStatistics = Nothing
            Public Property ArtistName As String = ""
            Public Property Genres As String = ""
            Public Property Lesson As String = ""
            Public Property Resolution As String = ""
            Public Property NeedLogin As Boolean = False
            Public Property isCurrentVideo As Boolean = False
            Public Property AuthorName As String = ""
        End Class

        Public Property Entrys As VideoEntry() = Nothing
        Public Property TotalResults As Integer = 0
        Public Property AuthorName As String = ""
        Public Property FeedTitle As String = ""
        ''' <summary>The site sends a whole list in one answer, so this stays "".</summary>
        Public Property nextPageToken As String = ""
        ''' <summary>"" on success, otherwise why the list could not be had.</summary>
        Public Property ErrorMessage As String = ""
    End Class

    ''' <summary>
    ''' Multi-part videos: the address of each part.
    ''' </summary>
    Public Class VideoInfo
        Public Class VideoSegments
            Public Property Url As String = ""
        End Class
    End Class

    ''' <summary>
    ''' Search, channel and related lists from the video site (see the top of this file).
    ''' </summary>
    Public Class VideoSearch
        ''' <summary>
        ''' Raised for each video of a Vevo playlist as it is taken in: the playlist's name, the
        ''' number of videos and the 1-based index of this one.
        ''' </summary>
        Public Shared Event onVevoPlaylistGetting(ByVal title As String, ByVal total As Integer, ByVal index As Integer)

        Private Shared _vevoStopped As Boolean = False
        Private Shared _vevoRequest As HttpWebRequest = Nothing

        ''' <summary>
        ''' The site's videos whose names match keywords, limited to the given length.
        ''' </summary>
        Public Shared Function Search(ByVal keywords As String, ByVal duration As SearchVideoDuration) As SearchInfo
            Dim info As New SearchInfo
            Try
                keywords = If(keywords, "").Trim
                info.FeedTitle = keywords
                Dim request As HttpWebRequest = CreateRequest(String.Format("{0}search?q={1}", GarvoVia.SiteAddress, Uri.EscapeDataString(keywords)))
                Dim found As New List(Of SearchInfo.VideoEntry)
                For Each entry As SearchInfo.VideoEntry In ParseEntries(ReadText(request))
                    If MatchesDuration(entry.Seconds, duration) Then found.Add(entry)
                Next
                info.Entrys = found.ToArray()
                info.TotalResults = found.Count
            Catch ex As Exception
                info.ErrorMessage = ex.Message
            End Try
            Return info
        End Function

        ''' <summary>
        ''' A video of unknown length (0 seconds) matches ANY only.
        ''' </summary>
        Private Shared Function MatchesDuration(ByVal seconds As Integer, ByVal duration As SearchVideoDuration) As Boolean
            Select Case duration
                Case SearchVideoDuration.SHORT
                    Return seconds > 0 AndAlso seconds < 240
                Case SearchVideoDuration.MEDIUM
                    Return seconds >= 240 AndAlso seconds <= 1200
                Case SearchVideoDuration.LONG
                    Return seconds > 1200
                Case Else
                    Return True
            End Select
        End Function

        ''' <summary>
        ''' Every video of a YouTube channel. The site sends them all at once, so nextPageToken is
        ''' not needed and the answer's nextPageToken is "".
        ''' </summary>
        Public Shared Function getYouTubeChannelVideos(ByVal url As String, ByVal nextPageToken As String) As SearchInfo
            Return GetChannel(url, False)
        End Function

        ''' <summary>
        ''' Every video of a Vevo playlist, raising onVevoPlaylistGetting for each.
        ''' getVevoPlaylistVideosStop ends it early with the videos taken in so far.
        ''' </summary>
        Public Shared Function getVevoPlaylistVideos(ByVal url As String) As SearchInfo
            _vevoStopped = False
            Return GetChannel(url, True)
        End Function

        Public Shared Sub getVevoPlaylistVideosStop()
            _vevoStopped = True
            Dim request As HttpWebRequest = _vevoRequest
            If request IsNot Nothing Then request.Abort()
        End Sub

        Public Shared Function getSafariBooksOnlinePlaylistVideos(ByVal url As String) As SearchInfo
            Return GetChannel(url, False)
        End Function

        Public Shared Function getLyndaOnlinePlaylistVideos(ByVal url As String) As SearchInfo
            Return GetChannel(url, False)
        End Function

        Public Shared Function getRaiTVPlaylistVideos(ByVal url As String) As SearchInfo
            Return GetChannel(url, False)
        End Function

        ''' <summary>
        ''' Asks the site for the list of a channel or playlist. Its name (AuthorName and
        ''' FeedTitle) is the last part of the channel's address, e.g. "somebody" for
        ''' ".../user/somebody".
        ''' </summary>
        Private Shared Function GetChannel(ByVal url As String, ByVal isVevo As Boolean) As SearchInfo
            Dim info As New SearchInfo
            Try
                Dim name As String = NameFromUrl(url)
                info.AuthorName = name
                info.FeedTitle = name
                Dim request As HttpWebRequest = CreateRequest(String.Format("{0}channel?url={1}", GarvoVia.SiteAddress, Uri.EscapeDataString(url)))
                If isVevo Then _vevoRequest = request
                Dim entries As List(Of SearchInfo.VideoEntry) = ParseEntries(ReadText(request))
                If isVevo Then
                    Dim taken As New List(Of SearchInfo.VideoEntry)
                    For i As Integer = 0 To entries.Count - 1
                        If _vevoStopped Then Exit For
                        taken.Add(entries(i))
                        RaiseEvent onVevoPlaylistGetting(name, entries.Count, i + 1)
                    Next
                    entries = taken
                End If
                info.Entrys = entries.ToArray()
                info.TotalResults = entries.Count
            Catch ex As Exception
                ' A playlist stopped by the user is no error.
                If Not (isVevo AndAlso _vevoStopped) Then info.ErrorMessage = ex.Message
            Finally
                If isVevo Then _vevoRequest = Nothing
            End Try
            Return info
        End Function

        ''' <summary>
        ''' The address of the list of videos related to videoId: a site search for it.
        ''' </summary>
        Public Shared Function BuildYouTubeRelatedUrl(ByVal videoId As String) As String
            Return String.Format("{0}search?q={1}", GarvoVia.SiteAddress, Uri.EscapeDataString(If(videoId, "")))
        End Function

        ''' <summary>
        ''' Reads a related list fetched from BuildYouTubeRelatedUrl's address. The text is in the
        ''' site's line format (see the top of this file).
        ''' </summary>
        Public Shared Function ParseYouTubeDataJson(ByVal html As String) As SearchInfo
            Dim info As New SearchInfo
            Try
                info.Entrys = ParseEntries(If(html, "")).ToArray()
                info.TotalResults = info.Entrys.Length
            Catch ex As Exception
                info.ErrorMessage = ex.Message
            End Try
            Return info
        End Function

        Private Shared Function CreateRequest(ByVal address As String) As HttpWebRequest
            Dim request As HttpWebRequest = CType(WebRequest.Create(address), HttpWebRequest)
            request.Timeout = 30000
            request.ReadWriteTimeout = 30000
            Return request
        End Function

        Private Shared Function ReadText(ByVal request As HttpWebRequest) As String
            Using response As WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream(), Encoding.UTF8)
                Return reader.ReadToEnd()
            End Using
        End Function

        ''' <summary>
        ''' One entry for each line "title TAB url TAB seconds TAB image-url" that has a url.
        ''' Relative addresses are taken as on the site.
        ''' </summary>
        Private Shared Function ParseEntries(ByVal text As String) As List(Of SearchInfo.VideoEntry)
            Dim entries As New List(Of SearchInfo.VideoEntry)
            Dim site As New Uri(GarvoVia.SiteAddress)
            For Each line As String In text.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim fields As String() = line.Split(ControlChars.Tab)
                Dim link As Uri = Nothing
                If fields.Length < 2 OrElse fields(1).Trim = "" OrElse Not Uri.TryCreate(site, fields(1).Trim, link) Then Continue For

                Dim entry As New SearchInfo.VideoEntry
                entry.Title = fields(0).Trim
                entry.Link = link.AbsoluteUri
                Dim seconds As Integer = 0
                If fields.Length > 2 AndAlso Integer.TryParse(fields(2).Trim, seconds) AndAlso seconds > 0 Then
                    entry.Seconds = seconds
                    entry.Duration = FormatDuration(seconds)
                End If
                Dim image As Uri = Nothing
                If fields.Length > 3 AndAlso fields(3).Trim <> "" AndAlso Uri.TryCreate(site, fields(3).Trim, image) Then
                    entry.ImageURL = image.AbsoluteUri
                End If
                entry.Website = WebsiteOf(link)
                entry.VideoID = VideoIdOf(link)
                entries.Add(entry)
            Next
            Return entries
        End Function

        ''' <summary>
        ''' 75 gives "1:15", 3725 gives "1:02:05".
        ''' </summary>
        Private Shared Function FormatDuration(ByVal seconds As Integer) As String
            Dim t As TimeSpan = TimeSpan.FromSeconds(seconds)
            If t.TotalHours >= 1 Then Return String.Format("{0}:{1:00}:{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
            Return String.Format("{0}:{1:00}", t.Minutes, t.Seconds)
        End Function

        Private Shared Function WebsiteOf(ByVal link As Uri) As SearchInfo.SearchFrom
            If IsHost(link.Host, "redtube.com") Then Return SearchInfo.SearchFrom.RedTube
            If IsHost(link.Host, "videobash.com") Then Return SearchInfo.SearchFrom.VideoBash
            Return SearchInfo.SearchFrom.YouTube
        End Function

        ''' <summary>
        ''' YouTube: the v parameter (youtu.be: the path); RedTube: the first 5 to 10 digits;
        ''' otherwise the file name without its extension.
        ''' </summary>
        Private Shared Function VideoIdOf(ByVal link As Uri) As String
            If IsHost(link.Host, "youtu.be") Then Return link.AbsolutePath.Trim("/"c)
            If IsHost(link.Host, "youtube.com") Then Return GetQueryValue(link, "v")
            If IsHost(link.Host, "redtube.com") Then Return Regex.Match(link.AbsolutePath, "\d{5,10}").Value
            Return IO.Path.GetFileNameWithoutExtension(Uri.UnescapeDataString(link.AbsolutePath))
        End Function

        Private Shared Function NameFromUrl(ByVal url As String) As String
            Dim u As New Uri(url)
            Dim parts As String() = u.AbsolutePath.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length = 0 Then Return u.Host
            Return Uri.UnescapeDataString(parts(parts.Length - 1))
        End Function
    End Class

    ''' <summary>
    ''' The youtube-dl helper, here Debian's yt-dlp.
    ''' </summary>
    Public Class YouTubeDLHelper
        ''' <summary>
        ''' The version line "yt-dlp --version" prints, or "" when yt-dlp is not installed or does
        ''' not answer within 10 seconds.
        ''' </summary>
        Public Shared ReadOnly Property VersionOutput As String
            Get
                Try
                    Dim exe As String = FindProgram("yt-dlp")
                    If exe = "" Then Return ""
                    Dim psi As New ProcessStartInfo(exe, "--version")
                    psi.UseShellExecute = False
                    psi.CreateNoWindow = True
                    psi.RedirectStandardOutput = True
                    Using p As Process = Process.Start(psi)
                        Dim output As Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
                        If Not output.Wait(10000) Then
                            p.Kill()
                            Return ""
                        End If
                        For Each line As String In output.Result.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                            If line.Trim <> "" Then Return line.Trim
                        Next
                    End Using
                Catch ex As Exception
                    Trace.WriteLine(ex.ToString)
                End Try
                Return ""
            End Get
        End Property

        Private Shared Function FindProgram(ByVal name As String) As String
            For Each folder As String In If(Environment.GetEnvironmentVariable("PATH"), "").Split(IO.Path.PathSeparator)
                If folder.Trim = "" Then Continue For
                For Each candidate As String In New String() {name, name & ".exe"}
                    Dim full As String = IO.Path.Combine(folder.Trim, candidate)
                    If IO.File.Exists(full) Then Return full
                Next
            Next
            Return ""
        End Function
    End Class

    ''' <summary>
    ''' The user's logins to the video sites, kept in accounts.xml in the application-data folder
    ''' "StreamingVideoRecorder". They are read on first use and written by SaveAccounts.
    ''' </summary>
    Public Class ZenvitorAccounts
        Public Class Account
            Friend ReadOnly Site As String
            Public Property UserName As String = ""
            Public Property Password As String = ""

            Friend Sub New(ByVal site As String)
                Me.Site = site
            End Sub
        End Class

        Public Class VimeoAccount
            Inherits Account
            Public Property ViewPassword As String = ""

            Friend Sub New()
                MyBase.New("Vimeo")
            End Sub
        End Class

        Public Shared ReadOnly YouTube As New Account("YouTube")
        Public Shared ReadOnly Lynda As New Account("Lynda")
        Public Shared ReadOnly Udemy As New Account("Udemy")
        Public Shared ReadOnly FC2 As New Account("FC2")
        Public Shared ReadOnly Facebook As New Account("Facebook")
        Public Shared ReadOnly NicoVideo As New Account("NicoVideo")
        Public Shared ReadOnly Vimeo As New VimeoAccount()
        Private Shared ReadOnly All As Account() = {YouTube, Lynda, Udemy, FC2, Facebook, NicoVideo, Vimeo}

        Private Shared ReadOnly Property AccountsFile As String
            Get
                Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StreamingVideoRecorder", "accounts.xml")
            End Get
        End Property

        ''' <summary>
        ''' A missing or unreadable file leaves every login empty.
        ''' </summary>
        Shared Sub New()
            Try
                If Not IO.File.Exists(AccountsFile) Then Return
                Dim doc As New XmlDocument
                doc.XmlResolver = Nothing
                doc.Load(AccountsFile)
                For Each node As XmlElement In doc.SelectNodes("/accounts/account")
                    For Each a As Account In All
                        If a.Site = node.GetAttribute("site") Then
                            a.UserName = node.GetAttribute("username")
                            a.Password = node.GetAttribute("password")
                            If TypeOf a Is VimeoAccount Then DirectCast(a, VimeoAccount).ViewPassword = node.GetAttribute("viewpassword")
                        End If
                    Next
                Next
            Catch ex As Exception
                Trace.WriteLine(ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Writes every login to the file. Failures are thrown to the caller.
        ''' </summary>
        Public Shared Sub SaveAccounts()
            Dim doc As New XmlDocument
            Dim root As XmlElement = doc.CreateElement("accounts")
            doc.AppendChild(root)
            For Each a As Account In All
                Dim node As XmlElement = doc.CreateElement("account")
                node.SetAttribute("site", a.Site)
                node.SetAttribute("username", If(a.UserName, ""))
                node.SetAttribute("password", If(a.Password, ""))
                If TypeOf a Is VimeoAccount Then node.SetAttribute("viewpassword", If(DirectCast(a, VimeoAccount).ViewPassword, ""))
                root.AppendChild(node)
            Next
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(AccountsFile))
            doc.Save(AccountsFile)
        End Sub
    End Class

    ''' <summary>
    ''' Helpers the callers use unqualified (Imports GarvoVia).
    ''' </summary>
    Public Module WebTools
        ''' <summary>
        ''' Text with its HTML entities decoded ("&amp;amp;" gives "&amp;"); Nothing gives "".
        ''' </summary>
        Public Function HtmlDecode(ByVal text As String) As String
            If text Is Nothing Then Return ""
            Return WebUtility.HtmlDecode(text)
        End Function

        ''' <summary>
        ''' Downloads an image. Failures are thrown to the caller.
        ''' </summary>
        Public Function GetImageFromUrl(ByVal url As String) As Image
            Using client As New WebClient()
                Using ms As New IO.MemoryStream(client.DownloadData(url)), img As Image = Image.FromStream(ms)
                    ' A copy, so the image does not depend on the stream staying open.
                    Return New Bitmap(img)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' The page address (-p or --pageUrl) of an rtmpdump command line, or "" when it has
        ''' none.
        ''' </summary>
        Public Function GetRtmpPageUrl(ByVal command As String) As String
            If command Is Nothing Then Return ""
            Dim m As Match = Regex.Match(command, "(?:^|\s)(?:-p|--pageUrl)\s+(?:""([^""]*)""|(\S+))", RegexOptions.IgnoreCase)
            If Not m.Success Then Return ""
            Return If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(2).Value).Trim
        End Function

        ''' <summary>
        ''' True when host is domain or one of its subdomains ("www.youtube.com" for
        ''' "youtube.com").
        ''' </summary>
        Friend Function IsHost(ByVal host As String, ByVal domain As String) As Boolean
            host = host.ToLowerInvariant
            Return host = domain OrElse host.EndsWith("." & domain)
        End Function

        ''' <summary>
        ''' The unescaped value of the first query parameter called name, or "".
        ''' </summary>
        Friend Function GetQueryValue(ByVal u As Uri, ByVal name As String) As String
            For Each pair As String In u.Query.TrimStart("?"c).Split("&"c)
                Dim parts As String() = pair.Split(New Char() {"="c}, 2)
                If parts.Length = 2 AndAlso parts(0) = name Then Return Uri.UnescapeDataString(parts(1).Replace("+", " "))
            Next
            Return ""
        End Function
    End Module
End Namespace
