' Holds the program's user-interface wording as a flat set of shared String properties grouped by
' feature, plus one shared event for announcing a language switch. Every member is Shared, so
' there is a single copy for the whole application domain, and callers read values as
' Lang.commProfile without creating an instance. Because the class is Partial, every part of Lang
' compiles into this one type, and because it is Friend, its public members can be reached only
' from this assembly. The properties are auto-implemented with no logic. They start as Nothing,
' keep whatever was last assigned, and raise nothing when set. A handler for the event reads the
' properties directly, so it sees only the values assigned before it runs.
Partial Friend Class Lang

    ''' <summary>
    ''' Being Shared, this event keeps a strong reference to every handler added with AddHandler
    ''' until RemoveHandler is called. A form that subscribes and then closes without removing its
    ''' handler therefore stays in memory and is still invoked. Visual Basic allows RaiseEvent only
    ''' inside the declaring class, so only code in a part of Lang can raise it. The parameters a
    ''' handler must accept come from the onLanguageChangedEventHandler delegate.
    ''' </summary>
    Public Shared Event onLanguageChanged As onLanguageChangedEventHandler

#Region "Common"
    ''' <summary>
    ''' Each property here has a hidden backing field and no validation, so an empty string, Nothing
    ''' or text of any length is stored and returned unchanged. Until something assigns it, reading
    ''' commProfile or any neighbour returns Nothing. Concatenating that value with &amp; yields an
    ''' empty string, but passing it to String.Format as the format throws ArgumentNullException.
    ''' </summary>
    Public Shared Property commProfile As String
    Public Shared Property commOutput As String
    Public Shared Property commDuration As String
    Public Shared Property commSize As String
    Public Shared Property commReady As String
    Public Shared Property commJobs As String
    Public Shared Property commDelay As String
    Public Shared Property commSeconds As String
    Public Shared Property commFinished As String
    Public Shared Property commFinishedTips As String
    Public Shared Property commDontShowAgain As String
    Public Shared Property commAdding As String
    Public Shared Property commCustom As String
    Public Shared Property commOriginal As String
    Public Shared Property commUnregistered As String
    Public Shared Property commRegistered As String
    Public Shared Property commShutdownTips As String
    Public Shared Property commSupportedSubtitleFiles As String
    Public Shared Property commSupportedAudioFiles As String
    Public Shared Property commIsStillRunning As String
    Public Shared Property commExitConfirm As String
    Public Shared Property commMerge As String
    Public Shared Property commVideo As String
    Public Shared Property commAudio As String
    Public Shared Property commClearConfirm As String
    Public Shared Property commStopConfirm As String
    Public Shared Property commSelectOutputFolder As String
    Public Shared Property commInvalidFontName As String
    Public Shared Property commCopiedToClipboard As String
    Public Shared Property commLearnMore As String
    Public Shared Property commFileName As String
    Public Shared Property commStatus As String
    Public Shared Property commProgress As String
    Public Shared Property commSpeed As String
    Public Shared Property commFrom As String
    Public Shared Property commLeftTime As String
    Public Shared Property commElapsedTime As String
    Public Shared Property commRemoveConfirm As String
    Public Shared Property commShowMainWindow As String
    Public Shared Property commIsConvertingExitConfirm As String
    Public Shared Property commIsDownloadingExitConfirm As String
    Public Shared Property commShutdownAfterConverting As String
    Public Shared Property commAdvertisement As String
    Public Shared Property commCodec As String
    Public Shared Property commFormat As String
    Public Shared Property commMilliseconds As String
    Public Shared Property commTechnicalSupport As String
    Public Shared Property commCloseActionTitle As String
    Public Shared Property commCloseActionMinimizeToSystemTray As String
    Public Shared Property commCloseActionExitProgram As String
    Public Shared Property commConfirmation As String
    Public Shared Property commAttention As String
    Public Shared Property commClickHere As String
    Public Shared Property commLicenseType As String
    Public Shared Property commDeleteFileFromDisk As String
    Public Shared Property commRecording As String
    Public Shared Property commAudioEditor As String
    Public Shared Property commLoadAnAudioFile As String
    Public Shared Property commPositions As String
    Public Shared Property commSelection As String
    Public Shared Property commVisibleRange As String
    Public Shared Property commEnd As String
    Public Shared Property commBegin As String
    Public Shared Property commVolume As String
    Public Shared Property commPlayback As String
    Public Shared Property commIdle As String
    Public Shared Property commNowEditing As String
    Public Shared Property commFileIncorrect As String
    Public Shared Property commFinalizing As String
    Public Shared Property commPreparing As String
    Public Shared Property commAnalyzing As String
    Public Shared Property commExporting As String
    Public Shared Property commLoading As String
    Public Shared Property commEditing As String
    Public Shared Property commExportFailed As String
    Public Shared Property commFinishedSuccessfully As String
    Public Shared Property commSoundExportedTo As String
    Public Shared Property commCannotPasteFromClipboard As String
    Public Shared Property commEnterSilenceLength As String
    Public Shared Property commShareOn As String
    Public Shared Property commShareTextSoftware As String
    Public Shared Property commDuplicateDownload As String
    Public Shared Property commRename As String
    Public Shared Property commClearComplete As String
    Public Shared Property commClearCompleteQuery As String
    Public Shared Property commSameNameError As String
    Public Shared Property commRenameError As String
    Public Shared Property commDeleteFromDisk As String
    Public Shared Property commHotkeys As String
    Public Shared Property commHotkeyBosskey As String
    ''' <summary>
    ''' None of these setters takes a lock and each property is updated by its own assignment. If
    ''' one thread assigns new wording while another thread reads, a window can end up with some
    ''' texts from the old set and some from the new.
    ''' </summary>
    Public Shared Property commPasteURL As String
