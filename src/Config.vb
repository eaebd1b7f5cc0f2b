Imports System.IO
Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' Settings of the program. Every Public field that is not ReadOnly is a setting: Read takes it
''' from the INI file under UserAppDataPath and Save writes it back, each under its own name in
''' section [Config]. ReadOnly fields and properties are fixed values and paths.
''' </summary>
Public Module Config
#Region "Paths"
    ''' <summary>
    ''' Creates the folder when it is missing and returns the same path either way; a failure to
    ''' create is swallowed, so callers may get a path that does not exist yet.
    ''' </summary>
    Private Function CheckDir(ByVal dir As String) As String
        Try
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        Catch ex As Exception
        End Try
        Return dir
    End Function

    ''' <summary>
    ''' Each read calls CheckDir, so the roaming application-data folder is created on first use;
    ''' every file and folder path below is built on it.
    ''' </summary>
    Public ReadOnly Property UserAppDataPath As String
        Get
            Return CheckDir(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StreamingVideoRecorder"))
        End Get
    End Property
    Public ReadOnly Property fileConfig As String
        Get
            Return Path.Combine(UserAppDataPath, "config.ini")
        End Get
    End Property
    Public ReadOnly Property fileReg As String
        Get
            Return Path.Combine(UserAppDataPath, "reg.ini")
        End Get
    End Property
    Public ReadOnly Property filelog As String
        Get
            Return Path.Combine(UserAppDataPath, "log.txt")
        End Get
    End Property
    Public ReadOnly Property downloadlog As String
        Get
            Return Path.Combine(UserAppDataPath, "download_log.txt")
        End Get
    End Property
    Public ReadOnly Property filelogCap As String
        Get
            Return Path.Combine(UserAppDataPath, "capture_log.txt")
        End Get
    End Property
    Public ReadOnly Property fileCacheDownload As String
        Get
            Return Path.Combine(UserAppDataPath, "download_task.xml")
        End Get
    End Property
    ''' <summary>
    ''' The folder is created each time the property is read, not once at startup.
    ''' </summary>
    Public ReadOnly Property dirTemp As String
        Get
            Return CheckDir(Path.Combine(UserAppDataPath, "Temp"))
        End Get
    End Property
    Public ReadOnly Property DownloadTempPath As String
        Get
            Return CheckDir(Path.Combine(UserAppDataPath, "DownloadTemp"))
        End Get
    End Property
    ''' <summary>
    ''' The file-dialog filter for the media files the program takes.
    ''' </summary>
    Public ReadOnly Property filter As String
        Get
            ' For entries ".mp4" and ".avi" the pattern list is "*.mp4;*.avi", and the result is
            ' "(*.mp4;*.avi)|*.mp4;*.avi|(*.*)|*.*": the same list serves as both label and
            ' pattern.
            Dim patterns As String = String.Join(";", Func.extNameAll.Select(Function(x) "*" & x))
            Return String.Format("({0})|{0}|(*.*)|*.*", patterns)
        End Get
    End Property
    Public ReadOnly Property dirLanguage As String
        Get
            Return Path.Combine(Application.StartupPath, "Lang")
        End Get
    End Property
    Public ReadOnly Property dirWebResource As String
        Get
            Return Path.Combine(Application.StartupPath, "WebResource")
        End Get
    End Property
    Private ReadOnly Property dirMyVideos As String
        Get
            Dim dir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
            ' GetFolderPath gives "" when the Videos folder is not available on this system, so
            ' the documents folder is used instead.
            If dir = "" Then dir = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Return Path.Combine(dir, "Streaming Video Recorder")
        End Get
    End Property
#End Region

#Region "Fixed values"
    ''' <summary>
    ''' Read from the primary screen on every access, so a change of resolution shows up at once.
    ''' </summary>
    Public ReadOnly Property screenWidth As Integer
        Get
            Return Screen.PrimaryScreen.Bounds.Width
        End Get
    End Property
    Public ReadOnly Property screenHeight As Integer
        Get
            Return Screen.PrimaryScreen.Bounds.Height
        End Get
    End Property
    Public ReadOnly Property default_cpu_core_count As Integer
        Get
            Return Environment.ProcessorCount
        End Get
    End Property
    ''' <summary>
    ''' Built from the current hotkey fields on each call, so it reflects values loaded by Read or
    ''' changed since.
    ''' </summary>
    Public ReadOnly Property allHotkeys As IEnumerable(Of String)
        Get
            Return {HotkeyStart, HotkeyPause, HotkeyStop, HotkeyBoss}
        End Get
    End Property
    ''' <summary>
    ''' ReadOnly fields are skipped by Settings, so nothing from here down to the Settings region is
    ''' stored in the INI file.
    ''' </summary>
    Public ReadOnly sizeGripWidth As Integer = 6
    Public ReadOnly MagnifySize As New Size(21, 21)
    Public ReadOnly MagnifyTimes As Integer = 6
    Public ReadOnly borderColorRegion As Color = Color.FromArgb(0, 174, 255)
    Public ReadOnly darkImageAlpha As Integer = 128
    Public ReadOnly imageInfoTextFont As New Font("Tahoma", 8.25!)
    Public ReadOnly minVideoRecordSize As New Size(50, 50)
    Public ReadOnly CursorNormal As Cursor = Cursors.Default
    Public ReadOnly CursorSelect As Cursor = Cursors.Cross
    Public ReadOnly ColorDontShowThisAgain As Color = Color.Gray
    Public ReadOnly recordingVideoRegion As String() = {"{width}x{height} (Full Screen)", "1920x1080", "1280x720", "1024x768", "854x480", "800x600", "640x480", "320x240", "Custom"}
    Public ReadOnly StandardRegion As String() = {"320x240   (Standard)", "640x480   (VGA)", "800x600   (SVGA)", "854x480   (Wide)", "1024x768 (XVGA)", "1280x720 (HD)", "1920x1080 (Full HD)"}
    Public ReadOnly Video_Output_Bitrate As String() = {"1000", "2000", "5000", "10000", "15000", "20000", "30000"}
    Public ReadOnly Video_Output_FPS As Object() = {"5", "10", "15", "20", "23.976", "25", "29.97", "30"}
    Public ReadOnly default_subtitle_codepage As String = "65001"
    ''' <summary>
    ''' Not ReadOnly, but Settings leaves out arrays, so this field is never read or saved.
    ''' </summary>
    Public AllFonts As String() = Nothing
    ''' <summary>
    ''' Public, not ReadOnly and not an array, so it passes the Settings filter and is written to
    ''' and read from the INI file like the settings below.
    ''' </summary>
    Public Audio_DefaultPlaybackDevice As String = ""
#End Region

#Region "Settings"
    ''' <summary>
    ''' Each field name is also its INI key, so renaming a field means a value saved under the old
    ''' name is no longer read.
    ''' </summary>
    Public Language As String = "English"
    Public AppLanguage As String = "English"
    Public AppCloseConfirm As Boolean = True
    Public AppCloseToTray As Boolean = False
    Public AppMaximized As Boolean = False
    ''' <summary>
    ''' PointConverter stores this as "0, 0" and Size below as "900, 620", using the invariant
    ''' culture so Read parses what Save wrote on any locale.
    ''' </summary>
    Public LocationFrmMain As Point = Point.Empty
    Public SizeFrmMain As New Size(900, 620)
    Public AppShowBuildInAds As Boolean = False

    Public HotkeyEnable As Boolean = True
    Public HotkeyStart As String = "F9"
    Public HotkeyPause As String = "F10"
    Public HotkeyStop As String = "F7"
    Public HotkeyBoss As String = "Ctrl+Alt+H"

    ''' <summary>
    ''' The default is computed once when the module is initialized, from dirMyVideos; Read may
    ''' replace it with a stored path.
    ''' </summary>
    Public DownloadPath As String = Path.Combine(dirMyVideos, "Download")
    Public DownloadStopConfirm As Boolean = True
    Public DownloadDeleteConfirm As Boolean = True
    Public DownloadAutoStart As Boolean = True
    Public DownloadDisableAdultWebsites As Boolean = True
    Public DownloadMaxCount As Integer = 4
    Public RecordAutoStart As Boolean = False
    Public RecordShowNotice As Boolean = True
    Public RecordDecryptHTTPS As Boolean = False
    Public RecordExcludeEnable As Boolean = False
    Public RecordExcludeType As String = ""
    Public RecordRTMPDuration As Integer = 10
    Public RecordSizeKB As Integer = 500
    ''' <summary>
    ''' The port of the stream recorder's proxy on 127.0.0.1.
    ''' </summary>
    Public RecordProxyPort As Integer = 8888
    Public SearchDuration As Integer = 0
    Public SearchShowPanel As Boolean = True
    ''' <summary>
    ''' Kept under this spelling because the name is the INI key.
    ''' </summary>
    Public SearchPaenlHeight As Integer = 0

    ''' <summary>
    ''' EnumConverter writes defined values by member name and reads names back.
    ''' </summary>
    Public YouTubeVideoFormat As GarvoVia.YouTubeVideoFormat = 0
    Public DailymotionVideoFormat As GarvoVia.DailymotionVideoFormat = 0
    Public VimeoVideoFormat As GarvoVia.VimeoVideoFormat = 0
    Public YoukuVideoFormat As Integer = 0
    Public VevoVideoFormat As Integer = 0
    Public YouTubeHDResolution As String = "720P"
    Public YouTubeWEBMResolution As String = "360P"
    Public YouTubeFLVResolution As String = "360P"
    Public YouTube3GPResolution As String = "240P"
    Public YouTube3DResolution As String = "720P"
    Public VideoFormatConfirm As Boolean = False
    Public VideoFormatShowEnableTips As Boolean = True
    Public SizeDownloadFormat As Size = Size.Empty
    Public LocationDownloadFormat As Point = Point.Empty

    Public ConvertPath As String = Path.Combine(dirMyVideos, "Convert")
    Public ConvertStopConfirm As Boolean = True
    Public ConvertDeleteConfirm As Boolean = True
    Public ConvertOpenFolder As Boolean = True
    Public ConvertFinishedPrompt As Boolean = True
    Public ConvertUseCPUCoreCount As String = "Auto"
    Public ConvertProfileFormat As String = ""
    Public ConvertPresetName As String = ""
    Public SubtitleEncoding As String = ""
    Public SubtitleFontName As String = ""
    Public SubtitleFontFile As String = ""

    Public Recording_OutputFolder As String = Path.Combine(dirMyVideos, "Record")
    Public Recording_OutputNameType As RecordingFileNameType = RecordingFileNameType.Auto
    Public Recording_ScreenVideoCodec As String = ""
    ''' <summary>
    ''' -1 is stored and read back like any other integer.
    ''' </summary>
    Public Recording_ScreenAudioCodec As Integer = -1
    Public Recording_ScreenAudioFormat As Integer = -1
    Public Recording_ScreenVideoBitrate As String = "15000"
    Public Recording_ScreenVideoFPS As String = "23.976"
    Public Recording_ShowBoundary As Boolean = True
    Public Recording_ScreenMinimize As Boolean = False
    Public Recording_ShowHotkeyTips As Boolean = True
    Public Recording_AudioDiscardSilence As Boolean = False
    Public Recording_AudioSplitBySilence As Boolean = False
    Public Recording_AudioSplitSilenceMilliseconds As String = "3000"
    Public Recording_AudioFilterEnable As Boolean = False
    Public Recording_AudioFilterSeconds As String = "5"
    Public Recording_DefaultMicrophoneDeviceName As String = ""
    Public AudioRepeater_TotalBuffer As String = "300"
    Public AudioRepeater_Priority As Integer = 0
    Public Recording_Mouse_Enable As Boolean = True
    Public Recording_Mouse_Animate_Button As Boolean = False
    Public Recording_Mouse_Animate_Click As Boolean = True
    Public Recording_Mouse_Animate_Duration As UInteger = 400
    Public Recording_Mouse_HotSpot As Boolean = False
    Public Recording_Mouse_HotSpot_Radius As Integer = 20
    ''' <summary>
    ''' UInt32Converter writes this in decimal, e.g. &amp;H80FFFF00 becomes 2164260608.
    ''' </summary>
    Public Recording_Mouse_Hotspot_Color As UInteger = &H80FFFF00UI
    Public Recording_Mouse_Left_Color As UInteger = &H80FF0000UI
    Public Recording_Mouse_Right_Color As UInteger = &H800000FFUI
