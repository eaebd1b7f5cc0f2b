' Holds program-wide shared state as module members: fade settings, media file extension lists, a
' resolution menu string, helper file names, service objects, feed addresses and colours for the
' download-format list. The only code is the screen capturer. The Cap property creates it lazily
' through InitCap on first read. At creation it takes its log file and temporary folder from
' Config.
Imports System.Collections
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Reflection

Module Func
    ''' <summary>
    ''' Twenty steps of 0.0495 add up to the 0.99 maximum, so a value stepped from zero reaches
    ''' OpacityMax in 20 increments.
    ''' </summary>
    Public OpacityStep As Double = 4.95 / 100
    Public OpacityMax As Double = 99 / 100

    Public Colon As String = ":"


    Public ProfileConvert() As Converter.Profile.ProfileInfo

    ''' <summary>
    ''' This list is not the union of the two lists below. It lacks .amr, .flac and .aiff from the
    ''' audio list, and it adds .m4a and .ts, which neither of them holds.
    ''' </summary>
    Public extNameAll() As String = {".mp4", ".m4b", ".m4v", ".mp4v", ".3gp", ".3g2", ".mov", ".qt", ".ogm", ".ogg", ".flv", ".avi", ".mp3", ".wma", ".wav", ".aac", ".m4a", ".m4p", ".mpeg", ".mpg", ".dat", ".wmv", ".asf", ".vob", ".psp", ".vcd", ".mkv", ".swf", ".rmvb", ".dpg", ".ts"}
    Public extNameAudio() As String = {".mp3", ".wav", ".wma", ".amr", ".flac", ".m4p", ".aac", ".aiff"}
    Public extNameVideo() As String = {".mp4", ".m4b", ".m4v", ".mp4v", ".3gp", ".3g2", ".mov", ".qt", ".ogm", ".ogg", ".flv", ".avi", ".mpeg", ".mpg", ".dat", ".wmv", ".asf", ".vob", ".psp", ".vcd", ".mkv", ".swf", ".rmvb", ".dpg"}


    ''' <summary>
    ''' One comma-separated string of 20 entries, starting with "Auto"; two entries carry an
    ''' embedded tab. Sizes repeat under different labels, such as 720x480 as both HD Device and
    ''' DVD-NTSC, so a size alone does not pick out an entry.
    ''' </summary>
    Public StandardVideoResolution As String = "Auto,320x240   (Standard),400x240   (Mobile Standard),480x320   (Mobile Standard),480x272   (Mobile Standard),480x360" & vbTab & "   (Mobile Standard),720x480   (HD Device),720x576   (HD Device),1280x720 (HD Device),128x96     (SubQCIF),176x144   (QCIF),352x288   (CIF),160x120   (QQVGA),640x480   (VGA),800x600   (SVGA),1024x768 (XVGA),352x240 " & vbTab & "  (VCD-NTSC),352x288   (VCD-PAL),720x480   (DVD-NTSC),720x576   (DVD-PAL)"

    Public Const MplayerName As String = "ZenvitorPlayer.dll"
    Public Const MencoderName As String = "ZenvitorVC.dll"
    Public Const FFMpegName As String = "ZenvitorAC.dll"
    Public Const MKVMergeName As String = "ZenvitorMC.dll"
    Public Const AMVConverter As String = "ZenvitorAMV.dll"
    Public Const RTMPDump As String = "ZenvitorDump.dll"
    Public Const RTMPSrv As String = "ZenvitorSrv.dll"
    Public Const FlvFixer As String = "ZenvitorFlvFixer.dll"
    Public Const DVDAuthor As String = "ZenvitorDVDFolder.dll"
    Public Const MKisofs As String = "ZenvitorDVDImage.dll"
    Public Const WGET As String = "ZenvitorDownloaderHelp.dll"
    Public Const HDSDump As String = "ZenvitorHDSDump.dll"

    Public ACA As ZenvitorCoreAudio.ZenvitorCoreAudio.CoreAudio = Nothing
    Public ASR As AudioSoundRecorder.AudioSoundRecorder
    Public hasRecordedVideoOrAudio As Boolean = False
    Public myReport As Global.Zenvitor.CommUtilities.Report
    Public DetectedNewVersion As Boolean = False
    Public AV As GarvoVia.GarvoVia

    ''' <summary>
    ''' Both start at -1, which no real process id takes, to mean that no process is tracked yet.
    ''' </summary>
    Public pid_getPreviewImage_mplayer As Int64 = -1
    Public pid_getPreviewImage_ffmpeg As Int64 = -1

    Public VideoBufferDuration As Integer = 1 '1 second buffer

    Public Property CacheUrlHtmlHashtable As Hashtable = New Hashtable 'string videoinfourl/string html

    ''' <summary>
    ''' Colours for the hover, selected and normal states of a download-format entry; Normal is
    ''' Transparent so the parent background shows through.
    ''' </summary>
    Public colorDownloadVideoFormat_MouseEnter As Color = Color.LightYellow
    Public colorDownloadVideoFormat_Selected As Color = Color.FromArgb(195, 227, 239)
    Public colorDownloadVideoFormat_Normal As Color = Color.Transparent
    Public YouTube_RSS_top_favorites As String = "http://gdata.youtube.com/feeds/base/standardfeeds/top_favorites?client=ytapi-youtube-index&time=today&v=2"
    Public YouTube_RSS_top_rated As String = "http://gdata.youtube.com/feeds/base/standardfeeds/top_rated?client=ytapi-youtube-index&time=today&v=2"
    Public YouTube_RSS_most_viewed As String = "http://gdata.youtube.com/feeds/base/standardfeeds/most_viewed?client=ytapi-youtube-index&time=today&v=2"
    Public YouTube_RSS_most_discussed As String = "http://gdata.youtube.com/feeds/base/standardfeeds/most_discussed?client=ytapi-youtube-index&time=today&v=2"
    Public YouTube_RSS_most_recent As String = "http://gdata.youtube.com/feeds/base/standardfeeds/most_recent?client=ytapi-youtube-index&v=2"
    Public YouTube_RSS_recently_featured As String = "http://gdata.youtube.com/feeds/base/standardfeeds/recently_featured?client=ytapi-youtube-index&v=2"

    Public Metacafe_RSS_Todays_Videos As String = "http://www.metacafe.com/rss.xml"
    Public Metacafe_RSS_Recently_Popular As String = "http://www.metacafe.com/recently_popular/rss.xml"
    Public Metacafe_RSS_Most_Discussed As String = "http://www.metacafe.com/most_interesting/rss.xml"
    Public Metacafe_RSS_Most_Recent As String = "http://www.metacafe.com/newest/rss.xml"
    Public Metacafe_RSS_Top_Videos As String = "http://www.metacafe.com/top_videos/ever/rss.xml"
    Public Metacafe_RSS_Most_Viewed As String = "http://www.metacafe.com/most_popular/rss.xml"

    Public Break_RSS_Movie As String = "http://feeds.feedburner.com/break/movies?format=xml"

    Public Dailymotoin_RSS_Most_Recent As String = "http://www.dailymotion.com/rss/us/lang/en/1"
    Public Dailymotoin_RSS_Most_Viewed As String = "http://www.dailymotion.com/rss/us/lang/en/2"

    Private _cap As BytescoutScreenCapturingLib.CapturerClass = Nothing

    ''' <summary>
    ''' Builds the capturer on first read only, so every later read shares the same instance until
    ''' InitCap is called again.
    ''' </summary>
    Public ReadOnly Property Cap As BytescoutScreenCapturingLib.CapturerClass
        Get
            If _cap Is Nothing Then
                InitCap()
            End If
            Return _cap
        End Get
    End Property

    ''' <summary>
    ''' Always assigns a fresh capturer, replacing any earlier one. It reads Config.filelogCap and
    ''' Config.Recording_OutputFolder at this moment, so later changes to those settings reach the
    ''' capturer only through another call.
    ''' </summary>
    Public Sub InitCap()
        _cap = New BytescoutScreenCapturingLib.CapturerClass

        With _cap
            .RegistrationName = "registrant@example.com"
            .RegistrationKey = "YOUR-REGISTRATION-KEY"
            .SetLogFile(Config.filelogCap)
            .TemporaryFolder = Config.Recording_OutputFolder
        End With
    End Sub
End Module