#End Region

#Region "Main Tool bar ToolTips"
    ''' <summary>
    ''' The #Region lines affect only the editor and are not compiled. Members in any region are
    ''' reached the same way, for example Lang.btnSetting, and moving a property between regions
    ''' changes nothing for its callers.
    ''' </summary>
    Public Shared Property btnSetting As String
    Public Shared Property btnOpen As String
    Public Shared Property btnConvert As String
    Public Shared Property btnStop As String
    Public Shared Property btnPlay As String
    Public Shared Property btnPause As String
    Public Shared Property btnTakeSnapshot As String
    Public Shared Property btnMaxScreen As String
    Public Shared Property btnOpenFolder As String
    Public Shared Property btnOK As String
    Public Shared Property btnCancel As String
    Public Shared Property btnPreview As String
    Public Shared Property btnReset As String
    Public Shared Property btnPlaySection As String
    Public Shared Property btnCopyToClipboard As String
    Public Shared Property btnYes As String
    Public Shared Property btnNo As String
    Public Shared Property btnRegister As String
    Public Shared Property btnBuyNow As String
    Public Shared Property btnChangeLicense As String
    Public Shared Property btnShutDown As String
    Public Shared Property btnAddAudio As String
    Public Shared Property btnAddSubtitle As String
    Public Shared Property btnNoAudio As String
    Public Shared Property btnNoSubtitle As String
    Public Shared Property btnLater As String
    Public Shared Property btnDownload As String
    Public Shared Property btnScreenRecord As String
    Public Shared Property btnAddToDownload As String
    Public Shared Property btnAddToConvert As String
    Public Shared Property btnAddToiTunes As String
    Public Shared Property btnRemove As String
    Public Shared Property btnClear As String
    Public Shared Property btnAdd As String
    Public Shared Property btnVideoEdit As String
    Public Shared Property btnStart As String
    Public Shared Property btnResume As String
    Public Shared Property btnEvaluate As String
    Public Shared Property btnClose As String
    Public Shared Property btnStopRecording As String
    Public Shared Property btnEditTrackInfo As String
    Public Shared Property btnSave As String
    Public Shared Property btnLoadFile As String
    Public Shared Property btnPlayAll As String
    Public Shared Property btnPlaySelection As String
    Public Shared Property btnLoadAduioFile As String
    Public Shared Property btnGo As String
    Public Shared Property btnStartRecording As String
    Public Shared Property btnOpenSoundDialog As String
    Public Shared Property btnViewLogs As String
    Public Shared Property btnAddToMobile As String
#End Region

#Region "Main menus"
    ''' <summary>
    ''' Menu captions are stored one property per item with no hierarchy. Nothing here ties menuCut
    ''' to menuEdit or menuZoomIn to menuZoom, so which caption belongs under which menu is decided
    ''' entirely by the code that reads them.
    ''' </summary>
    Public Shared Property menuFile As String
    Public Shared Property menuAddFiles As String
    Public Shared Property menuAddBatchUrls As String
    Public Shared Property menuAddDVD As String
    Public Shared Property menuFileInformation As String
    Public Shared Property menuExit As String
    Public Shared Property menuEdit As String
    Public Shared Property menuAction As String
    Public Shared Property menuStartConverting As String
    Public Shared Property menuStopConverting As String
    Public Shared Property menuOptions As String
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
#End Region

