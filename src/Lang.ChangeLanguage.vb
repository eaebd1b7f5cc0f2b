' Loads one user-interface language from an XML file in the application's Lang folder into shared
' text fields, then tells listeners the text has changed. ChangeLanguage reads the sections under
' the Zenvitor root element in a fixed order and copies each attribute value, trimmed, into its
' field. After that it records the language in Config and raises onLanguageChanged, whose handlers
' read the fields again to refresh their text. A missing file, element or unguarded attribute
' throws, and the Catch falls back to English. A few attributes, and the dvd element, are
' optional; when one is absent, its field keeps whatever value it held before the call.
Imports Microsoft.VisualBasic
Imports System
Imports System.Xml
Imports System.Windows.Forms

''' <summary>
''' The delegate takes no arguments, so handlers do not receive the new text; they read it from the
''' shared fields that ChangeLanguage has just filled.
''' </summary>
Public Delegate Sub onLanguageChangedEventHandler()

Partial Class Lang
    ''' <summary>
    ''' Because the event is Shared, the whole application has one subscriber list. A successful
    ''' load raises it once, and that includes the nested English load in the Catch. A shared event
    ''' keeps a reference to each handler's target until RemoveHandler is called. A subscriber that
    ''' goes away without unsubscribing is therefore kept alive and is still called on later
    ''' language changes.
    ''' </summary>
    Public Shared Event onLanguageChanged As onLanguageChangedEventHandler

    ''' <summary>
    ''' Lang is a file name under the Lang folder, without its ".xml" extension. On success the
    ''' method sets Config.AppLanguage to Lang and raises onLanguageChanged. On any exception it
    ''' sets Config.Language and Config.AppLanguage to "English" and, unless Lang already equals
    ''' "English", calls itself once with "English".
    ''' </summary>
    Public Shared Sub ChangeLanguage(ByVal Lang As String)
        ' The Try covers every read and also the RaiseEvent at the end. An exception thrown by any
        ' event handler therefore reaches the same Catch. The language is then reset to English
        ' even though every section of the requested file was read.
        Try
            ' A new XmlDocument is built on each call, so nothing read from an earlier file
            ' remains in the document. Values from earlier calls live on only in the fields.
            Dim xml As New XmlDocument
            ' The path is the startup folder joined with a fixed subfolder. For Lang = "French" it
            ' becomes StartupPath & "\Lang\French.xml". Load throws if the file is missing or is
            ' not well-formed XML, and control goes straight to the Catch before any field has
            ' changed.
            xml.Load(Application.StartupPath + "\Lang\" + Lang + ".xml")
            ' SelectSingleNode with an absolute path returns Nothing when the element is missing.
            ' The first .Attributes access inside the With block then throws
            ' NullReferenceException, which triggers the English fallback. The same holds for
            ' every section below that is not checked for Nothing.
            Dim xnodeComm As XmlNode = xml.SelectSingleNode("/Zenvitor/Comm")
            With xnodeComm
                ' Attributes("X") returns Nothing when the element has no such attribute, so
                ' reading .Value throws. Each unguarded line is therefore a required key, and one
                ' missing key aborts the whole load. Attribute names are matched exactly, letter
                ' case included, so renaming a key here means renaming it in every language file
                ' as well.
                commProfile = .Attributes("Profile").Value.Trim
                commOutput = .Attributes("Output").Value.Trim
                commDuration = .Attributes("Duration").Value.Trim
                commSize = .Attributes("Size").Value.Trim
                commReady = .Attributes("Ready").Value.Trim
                commJobs = .Attributes("Jobs").Value.Trim
                commDelay = .Attributes("Delay").Value.Trim
                commSeconds = .Attributes("Seconds").Value.Trim
                commFinished = .Attributes("Finished").Value.Trim
                commFinishedTips = .Attributes("FinishedTips").Value.Trim
                commDontShowAgain = .Attributes("DontShowAgain").Value.Trim
                commAdding = .Attributes("Adding").Value.Trim
                commCustom = .Attributes("Custom").Value.Trim
                commOriginal = .Attributes("Original").Value.Trim
                commUnregistered = .Attributes("Unregistered").Value.Trim
                commRegistered = .Attributes("Registered").Value.Trim
                commShutdownTips = .Attributes("ShutdownTips").Value.Trim
                commSupportedSubtitleFiles = .Attributes("SupportedSubtitleFiles").Value.Trim
                commSupportedAudioFiles = .Attributes("SupportedAudioFiles").Value.Trim
                commIsStillRunning = .Attributes("IsStillRunning").Value.Trim
                commExitConfirm = .Attributes("ExitConfirm").Value.Trim
                commMerge = .Attributes("Merge").Value.Trim
                commVideo = .Attributes("Video").Value.Trim
                commAudio = .Attributes("Audio").Value.Trim
                commClearConfirm = .Attributes("ClearConfirm").Value.Trim
                commStopConfirm = .Attributes("StopConfirm").Value.Trim
                commSelectOutputFolder = .Attributes("SelectOutputFolder").Value.Trim
                commInvalidFontName = .Attributes("InvalidFontName").Value.Trim
                commCopiedToClipboard = .Attributes("CopiedToClipboard").Value.Trim
                commLearnMore = .Attributes("LearnMore").Value.Trim
                ' Trim() with parentheses is the same call as Trim without them; both remove
                ' leading and trailing white space.
                commFileName = .Attributes("FileName").Value.Trim()
                commStatus = .Attributes("Status").Value.Trim()
                commProgress = .Attributes("Progress").Value.Trim()
                commSpeed = .Attributes("Speed").Value.Trim()
                commFrom = .Attributes("From").Value.Trim()
                commLeftTime = .Attributes("LeftTime").Value.Trim()
                commElapsedTime = .Attributes("ElapsedTime").Value.Trim()
                commRemoveConfirm = .Attributes("RemoveConfirm").Value.Trim()
                commShowMainWindow = .Attributes("ShowMainWindow").Value.Trim()
                commIsConvertingExitConfirm = .Attributes("IsConvertingExitConfirm").Value.Trim()
                commIsDownloadingExitConfirm = .Attributes("IsDownloadingExitConfirm").Value.Trim()
                commShutdownAfterConverting = .Attributes("ShutdownAfterConverting").Value.Trim()
                commAdvertisement = .Attributes("Advertisement").Value.Trim()
                ' Attribute lookup is scoped to one element. This "Codec" belongs to Comm, while
                ' the "Codec" keys under PresetEdit's video and audio children fill peVideoCodec
                ' and peAudioCodec.
                commCodec = .Attributes("Codec").Value.Trim
                commFormat = .Attributes("Format").Value.Trim
                commMilliseconds = .Attributes("Milliseconds").Value.Trim
                commTechnicalSupport = .Attributes("TechnicalSupport").Value.Trim
                commCloseActionTitle = .Attributes("CloseActionTitle").Value.Trim
                commCloseActionMinimizeToSystemTray = .Attributes("CloseActionMinimizeToSystemTray").Value.Trim
                commCloseActionExitProgram = .Attributes("CloseActionExitProgram").Value.Trim
                commConfirmation = .Attributes("Confirmation").Value.Trim
                commAttention = .Attributes("Attention").Value.Trim
                commClickHere = .Attributes("ClickHere").Value.Trim
                commLicenseType = .Attributes("LicenseType").Value.Trim
                ' The file key is DeleteFromDiskAsk, not the field's name. The separate
                ' DeleteFromDisk key further down fills commDeleteFromDisk.
                commDeleteFileFromDisk = .Attributes("DeleteFromDiskAsk").Value.Trim
                ' The ellipsis is added after trimming. A file value of " Recording " gives
                ' "Recording...", and a value that already ends in "..." gives "Recording......".
                commRecording = .Attributes("Recording").Value.Trim + "..."
                commAudioEditor = .Attributes("AudioEditor").Value.Trim
                commLoadAnAudioFile = .Attributes("LoadAnAudioFile").Value.Trim
                commPositions = .Attributes("Positions").Value.Trim
                commSelection = .Attributes("Selection").Value.Trim
                commVisibleRange = .Attributes("VisibleRange").Value.Trim
                commEnd = .Attributes("End").Value.Trim
                commBegin = .Attributes("Begin").Value.Trim
                commVolume = .Attributes("Volume").Value.Trim
                commPlayback = .Attributes("Playback").Value.Trim
                commIdle = .Attributes("Idle").Value.Trim
                commNowEditing = .Attributes("NowEditing").Value.Trim
                commFileIncorrect = .Attributes("FileIncorrect").Value.Trim
                commFinalizing = .Attributes("Finalizing").Value.Trim
                commPreparing = .Attributes("Preparing").Value.Trim
                commAnalyzing = .Attributes("Analyzing").Value.Trim
                commExporting = .Attributes("Exporting").Value.Trim
                commLoading = .Attributes("Loading").Value.Trim
                commEditing = .Attributes("Editing").Value.Trim
                commExportFailed = .Attributes("ExportFailed").Value.Trim
                commFinishedSuccessfully = .Attributes("FinishedSuccessfully").Value.Trim
                commSoundExportedTo = .Attributes("SoundExportedTo").Value.Trim
                commCannotPasteFromClipboard = .Attributes("CannotPasteFromClipboard").Value.Trim
                commEnterSilenceLength = .Attributes("EnterSilenceLength").Value.Trim
                commShareOn = .Attributes("ShareOn").Value.Trim
                commShareTextSoftware = .Attributes("ShareTextSoftware").Value.Trim
                commDuplicateDownload = .Attributes("DuplicateDownload").Value.Trim
                commRename = .Attributes("Rename").Value.Trim()
                commClearComplete = .Attributes("ClearComplete").Value.Trim
                commClearCompleteQuery = .Attributes("ClearCompleteQuery").Value.Trim
                commSameNameError = .Attributes("SameNameError").Value.Trim
                commRenameError = .Attributes("RenameError").Value.Trim
                commDeleteFromDisk = .Attributes("DeleteFromDisk").Value.Trim
                ' The file key is "Hotkey", singular, while the field is commHotkeys.
                commHotkeys = .Attributes("Hotkey").Value.Trim
                commHotkeyBosskey = .Attributes("HotkeyBosskey").Value.Trim
                ' PasteURL is optional. When it is absent, commPasteURL keeps whatever value it
                ' held before this call. The inner Catch swallows any error from these lines, so
                ' this key alone can never cause the English fallback.
                Try
                    If .Attributes("PasteURL") IsNot Nothing Then
                        commPasteURL = .Attributes("PasteURL").Value.Trim
                    End If
                Catch ex As Exception
                End Try
            End With

            ' Every Button key is required except AddToMobile.
            Dim xnodeButton As XmlNode = xml.SelectSingleNode("/Zenvitor/Button")
            With xnodeButton
                btnSetting = .Attributes("Setting").Value.Trim
                btnOpen = .Attributes("Open").Value.Trim
                btnConvert = .Attributes("Convert").Value.Trim
                btnStop = .Attributes("Stop").Value.Trim
                btnPlay = .Attributes("Play").Value.Trim
                btnPause = .Attributes("Pause").Value.Trim
                btnTakeSnapshot = .Attributes("TakeSnapshot").Value.Trim
                btnMaxScreen = .Attributes("MaxScreen").Value.Trim
                btnOpenFolder = .Attributes("OpenFolder").Value.Trim
                btnOK = .Attributes("OK").Value.Trim
                btnCancel = .Attributes("Cancel").Value.Trim
                btnPreview = .Attributes("Preview").Value.Trim
                btnReset = .Attributes("Reset").Value.Trim
                btnPlaySection = .Attributes("PlaySection").Value.Trim
                btnCopyToClipboard = .Attributes("CopyToClipboard").Value.Trim
                btnYes = .Attributes("Yes").Value.Trim
                btnNo = .Attributes("No").Value.Trim
                btnRegister = .Attributes("Register").Value.Trim
                btnBuyNow = .Attributes("BuyNow").Value.Trim
                btnChangeLicense = .Attributes("ChangeLicense").Value.Trim
                btnShutDown = .Attributes("ShutDown").Value.Trim
                btnAddAudio = .Attributes("AddAudio").Value.Trim
                btnAddSubtitle = .Attributes("AddSubtitle").Value.Trim
                btnNoAudio = .Attributes("NoAudio").Value.Trim
                btnNoSubtitle = .Attributes("NoSubtitle").Value.Trim
                btnLater = .Attributes("Later").Value.Trim
                btnDownload = .Attributes("Download").Value.Trim
                btnScreenRecord = .Attributes("ScreenRecord").Value.Trim
                btnAddToDownload = .Attributes("AddToDownload").Value.Trim
                btnAddToConvert = .Attributes("AddToConvert").Value.Trim
                btnAddToiTunes = .Attributes("AddToiTunes").Value.Trim
                btnRemove = .Attributes("Remove").Value.Trim
                btnClear = .Attributes("Clear").Value.Trim
                btnAdd = .Attributes("Add").Value.Trim
                btnVideoEdit = .Attributes("VideoEdit").Value.Trim
                btnStart = .Attributes("Start").Value.Trim
                btnResume = .Attributes("Resume").Value.Trim
                btnEvaluate = .Attributes("Evaluate").Value.Trim
                btnClose = .Attributes("Close").Value.Trim
                btnStopRecording = .Attributes("StopRecording").Value.Trim
                btnEditTrackInfo = .Attributes("EditTrackInfo").Value.Trim
                btnSave = .Attributes("Save").Value.Trim
                btnLoadFile = .Attributes("LoadFile").Value.Trim
                btnPlayAll = .Attributes("PlayAll").Value.Trim
                btnPlaySelection = .Attributes("PlaySelection").Value.Trim
                btnLoadAduioFile = .Attributes("LoadAduioFile").Value.Trim
                btnGo = .Attributes("Go").Value.Trim
                btnStartRecording = .Attributes("StartRecording").Value.Trim
                btnOpenSoundDialog = .Attributes("OpenSoundDialog").Value.Trim
                btnViewLogs = .Attributes("ViewLogs").Value.Trim
                ' When AddToMobile is absent, btnAddToMobile keeps its earlier value. Switching
                ' from a language that has the key to one that lacks it leaves the earlier
                ' language's text in place.
                If .Attributes("AddToMobile") IsNot Nothing Then
                    btnAddToMobile = .Attributes("AddToMobile").Value.Trim
                End If
            End With

            ' In the Menu section only AddBatchUrls is optional; every other key here must be
            ' present.
            Dim xnodeMenu As XmlNode = xml.SelectSingleNode("/Zenvitor/Menu")
            With xnodeMenu
                menuFile = .Attributes("File").Value.Trim
                menuAddFiles = .Attributes("AddFiles").Value.Trim
                ' When AddBatchUrls is absent, menuAddBatchUrls keeps whatever value it held
                ' before this call.
                If .Attributes("AddBatchUrls") IsNot Nothing Then
                    menuAddBatchUrls = .Attributes("AddBatchUrls").Value.Trim
                End If
                menuAddDVD = .Attributes("AddDVD").Value.Trim
                menuFileInformation = .Attributes("FileInformation").Value.Trim
                menuExit = .Attributes("Exit").Value.Trim
                menuEdit = .Attributes("Edit").Value.Trim
                menuAction = .Attributes("Action").Value.Trim
                menuStartConverting = .Attributes("StartConverting").Value.Trim
                menuStopConverting = .Attributes("StopConverting").Value.Trim
                menuOptions = .Attributes("Options").Value.Trim
                menuLanguage = .Attributes("Language").Value.Trim
                menuPreferences = .Attributes("Preferences").Value.Trim
                menuHelp = .Attributes("Help").Value.Trim
                menuEnterLicense = .Attributes("EnterLicense").Value.Trim
                menuHomePage = .Attributes("HomePage").Value.Trim
                menuCheckUpdates = .Attributes("CheckUpdates").Value.Trim
                menuOnlineSupport = .Attributes("OnlineSupport").Value.Trim
                menuAbout = .Attributes("About").Value.Trim
                ' The file key is SuggestWebsite and it fills menuNewWebsite.
                menuNewWebsite = .Attributes("SuggestWebsite").Value.Trim
                menuResampleAndexport = .Attributes("ResampleAndexport").Value.Trim
                menuCut = .Attributes("Cut").Value.Trim
                menuCopy = .Attributes("Copy").Value.Trim
                menuPasteAppendMode = .Attributes("PasteAppendMode").Value.Trim
                menuPasteInsertMode = .Attributes("PasteInsertMode").Value.Trim
                menuPasteMixMode = .Attributes("PasteMixMode").Value.Trim
                menuDeleteSelection = .Attributes("DeleteSelection").Value.Trim
                menuReduceToSelection = .Attributes("ReduceToSelection").Value.Trim
                menuSelectAll = .Attributes("SelectAll").Value.Trim
                menuInvertSelection = .Attributes("InvertSelection").Value.Trim
                menuTools = .Attributes("Tools").Value.Trim
                menuInsertSilence = .Attributes("InsertSilence").Value.Trim
                menuAppendSoundFile = .Attributes("AppendSoundFile").Value.Trim
                menuInsertSoundFile = .Attributes("InsertSoundFile").Value.Trim
                menuMixSoundFile = .Attributes("MixSoundFile").Value.Trim
                menuOverwriteWithSoundFile = .Attributes("OverwriteWithSoundFile").Value.Trim
                menuZoom = .Attributes("Zoom").Value.Trim
                menuZoomToSelection = .Attributes("ZoomToSelection").Value.Trim
                menuZoomToFullWaveform = .Attributes("ZoomToFullWaveform").Value.Trim
                menuZoomIn = .Attributes("ZoomIn").Value.Trim
                menuZoomOut = .Attributes("ZoomOut").Value.Trim
            End With


            ' The Options keys up to VideoRecordOnlyForRTMP are required. DownloadMaxCount and the
            ' six keys from VideoRecordDecryptHTTPS through ShowPassword are optional.
            Dim xnodeOptions As XmlNode = xml.SelectSingleNode("/Zenvitor/Options")
            With xnodeOptions
                optDownloadAutoStart = .Attributes("DownloadAutoStart").Value.Trim
                optDownloadConfirmRemove = .Attributes("DownloadConfirmRemove").Value.Trim
                optDownloadConfirmStop = .Attributes("DownloadConfirmStop").Value.Trim
                ' The file key is DownloadHideAudltWebsite, spelled as shown, and it fills
                ' optDownloadDoNotShowAdultWebsite.
                optDownloadDoNotShowAdultWebsite = .Attributes("DownloadHideAudltWebsite").Value.Trim
                ' When DownloadMaxCount is absent, optDownloadMaxCount keeps its earlier value.
                If .Attributes("DownloadMaxCount") IsNot Nothing Then
                    optDownloadMaxCount = .Attributes("DownloadMaxCount").Value.Trim
                End If
                optConvertConfirmRemove = .Attributes("ConvertConfirmRemove").Value.Trim
                optConvertConfirmStop = .Attributes("ConvertConfirmStop").Value.Trim
                optConvertOpenfolder = .Attributes("ConvertOpenfolder").Value.Trim
                optConvertPopupPrompt = .Attributes("ConvertPopupPrompt").Value.Trim
                optConvertCPUCoreNumber = .Attributes("ConvertCPUCoreNumber").Value.Trim
                optVideoRecordTitle = .Attributes("VideoRecordTitle").Value.Trim
                optVideoRecordAutoStart = .Attributes("VideoRecordAutoStart").Value.Trim
                optVideoRecordAboveSize = .Attributes("VideoRecordAboveSize").Value.Trim
                optGeneralTitle = .Attributes("GeneralTitle").Value.Trim
                optGeneralConfirmClose = .Attributes("GeneralConfirmClose").Value.Trim
                optGeneralShowShareButton = .Attributes("GeneralShowShareButton").Value.Trim
                optScreenRecordingTitle = .Attributes("ScreenRecordingTitle").Value.Trim
                optScreenRecordingPlaybackDevice = .Attributes("ScreenRecordingPlaybackDevice").Value.Trim
                optScreenRecordingAutoGeneFile = .Attributes("ScreenRecordingAutoGeneFile").Value.Trim
                optScreenRecordingEnableHotkey = .Attributes("ScreenRecordingEnableHotkey").Value.Trim
                optScreenRecordingForScreen = .Attributes("ScreenRecordingForScreen").Value.Trim
                optScreenRecordingMinimize = .Attributes("ScreenRecordingMinimize").Value.Trim
                optScreenRecordingRecordMouseCursor = .Attributes("ScreenRecordingRecordMouseCursor").Value.Trim
                optMoreMouseCursorSettings = .Attributes("MoreMouseCursorSettings").Value.Trim
                optScreenRecordingOutputVideoFormat = .Attributes("ScreenRecordingOutputVideoFormat").Value.Trim
                optScreenRecordingOutputAudioFormat = .Attributes("ScreenRecordingOutputAudioFormat").Value.Trim
                optScreenRecordingForAudio = .Attributes("ScreenRecordingForAudio").Value.Trim
                optScreenRecordingSkipSilent = .Attributes("ScreenRecordingSkipSilent").Value.Trim
                optScreenRecordingAutoSplit = .Attributes("ScreenRecordingAutoSplit").Value.Trim
                optScreenRecordingFilter = .Attributes("ScreenRecordingFilter").Value.Trim
                optScreenRecordingAudioSettings = .Attributes("ScreenRecordingAudioSettings").Value.Trim
                optScreenRecordingShowBoundary = .Attributes("ScreenRecordingShowBoundary").Value.Trim
                optMouseTitle = .Attributes("MouseTitle").Value.Trim
                optMouseAnimateMouseButtons = .Attributes("MouseAnimateMouseButtons").Value.Trim
                optMouseAnimateMouseClicks = .Attributes("MouseAnimateMouseClicks").Value.Trim
                optMouseLeftClickColor = .Attributes("MouseLeftClickColor").Value.Trim
                optMouseRightClickColor = .Attributes("MouseRightClickColor").Value.Trim
                optMouseAnimationDuration = .Attributes("MouseAnimationDuration").Value.Trim
                optMouseShowHotSpot = .Attributes("MouseShowHotSpot").Value.Trim
                optMouseHotSpotColor = .Attributes("MouseHotSpotColor").Value.Trim
                optMouseHotSpotSize = .Attributes("MouseHotSpotSize").Value.Trim
                optVideoRecordShowNotice = .Attributes("VideoRecordShowNotice").Value.Trim
                optVideoRecordAboveDuration = .Attributes("VideoRecordAboveDuration").Value.Trim
                optVideoRecordExcludeFileType = .Attributes("VideoRecordExcludeFileType").Value.Trim
                optVideoRecordCommaSeparated = .Attributes("VideoRecordCommaSeparated").Value.Trim
                optVideoRecordOnlyForRTMP = .Attributes("VideoRecordOnlyForRTMP").Value.Trim
                ' Each of these six optional keys is checked on its own, so a file may contain any
                ' subset of them. A missing key leaves its field unchanged.
                If .Attributes("VideoRecordDecryptHTTPS") IsNot Nothing Then
                    optVideoRecordDecryptHTTPS = .Attributes("VideoRecordDecryptHTTPS").Value.Trim
                End If
                If .Attributes("Accounts") IsNot Nothing Then
                    optAccounts = .Attributes("Accounts").Value.Trim
                End If
                If .Attributes("Login") IsNot Nothing Then
                    optLogin = .Attributes("Login").Value.Trim
                End If
                If .Attributes("Password") IsNot Nothing Then
                    optPassword = .Attributes("Password").Value.Trim
                End If
                If .Attributes("HidePassword") IsNot Nothing Then
                    optHidePassword = .Attributes("HidePassword").Value.Trim
                End If
                If .Attributes("ShowPassword") IsNot Nothing Then
                    optShowPassword = .Attributes("ShowPassword").Value.Trim
                End If
            End With

            ' VideoEdit supplies its own KeepAspect attribute and is also the parent that the four
            ' child lookups below search.
            Dim xnodeVideoEdit As XmlNode = xml.SelectSingleNode("/Zenvitor/VideoEdit")
            With xnodeVideoEdit
                veKeepAspect = .Attributes("KeepAspect").Value.Trim
            End With

            ' The relative path "trim" selects the first child element of VideoEdit named trim,
            ' not a match anywhere in the document. If the child is missing, the With block
            ' throws, just as for the top-level sections.
            Dim xnodetrim As XmlNode = xnodeVideoEdit.SelectSingleNode("trim")
            With xnodetrim
                veTrim = .Attributes("Trim").Value.Trim
                veEnableTrim = .Attributes("EnableTrim").Value.Trim
                veStartTime = .Attributes("StartTime").Value.Trim
                veEndTime = .Attributes("EndTime").Value.Trim
            End With

            ' The crop child of VideoEdit must exist, and all seven of its attributes are
            ' required.
            Dim xnodecrop As XmlNode = xnodeVideoEdit.SelectSingleNode("crop")
            With xnodecrop
                veCrop = .Attributes("Crop").Value.Trim
                veEnableCrop = .Attributes("EnableCrop").Value.Trim
                veOriginalSize = .Attributes("OriginalSize").Value.Trim
                veCropAreaSize = .Attributes("CropAreaSize").Value.Trim
                vePositionCropArea = .Attributes("PositionCropArea").Value.Trim
                veLeftMargin = .Attributes("LeftMargin").Value.Trim
                veTopMargin = .Attributes("TopMargin").Value.Trim
            End With

            ' The effect child is read the same way. Its DelayTips value gets extra handling for
            ' line breaks.
            Dim xnodeeffect As XmlNode = xnodeVideoEdit.SelectSingleNode("effect")
            With xnodeeffect
                veEffect = .Attributes("Effect").Value.Trim
                veEnableEffect = .Attributes("EnableEffect").Value.Trim
                veContrast = .Attributes("Contrast").Value.Trim
                veBrightness = .Attributes("Brightness").Value.Trim
                veSaturation = .Attributes("Saturation").Value.Trim
                ' Line breaks written literally inside an XML attribute come back as spaces after
                ' attribute normalization, so the file uses a marker instead. For example,
                ' "Wait[#NewLine#]Then play" becomes "Wait", CR LF, "Then play". The marker is
                ' replaced after trimming, so a break at either end of the value is kept.
                veDelayTips = .Attributes("DelayTips").Value.Trim.Replace("[#NewLine#]", vbCrLf)
            End With

            ' The subtitle child must exist, and all seven of its attributes are required.
            Dim xnodesubtitle As XmlNode = xnodeVideoEdit.SelectSingleNode("subtitle")
            With xnodesubtitle
                veSubtitle = .Attributes("Subtitle").Value.Trim
                veEnableSubtitle = .Attributes("EnableSubtitle").Value.Trim
                vePlugIn = .Attributes("PlugIn").Value.Trim
                veBuildIn = .Attributes("BuildIn").Value.Trim
                veFont = .Attributes("Font").Value.Trim
                veEncoding = .Attributes("Encoding").Value.Trim
                vePosition = .Attributes("Position").Value.Trim
            End With

            ' PresetEdit is read for its own three attributes and is then used as the parent for
            ' the video, audio and dvd lookups.
            Dim xnodePresetEdit As XmlNode = xml.SelectSingleNode("/Zenvitor/PresetEdit")
            With xnodePresetEdit
                peTitle = .Attributes("Title").Value.Trim
                peBitrate = .Attributes("Bitrate").Value.Trim
                peAlreadyExist = .Attributes("AlreadyExist").Value.Trim
            End With

            ' The video child's Codec goes to peVideoCodec. The audio child's Codec, below, goes
            ' to peAudioCodec.
            Dim xnodevideo As XmlNode = xnodePresetEdit.SelectSingleNode("video")
            With xnodevideo
                peFrameSize = .Attributes("FrameSize").Value.Trim
                peWidth = .Attributes("Width").Value.Trim
                peHeight = .Attributes("Height").Value.Trim
                peVideoCodec = .Attributes("Codec").Value.Trim
                peFrameRate = .Attributes("FrameRate").Value.Trim
            End With

            ' The audio child must exist, with its Codec, Channels and SampleRate attributes.
            Dim xnodeaudio As XmlNode = xnodePresetEdit.SelectSingleNode("audio")
            With xnodeaudio
                peAudioCodec = .Attributes("Codec").Value.Trim
                peChannels = .Attributes("Channels").Value.Trim
                peSampleRate = .Attributes("SampleRate").Value.Trim
            End With

            ' The dvd element is optional, and its absence leaves all four pe DVD fields
            ' unchanged. When it is present, all four attributes are required, and a missing one
            ' throws into the English fallback.
            Dim xnodedvd As XmlNode = xnodePresetEdit.SelectSingleNode("dvd")
            If xnodedvd IsNot Nothing Then
                With xnodedvd
                    peCreateDVDFolder = .Attributes("CreateDVDFolder").Value.Trim
                    peCreateDVDISO = .Attributes("CreateDVDISO").Value.Trim
                    peDVDFolderHelp = .Attributes("DVDFolderHelp").Value.Trim
                    peDVDISOHelp = .Attributes("DVDISOHelp").Value.Trim
                End With
            End If


            ' The Trial section fills the trial fields and the Benefits through Benefits5 fields;
            ' every key here is required.
            Dim xnodeTrial As XmlNode = xml.SelectSingleNode("/Zenvitor/Trial")
            With xnodeTrial
                trialTitle = .Attributes("Title").Value.Trim
                trialLimitedOfTrialVersion = .Attributes("LimitedOfTrialVersion").Value.Trim
                Benefits = .Attributes("Benefits").Value.Trim
                Benefits1 = .Attributes("Benefits1").Value.Trim()
                Benefits2 = .Attributes("Benefits2").Value.Trim()
                Benefits3 = .Attributes("Benefits3").Value.Trim()
                Benefits4 = .Attributes("Benefits4").Value.Trim()
                Benefits5 = .Attributes("Benefits5").Value.Trim()
                trialLimitation1 = .Attributes("Limitation1").Value.Trim
                trialLimitation2 = .Attributes("Limitation2").Value.Trim
                trialLimitation3 = .Attributes("Limitation3").Value.Trim
                trialLimitation4 = .Attributes("Limitation4").Value.Trim
                trialLimitation5 = .Attributes("Limitation5").Value.Trim
                trialLiteTitle = .Attributes("LiteTitle").Value.Trim
                trialLiteVersionLimitation = .Attributes("LiteVersionLimitation").Value.Trim
                trialUpgradeToPro = .Attributes("UpgradeToPro").Value.Trim
                trialUpgradeToStd = .Attributes("UpgradeToStd").Value.Trim
                trialStdVersionBenefits = .Attributes("StdVersionBenefits").Value.Trim
                trialProVersionBenefits = .Attributes("ProVersionBenefits").Value.Trim
                trialDaysLeft = .Attributes("DaysLeft").Value.Trim
                trialExpired = .Attributes("Expired").Value.Trim
                trialExpiredDesc = .Attributes("ExpiredDesc").Value.Trim
            End With

            ' The Reg section supplies eight required keys, including RegistredFor spelled as
            ' shown.
            Dim xnodereg As XmlNode = xml.SelectSingleNode("/Zenvitor/Reg")
            With xnodereg
                regTips = .Attributes("Tips").Value.Trim
                regNote = .Attributes("Note").Value.Trim
                regEmailAddress = .Attributes("EmailAddress").Value.Trim
                regLicenseCode = .Attributes("LicenseCode").Value.Trim
                regThankYou = .Attributes("ThankYou").Value.Trim
                regRegistredFor = .Attributes("RegistredFor").Value.Trim
                regInvalidLicense = .Attributes("InvalidLicense").Value.Trim
                regInvalidEmail = .Attributes("InvalidEmail").Value.Trim
            End With

            ' The file key is NewVersion and it fills upDetectedNewVersion.
            Dim xnodeUpdates As XmlNode = xml.SelectSingleNode("/Zenvitor/Updates")
            With xnodeUpdates
                upDetectedNewVersion = .Attributes("NewVersion").Value.Trim
                upLatestVersion = .Attributes("LatestVersion").Value.Trim
            End With

            ' The Download section is entirely required; EnterKeywords gets the same ellipsis
            ' treatment as Recording in Comm.
            Dim xnodeDownload As XmlNode = xml.SelectSingleNode("/Zenvitor/Download")
            With xnodeDownload
                downloadEnableRecorder = .Attributes("EnableRecorder").Value.Trim
                downloadDisableRecorder = .Attributes("DisableRecorder").Value.Trim
                downloadOpenDirecotry = .Attributes("OpenDirecotry").Value.Trim
                ' "..." is appended after trimming, so " Search " becomes "Search...".
                downloadEnterKeywords = .Attributes("EnterKeywords").Value.Trim + "..."
                downloadNetworkConnectionConfirm = .Attributes("NetworkConnectionConfirm").Value.Trim()
                downloadURLNotSupport = .Attributes("URLNotSupport").Value.Trim()
                downloadRecordingTips = .Attributes("RecordingTips").Value.Trim
                downloadUsingFirefox = .Attributes("UsingFirefox").Value.Trim
                downloadLaunchIE = .Attributes("LaunchIE").Value.Trim
                downloadLog = .Attributes("Log").Value.Trim
                downloadAdvancedRecorder = .Attributes("AdvancedRecorder").Value.Trim
                downloadAdvancedRecorderTitle = .Attributes("AdvancedRecorderTitle").Value.Trim
                downloadAdvancedRecorderDesc = .Attributes("AdvancedRecorderDesc").Value.Trim
                downloadAdvancedRecorderStep1 = .Attributes("AdvancedRecorderStep1").Value.Trim
                downloadAdvancedRecorderStep2 = .Attributes("AdvancedRecorderStep2").Value.Trim
                downloadAdvancedRecorderStep3 = .Attributes("AdvancedRecorderStep3").Value.Trim
                downloadAdvancedRecorderStep4 = .Attributes("AdvancedRecorderStep4").Value.Trim
                downloadFoundMediaFile = .Attributes("FoundMediaFile").Value.Trim
            End With

            ' The Convert section holds five required entries, GettingStarted and GettingStarted1
            ' through GettingStarted4.
            Dim xnodeConvert As XmlNode = xml.SelectSingleNode("/Zenvitor/Convert")
            With xnodeConvert
                convertGettingStarted = .Attributes("GettingStarted").Value.Trim
                convertGettingStarted1 = .Attributes("GettingStarted1").Value.Trim
                convertGettingStarted2 = .Attributes("GettingStarted2").Value.Trim
                convertGettingStarted3 = .Attributes("GettingStarted3").Value.Trim
                convertGettingStarted4 = .Attributes("GettingStarted4").Value.Trim
            End With

            ' In RecordScreen every key is required except HowtoTips, which keeps its earlier
            ' value when absent.
            Dim xnodeRecordScreen As XmlNode = xml.SelectSingleNode("/Zenvitor/RecordScreen")
            With xnodeRecordScreen
                recordRecordScreen = .Attributes("RecordScreen").Value.Trim
                recordRecordAudio = .Attributes("RecordAudio").Value.Trim
                recordEnableAduio = .Attributes("EnableAduio").Value.Trim
                recordRecordRegion = .Attributes("RecordRegion").Value.Trim
                recordAudioInput = .Attributes("AudioInput").Value.Trim
                recordOutputFormat = .Attributes("OutputFormat").Value.Trim
                recordRegionCustomArea = .Attributes("RegionCustomArea").Value.Trim
                recordRegionWindow = .Attributes("RegionWindow").Value.Trim
                recordRecordAroundMouse = .Attributes("RecordAroundMouse").Value.Trim
                recordRegionFullScreen = .Attributes("RegionFullScreen").Value.Trim
                recordSystemSound = .Attributes("SystemSound").Value.Trim
                recordMicrophone = .Attributes("Microphone").Value.Trim
                recordBothSystemsoundAndMicrophone = .Attributes("BothSystemsoundAndMicrophone").Value.Trim
                recordVirtualSoundNotInstalled = .Attributes("VirtualSoundNotInstalled").Value.Trim
                recordVirtualSoundInstalledSuccess = .Attributes("VirtualSoundInstalledSuccess").Value.Trim
                recordVirtualSoundInstalledFailed = .Attributes("VirtualSoundInstalledFailed").Value.Trim
                recordWaterMark = .Attributes("WaterMark").Value.Trim
                recordErrorNotReady = .Attributes("ErrorNotReady").Value.Trim
                recordErrorCoundNotStart = .Attributes("ErrorCoundNotStart").Value.Trim
                recordTipsHotkey_Stop = .Attributes("TipsHotkey_Stop").Value.Trim
                recordTipsHotkey_Pause = .Attributes("TipsHotkey_Pause").Value.Trim
                recordNoRecordingDevice = .Attributes("NoRecordingDevice").Value.Trim
                If .Attributes("HowtoTips") IsNot Nothing Then
                    recordHowtoTips = .Attributes("HowtoTips").Value.Trim
                End If
            End With

            ' Title here is TrackInfo's own attribute. The Title keys under Trial, PresetEdit,
            ' Export, iTunes and DownloadVideoFormat are separate and fill separate fields.
            Dim xnodeTrackInfo As XmlNode = xml.SelectSingleNode("/Zenvitor/TrackInfo")
            With xnodeTrackInfo
                TrackInfoTitle = .Attributes("Title").Value.Trim
                TrackInfoArtist = .Attributes("Artist").Value.Trim
                TrackInfoAlbum = .Attributes("Album").Value.Trim
                TrackInfoYear = .Attributes("Year").Value.Trim
                TrackInfoGenre = .Attributes("Genre").Value.Trim
                TrackInfoSuccess = .Attributes("Success").Value.Trim
            End With

            ' Selection and Start also appear as keys elsewhere (Comm, Button), but each lookup is
            ' scoped to Export, so these values come only from this element.
            Dim xnodeExport As XmlNode = xml.SelectSingleNode("/Zenvitor/Export")
            With xnodeExport
                Export_Title = .Attributes("Title").Value.Trim
                Export_AskforFilename = .Attributes("AskforFilename").Value.Trim
                Export_Range = .Attributes("Range").Value.Trim
                Export_Full = .Attributes("Full").Value.Trim
                Export_Selection = .Attributes("Selection").Value.Trim
                Export_ResampleSettings = .Attributes("ResampleSettings").Value.Trim
                Export_Frequencies = .Attributes("Frequencies").Value.Trim
                Export_Bits = .Attributes("Bits").Value.Trim
                Export_ID3 = .Attributes("ID3").Value.Trim
                Export_Start = .Attributes("Start").Value.Trim
                Export_Stereo = .Attributes("Stereo").Value.Trim
                Export_Mono = .Attributes("Mono").Value.Trim
            End With

            ' All eight AudioRepeater keys are required.
            Dim xnodeAudioRepeater As XmlNode = xml.SelectSingleNode("/Zenvitor/AudioRepeater")
            With xnodeAudioRepeater
                AudioRepeater_Advanced = .Attributes("Advanced").Value.Trim
                AudioRepeater_AudioRepeater = .Attributes("AudioRepeater").Value.Trim
                AudioRepeater_Buffer = .Attributes("Buffer").Value.Trim
                AudioRepeater_Priority = .Attributes("Priority").Value.Trim
                AudioRepeater_PriorityNormal = .Attributes("PriorityNormal").Value.Trim
                AudioRepeater_PriorityHigh = .Attributes("PriorityHigh").Value.Trim
                AudioRepeater_PriorityRealtime = .Attributes("PriorityRealtime").Value.Trim
                AudioRepeater_Tips = .Attributes("Tips").Value.Trim
            End With

            ' RTMP has a single attribute and is read without a With block. A missing element
            ' makes xnodertmp Nothing and throws on the Attributes access.
            Dim xnodertmp As XmlNode = xml.SelectSingleNode("/Zenvitor/RTMP")
            RTMPDesc = xnodertmp.Attributes("Desc").Value.Trim

            ' The lines below name xnodePlayer directly instead of using the leading dot, but they
            ' read the same node, so they behave exactly like the other With blocks.
            Dim xnodePlayer As XmlNode = xml.SelectSingleNode("/Zenvitor/Player")
            With xnodePlayer
                PlayerShortcutKyes = xnodePlayer.Attributes("ShortcutKyes").Value.Trim
                PlayerHalfSize = xnodePlayer.Attributes("HalfSize").Value.Trim
                PlayerNormalfSize = xnodePlayer.Attributes("NormalfSize").Value.Trim
                PlayerDoubleSize = xnodePlayer.Attributes("DoubleSize").Value.Trim
                PlayerForwards = xnodePlayer.Attributes("Forwards").Value.Trim
                PlayerBackwards = xnodePlayer.Attributes("Backwards").Value.Trim
                PlayerVolumeDown = xnodePlayer.Attributes("VolumeDown").Value.Trim
                PlayerVolumeUp = xnodePlayer.Attributes("VolumeUp").Value.Trim
                PlayerPlayPause = xnodePlayer.Attributes("PlayPause").Value.Trim
                PlayerMute = xnodePlayer.Attributes("Mute").Value.Trim
                PlayerFullScreen = xnodePlayer.Attributes("FullScreen").Value.Trim
            End With


            ' All five iTunes keys are required.
            Dim xnodeiTunes As XmlNode = xml.SelectSingleNode("/Zenvitor/iTunes")
            With xnodeiTunes
                iTunesTitle = xnodeiTunes.Attributes("Title").Value.Trim
                iTunesNotAvailable = xnodeiTunes.Attributes("NotAvailable").Value.Trim
                iTunesVersion = xnodeiTunes.Attributes("Version").Value.Trim
                iTunesTracksCount = xnodeiTunes.Attributes("TracksCount").Value.Trim
                iTunesTracksDuration = xnodeiTunes.Attributes("TracksDuration").Value.Trim
            End With

            ' All seven Search keys are required.
            Dim xnodeSearch As XmlNode = xml.SelectSingleNode("/Zenvitor/Search")
            With xnodeSearch
                searchDurationAny = .Attributes("DurationAny").Value.Trim
                searchDurationShort = .Attributes("DurationShort").Value.Trim
                searchDurationMedium = .Attributes("DurationMedium").Value.Trim
                searchDurationLong = .Attributes("DurationLong").Value.Trim
                searchQualityAny = .Attributes("QualityAny").Value.Trim
                searchQualityHigh = .Attributes("QualityHigh").Value.Trim
                searchNoResult = .Attributes("NoResult").Value.Trim
            End With


            ' Every DownloadVideoFormat key is required except yt4K.
            Dim xnodeDownloadVideoFormat As XmlNode = xml.SelectSingleNode("/Zenvitor/DownloadVideoFormat")
            With xnodeDownloadVideoFormat
                downloadFormat_Title = .Attributes("Title").Value.Trim
                downloadFormat_HowToSetting = .Attributes("HowToSetting").Value.Trim
                downloadFormat_ytHD = .Attributes("ytHD").Value.Trim
                downloadFormat_ytMP4 = .Attributes("ytMP4").Value.Trim
                downloadFormat_ytWebM = .Attributes("ytWebM").Value.Trim
                downloadFormat_ytFLV = .Attributes("ytFLV").Value.Trim
                downloadFormat_yt3GP = .Attributes("yt3GP").Value.Trim
                downloadFormat_yt3D = .Attributes("yt3D").Value.Trim
                downloadFormat_dyHD1080p = .Attributes("dyHD1080p").Value.Trim
                downloadFormat_dyHD720p = .Attributes("dyHD720p").Value.Trim
                downloadFormat_dyHQ = .Attributes("dyHQ").Value.Trim
                downloadFormat_dySD = .Attributes("dySD").Value.Trim
                downloadFormat_dyLD = .Attributes("dyLD").Value.Trim
                ' yt4K is optional and, unlike every other value here, is stored without Trim, so
                ' any white space around it in the file is kept.
                If .Attributes("yt4K") IsNot Nothing Then downloadFormat_yt4K = .Attributes("yt4K").Value
            End With

            ' This runs only after every section has been read without error, so
            ' Config.AppLanguage is never set to a language whose load threw earlier. It is set
            ' before the event, so handlers already see the new value.
            Config.AppLanguage = Lang

            ' Handlers run one after another on the calling thread before ChangeLanguage returns;
            ' with no subscribers the statement does nothing.
            RaiseEvent onLanguageChanged()
        Catch ex As Exception
            ' The saved language is reset and English is loaded in full so the shared text fields
            ' do not keep a mix of old and new values. If English itself fails, nothing more is
            ' tried.
            Config.Language = "English"
            ' The fallback sets Config.Language as well as Config.AppLanguage, while the success
            ' path sets only AppLanguage.
            Config.AppLanguage = "English"
            ' This guard limits the fallback to one nested call. Without it, a broken English file
            ' would make the method call itself until the stack overflowed.
            If Lang <> "English" Then
                ' The nested call reloads every section from English.xml. If that succeeds, it
                ' sets AppLanguage and raises onLanguageChanged, so subscribers refresh with
                ' English text. If it fails, no event is raised for either attempt.
                ChangeLanguage("English")
            End If
        End Try
    End Sub
End Class
