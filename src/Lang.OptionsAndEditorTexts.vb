' Holds user-interface text in shared, auto-implemented String properties of the partial class
' Lang, grouped by name prefix into menu, opt, ve, pe and trial entries. Nothing in this
' declaration assigns them, so each one reads Nothing until other code sets it. Because they are
' Shared, each property has one value for the whole application rather than one per Lang instance.
' The class keeps no other state and runs no logic here, so readers and writers meet only through
' these properties, and the order in which text is loaded and read is up to the callers.
Partial Class Lang
    ''' <summary>
    ''' Each property is auto-implemented: Visual Basic supplies a hidden shared backing field, and
    ''' get and set do no validation, trimming or locking. Any String, including Nothing, can be
    ''' stored, and a later assignment replaces the earlier text for every reader at once.
    ''' </summary>
    Public Shared Property menuLanguage As String
    Public Shared Property menuPreferences As String
    Public Shared Property menuHelp As String
    Public Shared Property menuEnterLicense As String
    Public Shared Property menuHomePage As String
    Public Shared Property menuCheckUpdates As String
    Public Shared Property menuOnlineSupport As String
    Public Shared Property menuAbout As String
    Public Shared Property menuNewWebsite As String
    Public Shared Property menuResampleAndexport As String
    Public Shared Property menuCut As String
    Public Shared Property menuCopy As String
    Public Shared Property menuPasteAppendMode As String
    Public Shared Property menuPasteInsertMode As String
    Public Shared Property menuPasteMixMode As String
    Public Shared Property menuDeleteSelection As String
    Public Shared Property menuReduceToSelection As String
    Public Shared Property menuSelectAll As String
    Public Shared Property menuInvertSelection As String
    Public Shared Property menuTools As String
    Public Shared Property menuInsertSilence As String
    Public Shared Property menuAppendSoundFile As String
    Public Shared Property menuInsertSoundFile As String
    Public Shared Property menuMixSoundFile As String
    Public Shared Property menuOverwriteWithSoundFile As String
    Public Shared Property menuZoom As String
    Public Shared Property menuZoomToSelection As String
    Public Shared Property menuZoomToFullWaveform As String
    Public Shared Property menuZoomIn As String
    Public Shared Property menuZoomOut As String
    ''' <summary>
    ''' These option texts are plain strings, so any formatting, such as inserting a number next to
    ''' a count label, has to be done by the code that reads them. A property returns exactly what
    ''' was last stored.
    ''' </summary>
    Public Shared Property optDownloadAutoStart As String
    Public Shared Property optDownloadConfirmRemove As String
    Public Shared Property optDownloadConfirmStop As String
    Public Shared Property optDownloadDoNotShowAdultWebsite As String
    Public Shared Property optDownloadMaxCount As String
    Public Shared Property optConvertConfirmRemove As String
    Public Shared Property optConvertConfirmStop As String
    Public Shared Property optConvertOpenfolder As String
    Public Shared Property optConvertPopupPrompt As String
    Public Shared Property optConvertCPUCoreNumber As String
    Public Shared Property optVideoRecordTitle As String
    Public Shared Property optVideoRecordAutoStart As String
    Public Shared Property optVideoRecordAboveSize As String
    Public Shared Property optGeneralTitle As String
    Public Shared Property optGeneralConfirmClose As String
    Public Shared Property optGeneralShowShareButton As String
    Public Shared Property optScreenRecordingTitle As String
    Public Shared Property optScreenRecordingPlaybackDevice As String
    Public Shared Property optScreenRecordingAutoGeneFile As String
    Public Shared Property optScreenRecordingEnableHotkey As String
    Public Shared Property optScreenRecordingForScreen As String
    Public Shared Property optScreenRecordingMinimize As String
    Public Shared Property optScreenRecordingRecordMouseCursor As String
    Public Shared Property optMoreMouseCursorSettings As String
    Public Shared Property optScreenRecordingOutputVideoFormat As String
    Public Shared Property optScreenRecordingOutputAudioFormat As String
    Public Shared Property optScreenRecordingForAudio As String
    Public Shared Property optScreenRecordingSkipSilent As String
    Public Shared Property optScreenRecordingAutoSplit As String
    Public Shared Property optScreenRecordingFilter As String
    Public Shared Property optScreenRecordingAudioSettings As String
    Public Shared Property optScreenRecordingShowBoundary As String
    Public Shared Property optMouseTitle As String
    Public Shared Property optMouseAnimateMouseButtons As String
    Public Shared Property optMouseAnimateMouseClicks As String
    Public Shared Property optMouseLeftClickColor As String
    Public Shared Property optMouseRightClickColor As String
    Public Shared Property optMouseAnimationDuration As String
    Public Shared Property optMouseShowHotSpot As String
    Public Shared Property optMouseHotSpotColor As String
    Public Shared Property optMouseHotSpotSize As String
    Public Shared Property optVideoRecordShowNotice As String
    Public Shared Property optVideoRecordAboveDuration As String
    Public Shared Property optVideoRecordExcludeFileType As String
    Public Shared Property optVideoRecordCommaSeparated As String
    Public Shared Property optVideoRecordOnlyForRTMP As String
    Public Shared Property optVideoRecordDecryptHTTPS As String
    Public Shared Property optAccounts As String
    Public Shared Property optLogin As String
    Public Shared Property optPassword As String
    Public Shared Property optHidePassword As String
    Public Shared Property optShowPassword As String

    'VideoEditor
    Public Shared Property veKeepAspect As String
    ''' <summary>
    ''' The editor entries are flat properties, not nested objects. The blank lines between the
    ''' trim, crop, effect and subtitle entries only group them visually, and every entry is read
    ''' directly on Lang, as in Lang.veCrop.
    ''' </summary>
    Public Shared Property veTrim As String
    Public Shared Property veEnableTrim As String
    Public Shared Property veStartTime As String
    Public Shared Property veEndTime As String

    Public Shared Property veCrop As String
    Public Shared Property veEnableCrop As String
    Public Shared Property veOriginalSize As String
    Public Shared Property veCropAreaSize As String
    Public Shared Property vePositionCropArea As String
    Public Shared Property veLeftMargin As String
    Public Shared Property veTopMargin As String

    Public Shared Property veEffect As String
    Public Shared Property veEnableEffect As String
    Public Shared Property veContrast As String
    Public Shared Property veBrightness As String
    Public Shared Property veSaturation As String
    Public Shared Property veDelayTips As String

    Public Shared Property veSubtitle As String
    Public Shared Property veEnableSubtitle As String
    Public Shared Property vePlugIn As String
    Public Shared Property veBuildIn As String
    Public Shared Property veFont As String
    Public Shared Property veEncoding As String
    Public Shared Property vePosition As String

    'ProfileEditor
    Public Shared Property peTitle As String
    Public Shared Property peBitrate
    Public Shared Property peFrameSize As String
    Public Shared Property peWidth As String
    Public Shared Property peHeight As String
    Public Shared Property peVideoCodec As String
    Public Shared Property peFrameRate As String
    Public Shared Property peAudioCodec As String
    Public Shared Property peChannels As String
    Public Shared Property peSampleRate As String
    Public Shared Property peAlreadyExist As String
    Public Shared Property peCreateDVDFolder As String
    Public Shared Property peCreateDVDISO As String
    Public Shared Property peDVDFolderHelp As String
    Public Shared Property peDVDISOHelp As String

    Public Shared Property trialTitle As String
    ''' <summary>
    ''' Only the label text is kept here. No day count is computed or stored, so any number shown
    ''' with this text has to be combined with it by the caller.
    ''' </summary>
    Public Shared Property trialDaysLeft As String
    Public Shared Property trialExpired As String
    Public Shared Property trialExpiredDesc As String
    Public Shared Property trialLimitedOfTrialVersion As String
    ''' <summary>
    ''' The numbered limitation entries are five separate properties, not an array or list. Code
    ''' that shows them in order has to name trialLimitation1 through trialLimitation5 one by one,
    ''' and a sixth entry would need its own new property.
    ''' </summary>
    Public Shared Property trialLimitation1 As String
    Public Shared Property trialLimitation2 As String
    Public Shared Property trialLimitation3 As String
    Public Shared Property trialLimitation4 As String
    Public Shared Property trialLimitation5 As String
    ''' <summary>
    ''' Benefits1 and Benefits2 follow the same numbered pattern with no index type. Benefits is a
    ''' separate entry, so assigning it leaves the two numbered ones unchanged, and the reverse also
    ''' holds.
    ''' </summary>
    Public Shared Property Benefits As String
    Public Shared Property Benefits1 As String
    Public Shared Property Benefits2 As String


End Class