#Region "Option Form"
    ''' <summary>
    ''' Option texts are grouped only by prefix and blank lines. For example,
    ''' optDownloadConfirmRemove and optConvertConfirmRemove are independent properties, so
    ''' assigning one leaves the other at its previous value or at Nothing.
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

    ''' <summary>
    ''' The mouse group holds nine separate String properties. Nothing here stores an actual colour,
    ''' animation duration or hot-spot size, only wording.
    ''' </summary>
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
    ''' <summary>
    ''' optHidePassword and optShowPassword are two independent strings rather than one toggled
    ''' value. A caller switching between the two states must pick the matching property itself.
    ''' </summary>
    Public Shared Property optAccounts As String
    Public Shared Property optLogin As String
    Public Shared Property optPassword As String
    Public Shared Property optHidePassword As String
    Public Shared Property optShowPassword As String
#End Region

#Region "Video Editor"
    ''' <summary>
    ''' Each section title and its enable text, such as veTrim and veEnableTrim, veCrop and
    ''' veEnableCrop, or veEffect and veEnableEffect, is a separate value. Changing a section title
    ''' therefore never changes its enable text.
    ''' </summary>
    Public Shared Property veKeepAspect As String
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
#End Region

#Region "Profile Editor"
    Public Shared Property peTitle As String
    ''' <summary>
    ''' Unlike every other member, peBitrate is declared As Object, so it accepts any value. Under
    ''' Option Strict On, a caller must convert it explicitly before using it where a String is
    ''' required. Calling ToString on it while it is still Nothing throws NullReferenceException.
    ''' </summary>
    Public Shared Property peBitrate As Object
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
#End Region

#Region "Trial"
    Public Shared Property trialTitle As String
    Public Shared Property trialDaysLeft As String
    Public Shared Property trialExpired As String
    Public Shared Property trialExpiredDesc As String
    Public Shared Property trialLimitedOfTrialVersion As String
    ''' <summary>
    ''' trialLimitation1 to trialLimitation5 are five separate properties, not an array or list, so
    ''' no code can loop over them by index. Adding a sixth limitation means declaring a new
    ''' property and naming it wherever the existing five are read.
    ''' </summary>
    Public Shared Property trialLimitation1 As String
    Public Shared Property trialLimitation2 As String
    Public Shared Property trialLimitation3 As String
    Public Shared Property trialLimitation4 As String
    Public Shared Property trialLimitation5 As String

    ''' <summary>
    ''' Benefits and Benefits1 to Benefits5 make six independent strings without the trial prefix.
    ''' Their numbering exists only in the names, and nothing here requires all five numbered
    ''' entries to be filled.
    ''' </summary>
    Public Shared Property Benefits As String
    Public Shared Property Benefits1 As String
    Public Shared Property Benefits2 As String
    Public Shared Property Benefits3 As String
    Public Shared Property Benefits4 As String
    Public Shared Property Benefits5 As String

    ''' <summary>
    ''' trialStdVersionBenefits and trialProVersionBenefits sit beside the numbered Benefits
    ''' properties but are not linked to them, so assigning one group leaves the other unchanged.
    ''' </summary>
    Public Shared Property trialLiteTitle As String
    Public Shared Property trialLiteVersionLimitation As String
    Public Shared Property trialUpgradeToPro As String
    Public Shared Property trialUpgradeToStd As String
    Public Shared Property trialStdVersionBenefits As String
    Public Shared Property trialProVersionBenefits As String
#End Region

#Region "Registration"
    ''' <summary>
    ''' Only wording lives here. regInvalidLicense and regInvalidEmail are plain strings, and
    ''' nothing in this class checks a license code or an email address.
    ''' </summary>
    Public Shared Property regTips As String
    Public Shared Property regNote As String
    Public Shared Property regEmailAddress As String
    Public Shared Property regLicenseCode As String
    Public Shared Property regThankYou As String
    Public Shared Property regRegistredFor As String
    Public Shared Property regInvalidLicense As String
    Public Shared Property regInvalidEmail As String
#End Region

#Region "Upgrade"
    ''' <summary>
    ''' Neither of these two strings holds a version number, so any version shown alongside them has
    ''' to be supplied by the caller.
    ''' </summary>
    Public Shared Property upDetectedNewVersion As String
    Public Shared Property upLatestVersion As String
