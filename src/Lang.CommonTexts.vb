' Holds the program's display text as one flat set of shared, read-write String properties, split
' by name prefix into three groups separated by blank lines: comm, btn and menu. Because the class
' is Partial, these declarations merge at compile time with any other Partial Class Lang parts
' into a single type, so each name may be declared only once across all of them. Being Shared,
' each property keeps one value for the whole process and is read as Lang.name without an
' instance. None has an initializer here, so each reads as Nothing unless some code assigns it.
Partial Class Lang
    ''' <summary>
    ''' The comm group opens the class. Each entry is an auto-implemented property with a public
    ''' setter, so any code in the program can replace its value at any time. Readers see the latest
    ''' assignment, with no notification and no locking between threads.
    ''' </summary>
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
    ''' <summary>
    ''' commExitConfirm, commIsConvertingExitConfirm and commIsDownloadingExitConfirm are
    ''' independent properties, so assigning one leaves the others unchanged. Code that picks among
    ''' them has to supply each value separately.
    ''' </summary>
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
    ''' <summary>
    ''' When one of these is still Nothing, VB's &amp; operator treats it as an empty string. For
    ''' example, "A" &amp; commRemoveConfirm gives "A". A member call such as
    ''' commRemoveConfirm.Length throws NullReferenceException instead.
    ''' </summary>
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
    ''' <summary>
    ''' commFinishedSuccessfully is a separate property from commFinished. Assigning either one has
    ''' no effect on the other, even though their names overlap.
    ''' </summary>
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
    Public Shared Property commPasteURL As String

    ''' <summary>
    ''' The btn group follows the same pattern as the comm group: shared, public get and set, and
    ''' Nothing by default. Only the prefix and the blank line above set it apart, and neither has
    ''' any effect on the compiled type.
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
    ''' <summary>
    ''' The property name is spelled btnLoadAduioFile, which differs from btnLoadFile, and every
    ''' reference must use exactly this spelling. Renaming it changes the member's identity, so
    ''' every use elsewhere in the program would need the same change before it compiles again.
    ''' </summary>
    Public Shared Property btnLoadAduioFile As String
    Public Shared Property btnGo As String
    Public Shared Property btnStartRecording As String
    Public Shared Property btnOpenSoundDialog As String
    Public Shared Property btnViewLogs As String
    Public Shared Property btnAddToMobile As String

    ''' <summary>
    ''' The menu group is the third and last group, declared the same way as the other two. A
    ''' caption read from here before assignment is Nothing, just like any entry in the comm or btn
    ''' groups.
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
    ''' <summary>
    ''' Any new text added after this line starts as Nothing, like every other entry, so it needs
    ''' its own assignment before it is shown. It must also use a name not already declared in any
    ''' Partial Class Lang part, or the merged type will fail to compile.
    ''' </summary>
    Public Shared Property menuOptions As String

End Class