#End Region

    ''' <summary>
    ''' Module members are Shared, so Public|Static finds every Public field; properties are not
    ''' fields and drop out, as do ReadOnly (IsInitOnly) fields and arrays.
    ''' </summary>
    Private Function Settings() As IEnumerable(Of FieldInfo)
        Return From f In GetType(Config).GetFields(BindingFlags.Public Or BindingFlags.Static)
               Where Not f.IsInitOnly AndAlso Not f.FieldType.IsArray
    End Function

    Public Sub Read()
        For Each f As FieldInfo In Settings()
            Try
                ' The converter follows the field's type: "True" for Boolean, "F9" for String,
                ' "900, 620" for Size.
                Dim conv As TypeConverter = TypeDescriptor.GetConverter(f.FieldType)
                ' With Nothing as the default, a missing key leaves value Nothing and the field
                ' keeps its initializer value.
                Dim value As String = INI.GetINI("Config", f.Name, Nothing, fileConfig)
                ' A value that cannot be converted throws here; only that field keeps its default,
                ' the error is logged and the loop goes on.
                If value IsNot Nothing Then f.SetValue(Nothing, conv.ConvertFromInvariantString(value))
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        Next
        ' The stored output folders may not exist on this machine, so they are created after
        ' loading; CheckDir ignores a failure.
        CheckDir(DownloadPath)
        CheckDir(ConvertPath)
        CheckDir(Recording_OutputFolder)
    End Sub

    Public Sub Save()
        ' Every setting is written, defaults included, so after one Save the file holds a key for
        ' each field that Settings returns.
        For Each f As FieldInfo In Settings()
            Try
                Dim conv As TypeConverter = TypeDescriptor.GetConverter(f.FieldType)
                INI.WriteINI("Config", f.Name, conv.ConvertToInvariantString(f.GetValue(Nothing)), fileConfig)
            Catch ex As Exception
                ' A field that fails to convert or write is skipped and the rest are still saved.
                Tools.log(ex.ToString, True)
            End Try
        Next
    End Sub
End Module