#End Region

#Region "Download"
    Public Shared Property downloadEnableRecorder As String
    Public Shared Property downloadDisableRecorder As String
    Public Shared Property downloadOpenDirecotry As String
    Public Shared Property downloadEnterKeywords As String
    Public Shared Property downloadNetworkConnectionConfirm As String
    Public Shared Property downloadURLNotSupport As String
    Public Shared Property downloadRecordingTips As String
    Public Shared Property downloadUsingFirefox As String
    Public Shared Property downloadLaunchIE As String
    Public Shared Property downloadLog As String
    Public Shared Property downloadAdvancedRecorder As String
    Public Shared Property downloadAdvancedRecorderTitle As String
    Public Shared Property downloadAdvancedRecorderDesc As String
    ''' <summary>
    ''' The four step texts, downloadAdvancedRecorderStep1 to downloadAdvancedRecorderStep4, follow
    ''' the same numbered pattern as the trial groups. Their order is fixed only by the number in
    ''' each name, so a caller showing them in sequence names each one explicitly.
    ''' </summary>
    Public Shared Property downloadAdvancedRecorderStep1 As String
    Public Shared Property downloadAdvancedRecorderStep2 As String
    Public Shared Property downloadAdvancedRecorderStep3 As String
    Public Shared Property downloadAdvancedRecorderStep4 As String
    Public Shared Property downloadFoundMediaFile As String
#End Region

#Region "Convert Getting Started"
    ''' <summary>
    ''' convertGettingStarted and convertGettingStarted1 to convertGettingStarted4 make five strings
    ''' with no collection holding them. Adding a step means a new property and a new reference at
    ''' every place the steps are read.
    ''' </summary>
    Public Shared Property convertGettingStarted As String
    Public Shared Property convertGettingStarted1 As String
    Public Shared Property convertGettingStarted2 As String
    Public Shared Property convertGettingStarted3 As String
    Public Shared Property convertGettingStarted4 As String
#End Region

#Region "Record"
    Public Shared Property recordRecordScreen As String
    Public Shared Property recordRecordAudio As String
    Public Shared Property recordEnableAduio As String


    ''' <summary>
    ''' recordRecordRegion and the four region texts below it are separate from recordAudioInput and
    ''' its three source texts. Choosing a region or an audio source is done by whatever reads these
    ''' strings, not by this class.
    ''' </summary>
    Public Shared Property recordRecordRegion As String
    Public Shared Property recordAudioInput As String
    Public Shared Property recordOutputFormat As String

    Public Shared Property recordRegionCustomArea As String
    Public Shared Property recordRegionWindow As String
    Public Shared Property recordRecordAroundMouse As String
    Public Shared Property recordRegionFullScreen As String

    Public Shared Property recordSystemSound As String
    Public Shared Property recordMicrophone As String
    Public Shared Property recordBothSystemsoundAndMicrophone As String
    Public Shared Property recordVirtualSoundNotInstalled As String
    Public Shared Property recordVirtualSoundInstalledSuccess As String
    Public Shared Property recordVirtualSoundInstalledFailed As String

    Public Shared Property recordWaterMark As String

    ''' <summary>
    ''' recordTipsHotkey_Stop and recordTipsHotkey_Pause hold only wording. The key combinations
    ''' themselves are not stored in this class.
    ''' </summary>
    Public Shared Property recordErrorNotReady As String
    Public Shared Property recordErrorCoundNotStart As String
    Public Shared Property recordTipsHotkey_Stop As String
    Public Shared Property recordTipsHotkey_Pause As String
    Public Shared Property recordNoRecordingDevice As String
    Public Shared Property recordHowtoTips As String
#End Region

#Region "Track Info"
    ''' <summary>
    ''' TrackInfoSuccess is a separate message placed among the field texts. None of these
    ''' properties stores an actual tag value such as a title, artist or year.
    ''' </summary>
    Public Shared Property TrackInfoTitle As String
    Public Shared Property TrackInfoArtist As String
    Public Shared Property TrackInfoAlbum As String
    Public Shared Property TrackInfoYear As String
    Public Shared Property TrackInfoGenre As String
    Public Shared Property TrackInfoSuccess As String
#End Region

#Region "Export"
    ''' <summary>
    ''' The Export_ names use an underscore where most other groups do not. To the compiler they are
    ''' ordinary identifiers, read as Lang.Export_Title and so on. Export_Stereo and Export_Mono are
    ''' two independent strings, not one setting.
    ''' </summary>
    Public Shared Property Export_Title As String
    Public Shared Property Export_AskforFilename As String
    Public Shared Property Export_Range As String
    Public Shared Property Export_Full As String
    Public Shared Property Export_Selection As String
    Public Shared Property Export_ResampleSettings As String
    Public Shared Property Export_Frequencies As String
    Public Shared Property Export_Bits As String
    Public Shared Property Export_ID3 As String
    Public Shared Property Export_Start As String
    Public Shared Property Export_Stereo As String
    Public Shared Property Export_Mono As String
