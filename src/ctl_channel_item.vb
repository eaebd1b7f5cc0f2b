' Builds one list-view row per found video. Title, duration and two website-specific columns are
' taken from a VideoEntry. RTMP links are turned into a ready rtmpdump command line instead of a
' plain URL.
Imports GarvoVia.SearchInfo

''' <summary>
''' The row text holds the title. The first sub-item is the duration, and the next two depend on
''' WebsiteType.
''' </summary>
Public Class ctl_channel_item
    Inherits ListViewItem

    Private _videoUrl As String = ""
    Private _videoDuration As Integer = 0

    Public ReadOnly Property videoUrl As String
        Get
            Return _videoUrl
        End Get
    End Property

    Public Property videoTitle As String
        Get
            Return Text
        End Get
        Set(value As String)
            Text = value
        End Set
    End Property

    Public ReadOnly Property videoDuration As Integer
        Get
            Return _videoDuration
        End Get
    End Property

    Public Enum WebsiteType
        YouTube = 0
        VEVO = 1
        SafariBooksOnline = 2
        Lynda = 3
        RAITV = 4
    End Enum

    Public Sub New(entry As VideoEntry, website As WebsiteType)
        Me.Checked = False
        videoTitle = entry.Title
        _videoUrl = entry.Link
        ' An rtmp link becomes a command that saves a .flv into the download folder, named after
        ' the title. Example: the title "Intro: Part 1" gives "Intro_ Part 1.flv".
        If _videoUrl.StartsWith("rtmp") Then
            Dim fileoutput = String.Format("{0}{1}.flv", Tools.CheckFolderPath(Config.DownloadPath), ToFileName(videoTitle))
            _videoUrl = String.Format("rtmpdump -r ""{0}"" -o ""{1}""", ToQuotedUrl(_videoUrl), fileoutput)
        End If
        SubItems.Add(entry.Duration)
        ' The duration is kept as a number of seconds for callers, while the column shows
        ' entry.Duration.
        _videoDuration = entry.Seconds
        Select Case website
            Case WebsiteType.YouTube
                Dim revenue As Double = 0
                If revenue > 0 Then
                    SubItems.Add(revenue)
                Else
                    SubItems.Add("")
                End If
                SubItems.Add(entry.Pubdate)
            Case WebsiteType.VEVO
                SubItems.Add(entry.ArtistName)
                SubItems.Add(entry.Genres)
            Case WebsiteType.SafariBooksOnline
                SubItems.Add(entry.Lesson)
                SubItems.Add(entry.Resolution)
            Case WebsiteType.Lynda
                SubItems.Add("")
                SubItems.Add(entry.Pubdate)
                ' Login-locked Lynda videos get image 0 and a tooltip. The current video is drawn
                ' red on pale yellow.
                If entry.NeedLogin Then
                    Me.ImageIndex = 0
                    ToolTipText = "This video is locked. You need to login Lynda to download it"
                End If
                If entry.isCurrentVideo Then
                    Me.ForeColor = Color.Red
                    Me.BackColor = Color.FromArgb(255, 255, 204)
                End If
            Case WebsiteType.RAITV
                SubItems.Add(entry.Pubdate)
                SubItems.Add(entry.AuthorName)
        End Select
    End Sub

    Private Shared Function ToFileName(name As String) As String
        If name Is Nothing Then Return ""
        ' Each character that is invalid in a file name becomes an underscore, so the title can be
        ' used as the output file name.
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Return name
    End Function

    Private Shared Function ToQuotedUrl(url As String) As String
        ' Percent-encodes backslashes and double quotes, so the URL cannot close the quoted -r
        ' argument early.
        Return url.Replace("\", "%5C").Replace("""", "%22")
    End Function
End Class
