' Declares plain public enumerations for control buttons, resize grips, downloads, conversions,
' recordings, drawing tools, playback and app edition, each member numbered from zero in
' declaration order.
Option Explicit On
Option Strict On

''' <summary>
''' all of control buttons status
''' </summary>
Public Enum ButtonStatus
    ''' <summary>
    ''' ButtonStatus.None is 4, not 0, so an unassigned ButtonStatus variable holds LeftDown rather
    ''' than None.
    ''' </summary>
    LeftDown
    LeftUp
    RightDown
    RightUp
    None
End Enum
Public Enum SizeGrip
    None
    All
    TopLeft
    TopRight
    BottomLeft
    BottomRight
    Top
    Bottom
    Left
    Right
End Enum
Public Enum DownloadAction
    StopAndDelete
    PauseAndCutOff
End Enum
Public Enum CurveOrientation
    Left
    Right
End Enum
Public Enum Tab
    Download
    Convert
    Record
End Enum
Public Enum Orientation
    Top
    Bottom
End Enum
Public Enum ConvertStatus
    ''' <summary>
    ''' The brackets escape the Error keyword; as first member [Error] is 0, the default of any
    ''' unassigned ConvertStatus, while None is 5.
    ''' </summary>
    [Error]
    Waitting
    Converting
    Complete
    Pause
    None
End Enum
Public Enum DownloadType
    HTTP
    RTMP
    MMS
    RTSP
    WGET
    M3U8
    F4M
End Enum
Public Enum DownloadStatus
    ''' <summary>
    ''' Requesting is 0 and so the default; [Error] is 4 and Failed is 7, two distinct values.
    ''' </summary>
    Requesting
    Downloading
    Complete
    Paused
    [Error]
    Waitting
    Converting
    Failed
    Deleting
End Enum
Public Enum LastMenu
    Trim
    Crop
    Effect
    Subtitle
End Enum
Public Enum RecordingStatus
    Recording
    Completed
    Paused
    Stopped
    Mute
End Enum
Public Enum RecordingType
    Audio
    Video
End Enum
Public Enum RecordingFrom
    SystemSound
    DeviceSound
    Both
End Enum
Public Enum RecordingFileNameType
    ''' <summary>
    ''' Brackets let the keyword Auto serve as a member name; Auto is 0 and Ask is 1.
    ''' </summary>
    [Auto]
    Ask
End Enum
Public Enum MsgboxType
    Critical
    Information
    Query
End Enum
Public Enum VideoFormatWebsites
    YouTube
    Dailymotion
    Vimeo
    Youku
    Vevo
End Enum
Public Enum DrawStyle
    None
    Rectangle
    Ellipse
    Arrow
    Text
    Line
    HighLight
    ImageFilter
End Enum
Public Enum DrawToolsDockStyle
    None
    Top
    BottomUp
    Bottom
End Enum
Public Enum PlayerStatus
    Playing
    Paused
    Stopped
End Enum
Public Enum iTunesStatus
    Converting
    Complete
    [Error]
    Waitting
End Enum
Public Enum AppVersionType
    ''' <summary>
    ''' Values run 0 to 3, so Unregister is the default and later editions compare greater.
    ''' </summary>
    Unregister
    lite
    std
    pro
End Enum