#End Region

#Region "Repeater"
    ''' <summary>
    ''' The three priority texts, Normal, High and Realtime, are wording only. No priority value or
    ''' buffer size is stored here.
    ''' </summary>
    Public Shared Property AudioRepeater_Advanced As String
    Public Shared Property AudioRepeater_AudioRepeater As String
    Public Shared Property AudioRepeater_Buffer As String
    Public Shared Property AudioRepeater_Priority As String
    Public Shared Property AudioRepeater_PriorityNormal As String
    Public Shared Property AudioRepeater_PriorityHigh As String
    Public Shared Property AudioRepeater_PriorityRealtime As String
    Public Shared Property AudioRepeater_Tips As String
#End Region

#Region "RTMP"
    ''' <summary>
    ''' RTMPDesc is the only member of its group. Like the rest, it is Nothing until assigned.
    ''' </summary>
    Public Shared Property RTMPDesc As String
#End Region

#Region "Player"
    ''' <summary>
    ''' The player group has eleven strings. Callers refer to them by exact identifier, including
    ''' PlayerShortcutKyes and PlayerNormalfSize, so renaming any of them requires changing every
    ''' reference in the same step.
    ''' </summary>
    Public Shared Property PlayerShortcutKyes As String
    Public Shared Property PlayerHalfSize As String
    Public Shared Property PlayerNormalfSize As String
    Public Shared Property PlayerDoubleSize As String
    Public Shared Property PlayerForwards As String
    Public Shared Property PlayerBackwards As String
    Public Shared Property PlayerVolumeDown As String
    Public Shared Property PlayerVolumeUp As String
    Public Shared Property PlayerPlayPause As String
    Public Shared Property PlayerMute As String
    Public Shared Property PlayerFullScreen As String
#End Region

#Region "iTunes"
    ''' <summary>
    ''' iTunesTracksCount and iTunesTracksDuration store wording only. Any count or duration
    ''' displayed next to them is provided by the caller.
    ''' </summary>
    Public Shared Property iTunesNotAvailable As String
    Public Shared Property iTunesTitle As String
    Public Shared Property iTunesVersion As String
    Public Shared Property iTunesTracksCount As String
    Public Shared Property iTunesTracksDuration As String
#End Region

#Region "Search"
    ''' <summary>
    ''' Duration has four texts (Any, Short, Medium and Long) while quality has only two (Any and
    ''' High). The class keeps no mapping from these texts to actual search parameters.
    ''' </summary>
    Public Shared Property searchDurationAny As String
    Public Shared Property searchDurationShort As String
    Public Shared Property searchDurationMedium As String
    Public Shared Property searchDurationLong As String
    Public Shared Property searchQualityAny As String
    Public Shared Property searchQualityHigh As String
    Public Shared Property searchNoResult As String
#End Region

#Region "Formats"
    ''' <summary>
    ''' The yt group has seven entries and the dy group five, each a separate String. Nothing here
    ''' links a label such as downloadFormat_yt4K or downloadFormat_dyHD720p to an actual format or
    ''' resolution.
    ''' </summary>
    Public Shared Property downloadFormat_Title As String
    Public Shared Property downloadFormat_HowToSetting As String
    Public Shared Property downloadFormat_ytHD As String
    Public Shared Property downloadFormat_ytMP4 As String
    Public Shared Property downloadFormat_ytWebM As String
    Public Shared Property downloadFormat_ytFLV As String
    Public Shared Property downloadFormat_yt3GP As String
    Public Shared Property downloadFormat_yt3D As String
    Public Shared Property downloadFormat_yt4K As String
    Public Shared Property downloadFormat_dyHD1080p As String
    Public Shared Property downloadFormat_dyHD720p As String
    Public Shared Property downloadFormat_dyHQ As String
    Public Shared Property downloadFormat_dySD As String
    Public Shared Property downloadFormat_dyLD As String
#End Region

End Class
