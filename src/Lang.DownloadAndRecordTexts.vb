' Shared string properties hold one process-wide value per UI text, and a layout helper
' right-aligns a row of controls. The texts cover trial and registration prompts, update notices,
' the downloader and recorder, conversion hints, track tags, export and audio-repeater options,
' player shortcuts, iTunes info, search filters and download-format choices. Each property starts
' as Nothing until some code assigns it, and any form reading it afterwards sees the same string.
' Align2Right reads controls' current widths, so it gives correct positions only when called after
' their texts and sizes are final.
Partial Class Lang
#Region "Attributes"

    ''' <summary>
    ''' Being Shared, these properties need no Lang instance, and an assignment here replaces the
    ''' text for every reader at once.
    ''' </summary>
    Public Shared Property Benefits3 As String

    Public Shared Property Benefits4 As String

    Public Shared Property Benefits5 As String

    Public Shared Property trialLiteTitle As String

    Public Shared Property trialLiteVersionLimitation As String

    Public Shared Property trialUpgradeToPro As String

    Public Shared Property trialUpgradeToStd As String

    Public Shared Property trialStdVersionBenefits As String

    Public Shared Property trialProVersionBenefits As String

    ''' <summary>
    ''' The reg texts pair labels for the email and license inputs with the outcome messages for a
    ''' valid or rejected registration.
    ''' </summary>
    Public Shared Property regTips As String

    Public Shared Property regNote As String

    Public Shared Property regEmailAddress As String

    Public Shared Property regLicenseCode As String

    Public Shared Property regThankYou As String

    Public Shared Property regRegistredFor As String

    Public Shared Property regInvalidLicense As String

    Public Shared Property regInvalidEmail As String

    Public Shared Property upDetectedNewVersion As String

    Public Shared Property upLatestVersion As String

    ''' <summary>
    ''' The download texts below include numbered step strings, Step1 through Step4, that a caller
    ''' must show in that order to keep the steps readable.
    ''' </summary>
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

    Public Shared Property downloadAdvancedRecorderStep1 As String

    Public Shared Property downloadAdvancedRecorderStep2 As String

    Public Shared Property downloadAdvancedRecorderStep3 As String

    Public Shared Property downloadAdvancedRecorderStep4 As String

    Public Shared Property downloadFoundMediaFile As String

    Public Shared Property convertGettingStarted As String

    Public Shared Property convertGettingStarted1 As String

    Public Shared Property convertGettingStarted2 As String

    Public Shared Property convertGettingStarted3 As String

    Public Shared Property convertGettingStarted4 As String

    ''' <summary>
    ''' The record texts cover region modes, audio sources, failure messages and hotkey hints;
    ''' callers choose one region or audio string per selected mode.
    ''' </summary>
    Public Shared Property recordRecordScreen As String

    Public Shared Property recordRecordAudio As String

    Public Shared Property recordEnableAduio As String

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

    Public Shared Property recordErrorNotReady As String

    Public Shared Property recordErrorCoundNotStart As String

    Public Shared Property recordTipsHotkey_Stop As String

    Public Shared Property recordTipsHotkey_Pause As String

    Public Shared Property recordNoRecordingDevice As String

    Public Shared Property recordHowtoTips As String

    Public Shared Property TrackInfoTitle As String

    Public Shared Property TrackInfoArtist As String

    Public Shared Property TrackInfoAlbum As String

    Public Shared Property TrackInfoYear As String

    Public Shared Property TrackInfoGenre As String

    Public Shared Property TrackInfoSuccess As String

    ''' <summary>
    ''' The Export_ texts label a save dialog: range, full or selection, resample frequency and
    ''' bits, channel mode and ID3 tagging.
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

    Public Shared Property AudioRepeater_Advanced As String

    Public Shared Property AudioRepeater_AudioRepeater As String

    Public Shared Property AudioRepeater_Buffer As String

    Public Shared Property AudioRepeater_Priority As String

    Public Shared Property AudioRepeater_PriorityNormal As String

    Public Shared Property AudioRepeater_PriorityHigh As String

    Public Shared Property AudioRepeater_PriorityRealtime As String

    Public Shared Property AudioRepeater_Tips As String
    ''' <summary>
    ''' These player properties sit together without blank lines, but they behave exactly like the
    ''' ones above.
    ''' </summary>
    Public Shared Property RTMPDesc As String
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

    Public Shared Property iTunesNotAvailable As String

    Public Shared Property iTunesTitle As String

    Public Shared Property iTunesVersion As String

    Public Shared Property iTunesTracksCount As String

    Public Shared Property iTunesTracksDuration As String

    Public Shared Property searchDurationAny As String

    Public Shared Property searchDurationShort As String

    Public Shared Property searchDurationMedium As String

    Public Shared Property searchDurationLong As String

    Public Shared Property searchQualityAny As String

    Public Shared Property searchQualityHigh As String

    Public Shared Property searchNoResult As String

    ''' <summary>
    ''' The downloadFormat_ texts label selectable quality and container choices, grouped by their
    ''' yt and dy prefixes as the names stand.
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

# Region "UI utility"
    ''' <summary>
    ''' Lays out up to five controls right to left so the row ends flush with RefferItem's right
    ''' edge, changing only Left and leaving Top and sizes alone. item1 is required, and passing
    ''' Nothing for it raises a NullReferenceException on the next line. Left is relative to each
    ''' control's parent, so the reference and items should share one container for the edges to
    ''' line up.
    ''' </summary>
    Public Shared Sub Align2Right(ByVal RefferItem As Control, ByVal item1 As Control, Optional ByVal item2 As Control = Nothing, Optional ByVal item3 As Control = Nothing, Optional ByVal item4 As Control = Nothing, Optional ByVal item5 As Control = Nothing)
        ' The 5-pixel gap goes only between neighbouring items, never between item1 and the
        ' reference edge.
        Dim PaddingValue As Integer = 5 'padding 
        ' Right edge of the reference minus item1's width puts item1's right edge on it. With
        ' RefferItem at Left 100 and Width 300, the edge is 400, so an item1 of Width 80 gets Left
        ' 320.
        item1.Left = RefferItem.Left + RefferItem.Width - item1.Width
        If item2 IsNot Nothing Then
            ' Each later item sits its own width plus the gap left of the previous one. Continuing
            ' the example, an item2 of Width 60 gets Left 320 - 60 - 5 = 255, so its right edge is
            ' 315, five pixels before item1.
            item2.Left = item1.Left - item2.Width - PaddingValue

            ' The checks are nested, so a chain stops at the first Nothing. Passing item3 while
            ' item2 is Nothing leaves item3 where it was instead of placing it against item1.
            If item3 IsNot Nothing Then
                item3.Left = item2.Left - item3.Width - PaddingValue

                If item4 IsNot Nothing Then
                    item4.Left = item3.Left - item4.Width - PaddingValue

                    ' item5 is the last slot. A longer row needs another call that uses the
                    ' leftmost placed control as its reference, then aligns further items against
                    ' that control's right edge.
                    If item5 IsNot Nothing Then
                        item5.Left = item4.Left - item5.Width - PaddingValue

                    End If
                End If
            End If

        End If
    End Sub


#End Region

End Class
