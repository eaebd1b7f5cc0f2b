' Manages a queue of media files to convert: files arrive by the open dialog, drag-drop or
' Add(array), are wrapped as ctl_convert_item rows on a worker thread, and are placed in
' PanelConvertItems on the UI thread through Invoke calls to Do_Something. An embedded player
' previews the selected row, while frmPlayer and frmEditVideo open it in separate windows.
' Starting a run switches the UI, then DoConvert walks the rows on a background thread, creating
' one Converter.Convert per row in the shared field vc and optionally merging the finished
' outputs. At the end, Change_Button_Status_When_Stop_Convert restores the UI on the UI thread.
' The flags isConverting, GlobalConvertStop and AleardyShowedFinishedPrompt are shared by the
' start, stop and finish paths and decide which of them shows a prompt.
#Region "Imports"
Imports System.Threading
Imports System.Xml
Imports System.Xml.XPath
Imports StreamingVideoRecorder.Zenvitor
#End Region

Public Class ctl_VideoConvert

#Region "Properties"

#Region "Define structures"
    ''' <summary>
    ''' State of the embedded preview player. PlayVideo, PauseVideo, StopVideo and the
    ''' ShowPlayedTime handler set it, and callers compare it with Stopped to decide whether to stop
    ''' playback before editing, removing or opening a full player.
    ''' </summary>
    Public Property PlayingStatus As PlayerStatus = PlayerStatus.Stopped
    ''' <summary>
    ''' Row currently loaded in the embedded player, taken from the first selected row when playback
    ''' starts from Stopped. StopVideo clears it, and _remove compares it by reference to stop
    ''' playback before that row leaves the panel.
    ''' </summary>
    Public Property PlayingListViewItem As ctl_convert_item = Nothing
    ''' <summary>
    ''' Rebuilt by StartMerge for each merge. It carries the profile, the preset, and the output
    ''' paths and durations of the rows that finished.
    ''' </summary>
    Private VideoMergeInfo As StreamingVideoRecorder.Zenvitor.VideoMergeInfo = Nothing
    ''' <summary>
    ''' Converter of the job now running. It is replaced for every row in DoConvert_Thread and again
    ''' for the merge in StartMerge, so _remove, Clear and DoStopConvert always stop whichever job
    ''' was created last.
    ''' </summary>
    Private vc As Converter.Convert = Nothing
#End Region

#Region "When empty form, drag file into ListView"

    ''' <summary>
    ''' Pending batch for AddFiles. Drag-drop appends to it, while the dialog and Add(array) replace
    ''' it. The worker reads it and sets it back to Nothing after its loop completes.
    ''' </summary>
    Private AddFiles_FileNames() As String = Nothing
#End Region

    ''' <summary>
    ''' Set by DoStopConvert and Clear. DoConvert checks it before each row and before merging, and
    ''' the stop path uses it to skip the finished summary. Change_Button_Status_When_Start_Convert
    ''' clears it at the start of every run.
    ''' </summary>
    Public GlobalConvertStop As Boolean = False

    '避免重复弹窗
    Private AleardyShowedFinishedPrompt As Boolean = False

    '使左侧广告能消失
    Private isRefreshMain As Boolean = False

    '执行委托
    Private DoSomething As New delegateDoSomething(AddressOf Do_Something)
    ''' <summary>
    ''' Worker threads pass this delegate to Invoke so that Do_Something runs on the UI thread.
    ''' ActionType picks the case, and Args carries that case's payload (a file name, a row, a
    ''' message or a count).
    ''' </summary>
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)

#Region "btnAdd will not load profile xml repeatedly"

    ''' <summary>
    ''' True from the start of a run until it stops. It switches btnConvert between start and stop,
    ''' decides which controls and menu entries are enabled, and blocks the profile popup from
    ''' opening.
    ''' </summary>
    Public Property isConverting As Boolean = False

#End Region

#Region "Load video to Trackbar"

#End Region

#End Region

#Region "Initialize Language"
    '第一次保存设置的时候调用
    Public Sub Init()
        ' The profile popup is filled before the output path is shown, so the saved format and
        ' preset are selected from the profile data just read.
        Init_Profile()
        txtOutPath.Text = Config.ConvertPath
    End Sub
    ''' <summary>
    ''' Reapplies every visible text in the current language. It then recomputes the layouts that
    ''' depend on text width, because a longer label or title moves the panels and buttons next to
    ''' it.
    ''' </summary>
    Public Sub ChangeLanguageText()
        btnAdd.Title = Lang.btnAdd
        btnRemove.Title = Lang.btnRemove
        btnClear.Title = Lang.btnClear
        btnVideoEdit.Title = Lang.btnVideoEdit
        cbMergeToOneFile.Text = Lang.commMerge

        lblProfile.Text = Lang.commProfile & Func.Colon
        lblOutput.Text = Lang.commOutput & Func.Colon

        btnSetting.Title = Lang.btnSetting
        btnOpen.Title = Lang.btnOpen

        'Convert item
        If isConverting Then
            ' A language change during a run keeps the button showing Stop, matching isConverting.
            btnConvert.Title = Lang.btnStop
        Else
            btnConvert.Title = Lang.btnStart
        End If

        cbShutdownAfterConverting.Text = Lang.commShutdownAfterConverting

        ' The toolbar buttons are laid out again after their titles change, because the widths of
        ' the new texts may differ.
        Lang.Layout(btnAdd, btnRemove, btnClear, btnVideoEdit, Nothing, Nothing)

        ' If the merge checkbox would extend past the panel's right edge when placed after
        ' btnVideoEdit, it is laid out after the button; otherwise it is aligned to the right. For
        ' example, with Left 300, Width 100 and a 150 px checkbox, 550 exceeds a 500 px panel, so
        ' Layout is used.
        If (btnVideoEdit.Left + btnVideoEdit.Width + cbMergeToOneFile.Width > PanelConvertItems.Width) Then
            Lang.Layout(btnVideoEdit, cbMergeToOneFile, Nothing, Nothing, Nothing, Nothing)
        Else
            Lang.Align2Right(PanelConvertItems, cbMergeToOneFile, Nothing, Nothing, Nothing, Nothing)
        End If

        '右键菜单
        AddFilesToolStripMenuItem.Text = Lang.menuAddFiles
        RemoveSelectedToolStripMenuItem.Text = Lang.btnRemove
        ClearToolStripMenuItem.Text = Lang.btnClear
        PlayToolStripMenuItem.Text = Lang.btnPlay
        VideoEditToolStripMenuItem.Text = Lang.btnVideoEdit
        StartConvertToolStripMenuItem.Text = Lang.menuStartConverting
        StopConvertToolStripMenuItem.Text = Lang.menuStopConverting
        FileInformationToolStripMenuItem.Text = Lang.menuFileInformation
        ViewLogsToolStripMenuItem.Text = Lang.btnViewLogs & "..."
        menuITunes.Text = Lang.btnAddToiTunes & "..."

        lblConvert_Output.Text = Lang.commReady

        Ctl_getting_started1.ChangeLanguageText()
        RefreshJobs()

        With PanelConvertItems
            ' Every child of the panel is cast to ctl_convert_item. A child of another type would
            ' raise InvalidCastException here, and this method has no handler for it.
            For Each item As ctl_convert_item In .Controls
                If item.llAudio.Enabled Then
                    ' Tag "no" marks links that currently show the no-audio or no-subtitle choice.
                    ' Only those links get the translated text, so a link showing a chosen track
                    ' keeps its name.
                    If item.llAudio.Tag = "no" Then item.llAudio.Text = Lang.btnNoAudio
                End If
                If item.llSubtitle.Enabled Then
                    If item.llSubtitle.Tag = "no" Then item.llSubtitle.Text = Lang.btnNoSubtitle
                End If
                With item
                    .ResetSubtitleTextLocation()
                    For Each subitem As ctl_menu_item In .cmsAudio.Items
                        Select Case subitem.EventType
                            Case ctl_menu_item.ToolStripMenuItemEventType.audio_no
                                subitem.Text = Lang.btnNoAudio
                            Case ctl_menu_item.ToolStripMenuItemEventType.audio_subtitle
                                subitem.Text = Lang.btnAddSubtitle
                        End Select
                    Next
                    For Each subitem As ctl_menu_item In .cmsSubtitle.Items
                        Select Case subitem.EventType
                            ' The subtitle menu reuses the audio_no and audio_subtitle event
                            ' types, mapped to the subtitle wording.
                            Case ctl_menu_item.ToolStripMenuItemEventType.audio_no
                                subitem.Text = Lang.btnNoSubtitle
                            Case ctl_menu_item.ToolStripMenuItemEventType.audio_subtitle
                                subitem.Text = Lang.btnAddSubtitle
                        End Select
                    Next
                End With
            Next
        End With

        ' Both input panels start 5 px after the wider of the two labels, so they line up. For
        ' example, label right edges of 60 and 72 put both panels at Left 77.
        Dim tempWidth As Integer = Math.Max(lblProfile.Right, lblOutput.Right)
        panelProfile.Left = tempWidth + 5
        panelOutput.Left = tempWidth + 5

        btnSetting.Left = btnConvert.Left - btnSetting.Width - 5
        btnOpen.Left = btnConvert.Left - btnOpen.Width - 5
        '这两行必须放在设置btnSetting.Left = btnConvert.Left - btnSetting.Width - 5的后面 13-10-29
        panelProfile.Width = btnSetting.Left - panelProfile.Left - 5
        ' The width fills the gap up to the button on the same row. For example, btnConvert.Left
        ' 600 and btnOpen.Width 80 give btnOpen.Left 515, and with panelOutput.Left 77 the width
        ' becomes 433.
        panelOutput.Width = btnOpen.Left - panelOutput.Left - 5

        ' The popup follows the profile panel's new left edge, so it stays aligned after the
        ' relabel.
        ctlProfile.Left = panelProfile.Left

        ' The download link appears only when Config.AppShowBuildInAds is set.
        llDownloadDVDBurner.Visible = Config.AppShowBuildInAds
        llDownloadDVDBurner.Text = App.langDVDCreator

        '13-10-31
        lblPlayedTime.Left = player_trackbar.Right - lblPlayedTime.Width
    End Sub
#End Region

#Region "Video Converter Setting"
    ''' <summary>
    ''' Reads the profile data, keeps it in the shared Func.ProfileConvert, and fills the ctlProfile
    ''' popup from it. The popup is placed directly above panelProfile, hidden, and set to the
    ''' format and preset saved in Config. Any failure is logged, which can leave the popup partly
    ''' set up.
    ''' </summary>
    Private Sub Init_Profile()
        Try
            '初始化ProfileCombobox和Preset Combobox
            Dim oProfile As New Converter.Profile
            Func.ProfileConvert = oProfile.ReadProfile
            With ctlProfile
                .LoadProfile(Func.ProfileConvert)
                .Height = .ProfileLeftHeigh + 4
                AddHandler .PresetRightClick, AddressOf onPresetClick
                ' Top minus the popup's own height places its bottom edge on panelProfile's top,
                ' so the popup opens upward over the list.
                .Location = New Point(panelProfile.Left, panelProfile.Top - .Height)
                ProfileHide()
                .InitSelectedProfileAndPreset(Config.ConvertProfileFormat, Config.ConvertPresetName)
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Video Edit"
    ''' <summary>
    ''' Opens a modal frmEditVideo for each selected row. Playback is stopped first so the editor
    ''' does not compete with the embedded player.
    ''' </summary>
    Private Sub VideoEdit(Optional ByVal EditSubtitles As Boolean = False)
        Try
            ProfileHide()
            With PanelConvertItems
                For Each item As ctl_convert_item In .Controls
                    If item.Selected Then
                        If PlayingStatus <> PlayerStatus.Stopped Then
                            StopVideo()
                        End If
                        If EditSubtitles Then
                            ' The row records LastMenu.Subtitle, and frmEditVideo receives this
                            ' with the item.
                            item.LastMenuNav = LastMenu.Subtitle
                        End If
                        Dim ev As New frmEditVideo(item)
                        ' ShowDialog blocks, so if several rows were selected their editors would
                        ' open one after another.
                        ev.ShowDialog()
                    End If
                Next item
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Refresh DataGrid when remove or add any item to list view"
    ''' <summary>
    ''' The job count is the number of rows in the panel. It is refreshed on every add, removal and
    ''' language change.
    ''' </summary>
    Public Sub RefreshJobs()
        ToolStripStatusLabelJobs.Text = String.Format("{0}: {1}", Lang.commJobs, PanelConvertItems.Controls.Count)
    End Sub
#End Region

#Region "Advertise"
    ''' <summary>
    ''' Puts the stretched advertising image back in the preview area and stops playback. It is used
    ''' when the list becomes empty.
    ''' </summary>
    Private Sub ShowAD()
        lblTitle.Text = Lang.commAdvertisement
        picAD.Visible = True
        picAD.SizeMode = PictureBoxSizeMode.StretchImage
        picAD.Image = My.Resources.ad
        StopVideo()
    End Sub
#End Region

#Region "Hide or Show ConvertButton"

    Private Sub DisableConvertButton()
        btnConvert.Enabled = False
    End Sub

    Private Sub EnableConvertButton()
        btnConvert.Enabled = True
    End Sub
#End Region

#Region "Video player function"
    ''' <summary>
    ''' Switches between three player states. From Stopped, it loads the first selected row into the
    ''' player, sizes the trackbar and starts playing. From Playing or Paused, it only pauses or
    ''' resumes.
    ''' </summary>
    Private Sub PlayOrPauseVideo()
        Try
            ProfileHide()
            Select Case PlayingStatus
                Case PlayerStatus.Paused
                    PlayVideo()
                Case PlayerStatus.Playing
                    PauseVideo()
                Case PlayerStatus.Stopped
                    For Each item As ctl_convert_item In PanelConvertItems.Controls
                        If item.Selected Then
                            PlayingListViewItem = item
                            With PlayingListViewItem
                                lblTitle.Text = .SafeName
                                MediaPlayer.MediaInfo = .MediaInfo
                                MediaPlayer.MediaType = .MediaFileType
                                ' The player is given the row's effect, subtitle, audio and crop
                                ' settings, so the preview reflects the edits made in
                                ' frmEditVideo.
                                MediaPlayer.Mplayer.CreatMplayerArguments(.MediaInfo, .Effect, .Subtitle, .Audio, .Crop, True, 100)
                                Dim duration As String = .MediaInfo.General.Item(0).PlayTime
                                ' PlayTime is divided by 1000 to give the trackbar range in
                                ' seconds, because ShowPlayedTime reports seconds. For example,
                                ' "125000" gives 125. A half second is rounded to the nearest even
                                ' number, so "90500" gives 90. An empty or non-numeric value falls
                                ' back to 100.
                                If duration <> "" AndAlso IsNumeric(duration) Then
                                    player_trackbar.Maximum = duration / 1000
                                Else
                                    player_trackbar.Maximum = 100
                                End If
                                btnPlay.Enabled = True
                                lblPlayedTime.Text = String.Format("{0} / {1}", Tools.FormatTimeFromSecondsToHHMMSS(0), Tools.FormatTimeFromSecondsToHHMMSS(player_trackbar.Maximum))
                            End With
                            PlayVideo()
                            ' Only the first selected row is loaded.
                            Exit For
                        End If
                    Next item
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless the player is Playing, so calling it while paused or stopped has no
    ''' effect.
    ''' </summary>
    Private Sub PauseVideo()
        If PlayingStatus = PlayerStatus.Playing Then
            MediaPlayer.Mplayer.Pause()
            PlayingStatus = PlayerStatus.Paused
        End If
    End Sub
    ''' <summary>
    ''' Resumes a paused player with the same Pause call that paused it. Otherwise it starts a fresh
    ''' playback with the crop overlay reset, then hides the preview image and the advert and
    ''' enables the stop, full-screen and trackbar controls.
    ''' </summary>
    Private Sub PlayVideo()
        Try
            With MediaPlayer.Mplayer
                If .PlayStatus = Mplayer.MediaStatus.Paused Then
                    .Pause()
                    PlayingStatus = PlayerStatus.Playing
                    Exit Sub
                End If
                ' Each fresh start uses a new CropInfo with the crop overlay off, so a crop shown
                ' earlier does not carry over.
                MediaPlayer.cInfo = New CropInfo
                MediaPlayer.ShowCrop = False
                MediaPlayer.Init()
                .Play()
                picPreviewImage.Visible = False
                picAD.Visible = False
                PlayingStatus = PlayerStatus.Playing
                player_trackbar.Enabled = True
                btnStop.Enabled = True
                btnFull.Enabled = True
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Stops the player and resets its controls. The play button stays enabled only while the list
    ''' still has rows to play.
    ''' </summary>
    Private Sub StopVideo()
        Try
            MediaPlayer.Mplayer.Stop()
            PlayingStatus = PlayerStatus.Stopped
            player_trackbar.Enabled = False
            btnStop.Enabled = False
            picAD.Visible = True
            PlayingListViewItem = Nothing
            If PanelConvertItems.Controls.Count > 0 Then
                btnPlay.Enabled = True
            Else
                btnPlay.Enabled = False
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Drag file into ListView"

    ''' <summary>
    ''' Keeps only dropped paths whose lower-cased extension matches an entry in Func.extNameAll.
    ''' For example, "Clip.MP4" is compared as ".mp4". The matches are appended to any batch already
    ''' pending, and AddFiles is then called.
    ''' </summary>
    Private Sub ListView_Convert_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelConvertItems.DragDrop, Ctl_getting_started1.DragDrop
        Try
            Dim FullNames() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim fileExt As String
            Dim FileName As String
            For i As Integer = 0 To FullNames.Length - 1
                FileName = FullNames(i)
                fileExt = System.IO.Path.GetExtension(FileName).ToLower
                For Each ext As String In Func.extNameAll
                    If fileExt = ext Then
                        ' The array grows by one for each match. For example, from Nothing it
                        ' becomes length 1, and the new path goes into index 0.
                        ReDim Preserve AddFiles_FileNames(If(AddFiles_FileNames Is Nothing, 0, AddFiles_FileNames.Length))
                        AddFiles_FileNames(AddFiles_FileNames.Length - 1) = FileName
                    End If
                Next
            Next
            ' Called even when nothing matched. AddFiles does nothing while the batch is still
            ' Nothing.
            AddFiles()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the link cursor only for file drops. Other data keeps the default effect, so the drop
    ''' is refused.
    ''' </summary>
    Private Sub ListView_Convert_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanelConvertItems.DragEnter, Ctl_getting_started1.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop, True) Then
                e.Effect = DragDropEffects.Link
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Add file(s)"
    ''' <summary>
    ''' Replaces any pending batch with the files picked in the dialog. Config.filter limits which
    ''' files the dialog shows.
    ''' </summary>
    Public Sub Add()
        ProfileHide()
        Dim OpenDialog As Windows.Forms.OpenFileDialog
        Try
            OpenDialog = New OpenFileDialog
            With OpenDialog
                .Multiselect = True
                .Filter = Config.filter
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    AddFiles_FileNames = .FileNames
                    AddFiles()
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <param name="FullNames">One string array contains Absolutely path of Input files</param>
    Public Sub Add(ByVal FullNames() As String)
        Try
            AddFiles_FileNames = FullNames
            AddFiles()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the getting-started panel, starts the worker, then shows frmConvert_AddingFile
    ''' modally. ShowDialog returns when the worker invokes the close case, and until then the modal
    ''' window blocks other input on the owner.
    ''' </summary>
    Private Sub AddFiles()
        If Not AddFiles_FileNames Is Nothing Then
            Ctl_getting_started1.Visible = False
            Dim AddFileThread As New Threading.Thread(AddressOf _add_files)
            AddFileThread.Start()
            frmConvert_AddingFile.Owner = frmMain
            frmConvert_AddingFile.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' 当前方法会引起假死，所以单独放到一个进程中，不能再次进行拖动
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _add_files()
        ' Layout is suspended here and resumed by the close case on the UI thread, so the panel is
        ' laid out once after all the rows are added.
        Try
            PanelConvertItems.SuspendLayout()
            For Each FullName As String In AddFiles_FileNames
                ' Invoke waits until the UI thread has shown the current file name before the
                ' worker goes on.
                Invoke(DoSomething, "show_loading_files_window", FullName)
                ' The row is created here on the worker thread. A row whose IsValidMediaFile is
                ' false is dropped without being added.
                Dim item As New ctl_convert_item(FullName, True)
                If item.IsValidMediaFile Then
                    Me.Invoke(DoSomething, "add_convert_item_to_PanelConvertItems", item)
                End If
            Next
            ' Clearing the batch means a later drag-drop starts a new batch instead of appending
            ' to this one.
            AddFiles_FileNames = Nothing
            Me.Invoke(DoSomething, "close_loading_files_window", Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            ' On failure the progress window is closed before the error is shown, so the message
            ' is not hidden behind it. Files after the failing one are not processed.
            Me.Invoke(DoSomething, "close_loading_files_window", Nothing)
            Me.Invoke(DoSomething, "show_error_window", ex.Message)
        End Try
    End Sub

#End Region

#Region "Remove the selected item(s)"

    ''' <summary>
    ''' Removes each selected row, asking first when Config.ConvertDeleteConfirm is set. Afterwards
    ''' it selects the last remaining row, or resets the player and toolbar to the empty-list state.
    ''' </summary>
    Private Sub Remove()
        Dim RemoveSelected As Boolean = False
        With PanelConvertItems
            For Each item As ctl_convert_item In .Controls
                If item.Selected Then
                    If Config.ConvertDeleteConfirm Then
                        If Tools.MsgBox.Show(Lang.commRemoveConfirm, MsgboxType.Query, True) = Windows.Forms.DialogResult.Yes Then
                            _remove(item)
                            RemoveSelected = True
                            ' The state of the message box checkbox is inverted into the setting,
                            ' so ticking it turns off later confirmations.
                            Config.ConvertDeleteConfirm = Not Tools.MsgBox.isChecked
                        End If
                    Else
                        _remove(item)
                        RemoveSelected = True
                    End If
                End If
            Next item
            If RemoveSelected = True Then
                .Refresh()
                If .Controls.Count > 0 Then
                    ' The last row becomes the selection, so the player and info panel always have
                    ' a row to act on after a removal.
                    With CType(.Controls.Item(.Controls.Count - 1), ctl_convert_item)
                        .Selected = True
                    End With
                    CanEnableMerge()
                Else
                    ' With no rows left, every control that needs a row is disabled and the
                    ' getting-started panel returns.
                    btnPlay.Enabled = False
                    btnStop.Enabled = False
                    btnFull.Enabled = False
                    btnVideoEdit.Enabled = False
                    btnRemove.Enabled = False
                    lblTitle.Text = ""
                    btnClear.Enabled = False
                    DisableConvertButton()
                    Ctl_getting_started1.Visible = True
                    rtbFileInformation.Text = ""
                    ShowAD()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Stops the running converter if this row is the one converting, and stops playback if the
    ''' player holds it. After removing the row it recomputes the merge flags, because the first row
    ''' acts as the merge base.
    ''' </summary>
    Private Sub _remove(ByVal item As ctl_convert_item)
        With PanelConvertItems
            .SuspendLayout()
            If isConverting Then
                If item.ConvertStatus = ConvertStatus.Converting Then
                    If Not vc Is Nothing Then
                        vc.StopConvert()
                    End If
                End If
            End If
            If PlayingStatus < PlayerStatus.Stopped Then
                ' The row is compared by reference, so playback stops only when the player holds
                ' this exact row.
                If PlayingListViewItem Is item Then StopVideo()
            End If
            .Controls.Remove(item)
            If cbMergeToOneFile.Checked AndAlso _
               .Controls.Count > 0 Then
                ' With merging on and at least two rows left, the first row is unflagged and the
                ' rest are flagged. For example, three rows give False, True, True. With one row
                ' left, that row is unflagged.
                If .Controls.Count >= 2 Then
                    For n As Integer = 0 To .Controls.Count - 1
                        With CType(.Controls.Item(n), ctl_convert_item)
                            If n = 0 Then
                                .isMergedChecked = False
                            Else
                                .isMergedChecked = True
                            End If
                        End With
                    Next
                Else
                    For Each convertItem As ctl_convert_item In .Controls
                        convertItem.isMergedChecked = False
                    Next
                End If
            End If
            .ResumeLayout()
        End With
    End Sub

#End Region

#Region "Clear all listview convert item"
    ''' <summary>
    ''' Always asks before clearing; unlike Remove it passes False and reads no "don't ask again"
    ''' state. It empties the list, resets the player and toolbar, and sets GlobalConvertStop so a
    ''' running DoConvert loop ends.
    ''' </summary>
    Private Sub Clear()
        If Tools.MsgBox.Show(Lang.commClearConfirm, MsgboxType.Query, False) = Windows.Forms.DialogResult.Yes Then
            Try
                ' Each removed row raises ControlRemoved, so the job count and the info panel
                ' update through PanelConvertItems_ControlAdded.
                PanelConvertItems.Controls.Clear()
                lblTitle.Text = ""
                rtbFileInformation.Text = ""
                ShowAD()
                btnPlay.Enabled = False
                btnRemove.Enabled = False
                btnVideoEdit.Enabled = False
                btnClear.Enabled = False
                cbMergeToOneFile.Enabled = False
                DisableConvertButton()
                If isConverting Then
                    If Not vc Is Nothing Then
                        vc.StopConvert()
                        GlobalConvertStop = True
                    End If
                End If
                Ctl_getting_started1.Visible = True
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End If

    End Sub
#End Region

#Region "Event of folder buttons"

    ''' <summary>
    ''' Opens the folder saved in Config.ConvertPath, which may differ from the text box until a
    ''' browse or a run saves it.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.MyClick
        Tools.OpenFolder(Config.ConvertPath)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim NewOutDir As String = Tools.ShowFolderBrowserDialog()
        ' An empty result means the dialog was cancelled, and the current path stays unchanged.
        If NewOutDir = "" Then Exit Sub
        txtOutPath.Text = NewOutDir
        Config.ConvertPath = txtOutPath.Text.Trim
    End Sub

#Region "Mouse event of Button"

    ''' <summary>
    ''' The play, stop and browse buttons each swap between pressed, hover and normal images on
    ''' these mouse events.
    ''' </summary>
    Private Sub btnPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPlay.MouseDown
        btnPlay.Image = My.Resources.play_bt3
    End Sub

    Private Sub btnPlay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlay.MouseEnter
        btnPlay.Image = My.Resources.play_bt12
    End Sub

    Private Sub btnPlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlay.MouseLeave
        btnPlay.Image = My.Resources.play_bt1
    End Sub

    Private Sub btnPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnPlay.MouseUp
        btnPlay.Image = My.Resources.play_bt1
    End Sub

    ''' <summary>
    ''' Stop button images: stop3 while pressed, stop2 on hover, stop1 otherwise.
    ''' </summary>
    Private Sub btnStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStop.MouseDown
        btnStop.Image = My.Resources.stop3
    End Sub

    Private Sub btnStop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.MouseEnter
        btnStop.Image = My.Resources.stop2
    End Sub

    Private Sub btnStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.MouseLeave
        btnStop.Image = My.Resources.stop1
    End Sub

    Private Sub btnStop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnStop.MouseUp
        btnStop.Image = My.Resources.stop1
    End Sub

    ''' <summary>
    ''' Browse button images: browse3 while pressed, browse2 on hover, browse1 otherwise.
    ''' </summary>
    Private Sub btnBrowse_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBrowse.MouseDown
        btnBrowse.Image = My.Resources.browse3
    End Sub

    Private Sub btnBrowse_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseEnter
        btnBrowse.Image = My.Resources.browse2
    End Sub

    Private Sub btnBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.Image = My.Resources.browse1
    End Sub

    Private Sub btnBrowse_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBrowse.MouseUp
        btnBrowse.Image = My.Resources.browse1
    End Sub

#End Region

#End Region

#Region "Player"

#Region "Show Played Time"
    ''' <summary>
    ''' Runs on each position report from the player. It moves the trackbar unless the user is
    ''' dragging it, and updates the elapsed/total text. A report of 0 seconds while the player is
    ''' Stopped is treated as the end of playback, and the controls return to the stopped look.
    ''' </summary>
    Private Sub MediaPlayer_ShowPlayedTime(ByVal sender As ctl_player, ByVal time_sec As Integer, ByVal time_str As String) Handles MediaPlayer.ShowPlayedTime
        Try
            ' TrackBar.Value must lie between 0 and Maximum. A reported second above the rounded
            ' duration raises ArgumentOutOfRangeException, which is caught and logged below.
            If canScrollTrackbarByMediaPlayer Then player_trackbar.Value = time_sec
            lblPlayedTime.Text = String.Format("{0} / {1}", Tools.FormatTimeFromSecondsToHHMMSS(time_sec), Tools.FormatTimeFromSecondsToHHMMSS(player_trackbar.Maximum))

            ' The player's end is detected by both conditions together. Playback is stopped, and
            ' the preview image is shown again in place of the last frame.
            If time_sec = 0 And MediaPlayer.Mplayer.PlayStatus = Mplayer.MediaStatus.Stopped Then
                btnStop.Enabled = False
                player_trackbar.Enabled = False
                PlayingStatus = PlayerStatus.Stopped
                picPreviewImage.Visible = True
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Button"

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        ' The popup is hidden first, as it is before every player action.
        ProfileHide()
        StopVideo()
    End Sub
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        ' The same toggle as the context menu's Play entry.
        PlayOrPauseVideo()
    End Sub
    ''' <summary>
    ''' Opens the full-screen player for the row now playing, stopping the embedded player first.
    ''' When nothing is playing, it uses the first selected row. With no row at all, FullItem stays
    ''' Nothing and the exception is logged.
    ''' </summary>
    Private Sub btnFull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFull.Click
        Try
            Dim FullItem As ctl_convert_item = Nothing
            If Not PlayingStatus = PlayerStatus.Stopped Then
                FullItem = PlayingListViewItem
                StopVideo()
            Else
                For Each item As ctl_convert_item In PanelConvertItems.Controls
                    If item.Selected Then
                        FullItem = item
                        Exit For
                    End If
                Next
            End If
            Dim FullPlayer As New frmPlayer
            With FullPlayer
                .Init(FullItem.MediaInfo, FullItem.PreviewImage)
                FullPlayer.Show()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#End Region

#Region "Get the selected item after mouse click"

    ''' <summary>
    ''' A row's own play request opens it in a separate frmPlayer window. Any embedded playback is
    ''' stopped first so the two players do not run together.
    ''' </summary>
    Private Sub ConvertItem_PlaySelectedItem(ByVal sender As ctl_convert_item)
        Try
            If Not PlayingStatus = PlayerStatus.Stopped Then
                StopVideo()
            End If
            Dim SelectedItem As New frmPlayer
            With SelectedItem
                .Init(sender.MediaInfo, sender.PreviewImage)
                SelectedItem.Show()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps a single selection by deselecting every other row. While the player is stopped, it
    ''' shows the new row's title and duration and fills the info panel. The edit, add, remove and
    ''' output controls are enabled only when no run is active.
    ''' </summary>
    Private Sub ConvertItem_SelectedChanged(ByVal sender As ctl_convert_item, ByVal selected As Boolean)
        Try
            With PanelConvertItems
                For Each item As ctl_convert_item In .Controls
                    If Not item Is sender Then
                        item.Selected = False
                    End If
                Next

                ' While a video is playing, its title and time stay on screen instead of those of
                ' the newly selected row.
                If PlayingStatus = PlayerStatus.Stopped Then
                    lblTitle.Text = sender.SafeName
                    lblPlayedTime.Text = String.Format("{0} / {1}", Tools.FormatTimeFromSecondsToHHMMSS(0), Tools.FormatTimeFromSecondsToHHMMSS(sender.DurationSeconds))
                End If
                btnVideoEdit.Enabled = Not isConverting
                btnAdd.Enabled = Not isConverting
                btnRemove.Enabled = Not isConverting
                btnBrowse.Enabled = Not isConverting
                txtOutPath.Enabled = Not isConverting
                btnPlay.Enabled = True
                btnFull.Enabled = True

                Try
                    ' The info panel lists the file name, the first video stream, and every audio
                    ' stream in order. This has its own handler so a failure here still lets the
                    ' preview image update below.
                    With sender.MediaInfo
                        rtbFileInformation.Text = ""
                        ShowFileInformation(Color.Blue, "# " & IO.Path.GetFileName(.General(0).CompleteName) & " #")
                        If .VideoCount > 0 Then
                            ShowFileInformation(Color.Black, "## Video Information ##")
                            ShowFileInformation(Color.Gray, .Video(0).Inform)
                        End If
                        If .AudioCount > 0 Then
                            ShowFileInformation(Color.Black, "## Audio Information ##")
                            For i As Integer = 0 To .AudioCount - 1
                                ShowFileInformation(Color.Gray, .Audio(i).Inform)
                            Next
                        End If
                    End With
                Catch ex As Exception
                    Tools.log(ex.ToString, True)
                End Try
                ' While the advert area is showing, the selected row's preview image replaces the
                ' advert, zoomed to fit.
                If picAD.Visible Then
                    picAD.SizeMode = PictureBoxSizeMode.Zoom
                    picAD.Image = sender.PreviewImage
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the colour at the insertion point, then appends one line, so each call adds a coloured
    ''' line after the earlier text.
    ''' </summary>
    Private Sub ShowFileInformation(ByVal textColor As Color, ByVal content As String)
        With rtbFileInformation
            .SelectionColor = textColor
            .AppendText(content & vbCrLf)
        End With
    End Sub
    ''' <summary>
    ''' Acts on the current selection through Remove, not on sender itself.
    ''' </summary>
    Private Sub ConvertItem_Delete(ByVal sender As ctl_convert_item)
        Try
            Remove()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' 当添加的视频文件超过1个且不是音频文件的时候，才能使选择合并文件夹可用
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CanEnableMerge() As Boolean
        Try
            '判断是否可以合并视频
            Dim CanMerge As Boolean = True
            ' Merging needs at least two rows and no row that is audio-only. When it is not
            ' allowed, the checkbox is disabled and unchecked. For example, three rows with one
            ' audio file uncheck it, and CheckedChanged then clears the flags on rows 1 and 2.
            If PanelConvertItems.Controls.Count >= 2 Then
                For Each item As ctl_convert_item In PanelConvertItems.Controls
                    If item.MediaFileType = Mplayer.MediaFileType.AudioOnly Then
                        CanMerge = False
                        Exit For
                    End If
                Next
            Else
                CanMerge = False
            End If
            If CanMerge = True Then
                cbMergeToOneFile.Enabled = True
            Else
                cbMergeToOneFile.Enabled = False
                cbMergeToOneFile.Checked = False
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Function

#End Region

#Region "Do something for multiple threads"

    ''' <summary>
    ''' Dispatcher run on the UI thread by Invoke from worker threads and converter callbacks. Each
    ''' case is one UI action. A string matching no case does nothing, and errors are logged.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Try
            Select Case ActionType
                Case "show_loading_files_window"
                    ' Shows the current file in the adding window and starts TimerGetPreview. Each
                    ' tick invokes the kill case, which only disables the timer again, so it fires
                    ' once per started file.
                    frmConvert_AddingFile.FileName = Args.ToString
                    TimerGetPreview.Enabled = True
                Case "close_loading_files_window"
                    Try
                        ' The rows are laid out here, on the UI thread, once the files are in.
                        PanelConvertItems.ResumeLayout()
                        ' Closing the modal window makes ShowDialog in AddFiles return.
                        frmConvert_AddingFile.Close()
                    Catch ex As Exception
                    End Try
                Case "show_error_window"
                    Tools.MsgBox.Show(Args.ToString, MsgboxType.Critical, False)
                Case "show_shutdown_window_after_converting"
                    Try
                        ' The main form is brought forward before the shutdown tips dialog opens
                        ' over it.
                        frmMain.ActiveMe()
                        Dim frmShutDown As New frmShutdownTips
                        frmShutDown.Owner = frmMain
                        frmShutDown.ShowDialog()
                    Catch ex As Exception
                        Tools.log(ex.ToString, True)
                    End Try
                Case "add_convert_item_to_PanelConvertItems"
                    Try
                        ' Args must be a ctl_convert_item. It takes the subtitle defaults from
                        ' Config and the merge flag from the checkbox, and the handlers here
                        ' receive its selection, delete and play events.
                        Dim item As ctl_convert_item = Args
                        With item
                            .Parent = PanelConvertItems
                            .Subtitle.FontName = Config.SubtitleFontName
                            .Subtitle.FontPath = Config.SubtitleFontFile
                            .Subtitle.Encoding = Config.SubtitleEncoding
                            .isConverting = False
                            .isMergedChecked = cbMergeToOneFile.Checked
                            AddHandler .SelectedChanged, AddressOf ConvertItem_SelectedChanged
                            AddHandler .Delete, AddressOf ConvertItem_Delete
                            AddHandler .PlaySelectedItem, AddressOf ConvertItem_PlaySelectedItem
                        End With
                        With PanelConvertItems
                            ' After the add, the new row is selected only if no row was selected,
                            ' so the first file added becomes the selection and later additions
                            ' leave it alone.
                            .SuspendLayout()
                            .Controls.Add(item)
                            Dim Selected As Boolean = False
                            For Each i As ctl_convert_item In .Controls
                                If i.Selected Then
                                    Selected = True
                                    Exit For
                                End If
                            Next
                            If Not Selected Then item.Selected = True
                            .ResumeLayout()
                            .Refresh()
                            item.Refresh()
                        End With
                        ' Merge eligibility is rechecked for the new row set, and the convert and
                        ' clear buttons are enabled now that a row exists.
                        CanEnableMerge()
                        EnableConvertButton()
                        btnClear.Enabled = True
                        ' The flag makes this full repaint happen once for the life of the
                        ' control, on the first row added.
                        If Not isRefreshMain Then
                            Me.Refresh()
                            isRefreshMain = True
                        End If
                    Catch ex As Exception
                        Tools.log(ex.ToString, True)
                    End Try
                Case "show_convert_finished_message"
                    Try
                        frmMain.ActiveMe()
                        ' Args here is the completed-row count from
                        ' Change_Button_Status_When_Stop_Convert, converted to text. For example,
                        ' 3 finished rows give "3".
                        Dim Results As String = Args
                        Dim showFRM As New frmConvert_Finished(frmMain, Results)
                        With showFRM
                            .Owner = frmMain
                            .ShowDialog()
                        End With
                    Catch ex As Exception
                        Tools.log(ex.ToString, True)
                    End Try
                Case "kill_get_preview_image_process"
                    ' Disables the preview timer again. This is the only action taken in this
                    ' case.
                    TimerGetPreview.Enabled = False
                Case "display_convert_output_content"
                    ' Shows the latest converter output line passed through
                    ' onConvertOutputInformation.
                    lblConvert_Output.Text = Args.ToString

            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Add"
    Private Sub btnAdd_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.MyClick
        ' The same entry as the menu and the getting-started double-click.
        Add()
    End Sub
#End Region

#Region "Profile"

    ''' <summary>
    ''' Called at the start of most actions, so the profile popup closes whenever the user does
    ''' something else.
    ''' </summary>
    Public Sub ProfileHide()
        ctlProfile.Visible = False
    End Sub
    ''' <summary>
    ''' When a preset is picked in the popup, the combobox moves to it, the popup closes, and the
    ''' format and preset name are saved so Init_Profile selects them next time.
    ''' </summary>
    Private Sub onPresetClick(ByVal Profile As Converter.Profile.ProfileInfo, ByVal Preset As Converter.Profile.Preset)
        cmbProfile.ChangeSelectedIndex(Profile, Preset)
        ProfileHide()
        Config.ConvertProfileFormat = cmbProfile.Profile.Format
        Config.ConvertPresetName = cmbProfile.Preset.PresetName
    End Sub
#End Region

#Region "Output Settings"

    ''' <summary>
    ''' Opens the current profile and preset in frmPresetEdit. On OK, the combobox and the popup
    ''' both show the edited preset, and its format and name are saved to Config.
    ''' </summary>
    Private Sub OpenOutputSettings()
        Try
            ProfileHide()
            With cmbProfile
                Dim Settings As New frmPresetEdit(.Profile, .Preset, False)
                If Settings.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim Profile As Converter.Profile.ProfileInfo = Settings.ProfileInfo
                    Dim Preset As Converter.Profile.Preset = Settings.Preset
                    .ChangeSelectedIndex(Profile, Preset)
                    ctlProfile.RefreshPreset(Profile, Preset)
                    ' Kept like a preset picked from the list (onPresetClick).
                    Config.ConvertProfileFormat = .Profile.Format
                    Config.ConvertPresetName = .Preset.PresetName
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnSetting_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetting.MyClick
        OpenOutputSettings()
    End Sub

#End Region

    ''' <summary>
    ''' The combobox's selection event is used as a toggle for the popup. During a run nothing
    ''' happens, so the profile cannot change mid-run.
    ''' </summary>
    Private Sub ProfileCombobox_SelectedIndexChanged() Handles cmbProfile.SelectedIndexChanged
        Try
            If Not isConverting Then
                ctlProfile.Visible = Not ctlProfile.Visible
                If ctlProfile.Visible Then
                    ctlProfile.Refresh()
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#Region "Remove convert item not show file information when convert"

    Private Sub btnRemoveSelected_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.MyClick
        Remove()
    End Sub

    Private Sub btnClearTaskList_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.MyClick
        Clear()
    End Sub

    ''' <summary>
    ''' 修改Sender为Sende_System.Object,消除视频预览菜单的警告信息(视频编辑菜单)
    ''' </summary>
    ''' <param name="sende"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnVideoEdit_MyClick(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles btnVideoEdit.MyClick
        ' False keeps the editor's last opened page instead of forcing the subtitle page.
        VideoEdit(False)
    End Sub

#End Region

#Region "Print the media information to rich textbox"

#End Region

#Region "Trackbar"

    ''' <summary>
    ''' 使用Trackbar快进或者后退的时候，不使用mediaplayer中的OnPositionChanged事件
    ''' </summary>
    ''' <remarks></remarks>
    Private canScrollTrackbarByMediaPlayer As Boolean = True
    ''' <summary>
    ''' 鼠标左键按下的时候，mediaplayer中的OnPositionChanged事件停止
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub player_trackbar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles player_trackbar.MouseDown
        canScrollTrackbarByMediaPlayer = False
    End Sub
    Private Sub player_trackbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles player_trackbar.MouseUp
        Try
            ' Seeks to the trackbar value in seconds out of Maximum. A seek while paused is
            ' treated as resuming, so the status becomes Playing, and position reports move the
            ' thumb again afterwards.
            MediaPlayer.Mplayer.SetSeek(player_trackbar.Value, player_trackbar.Maximum, True)
            If PlayingStatus = PlayerStatus.Paused Then
                PlayingStatus = PlayerStatus.Playing
            End If
            canScrollTrackbarByMediaPlayer = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Convert"

    ''' <summary>
    ''' 将文件添加到转换的任务队列
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnConvert_MyClick() Handles btnConvert.MyClick
        Try
            ProfileHide()
            'Check output folder
            Try
                ' The output folder is created before either starting or stopping. If creation
                ' fails, the error is shown and nothing else happens, so a run never starts
                ' without a folder.
                If Not IO.Directory.Exists(Config.ConvertPath) Then
                    IO.Directory.CreateDirectory(Config.ConvertPath)
                End If
            Catch ex As Exception
                Tools.MsgBox.Show(ex.Message, MsgboxType.Critical, False)
                Exit Sub
            End Try

            If Not isConverting Then

                Dim items As Control.ControlCollection = PanelConvertItems.Controls
                '如果项目没有就返回
                If items.Count = 0 Then
                    ' With an empty list, the button does nothing.
                    Exit Sub
                End If

                'Check register status
                If Not Reg.Registered Then
                    ' An unregistered copy proceeds only when the reminder dialog returns OK.
                    Dim RegReminder_convert As New frmReminder_Detail(Tab.Convert)
                    If RegReminder_convert.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                With PanelConvertItems
                    For Each item As ctl_convert_item In .Controls
                        ' Every row is reset to Waitting, including rows completed in an earlier
                        ' run, so each run converts the whole list again.
                        item.ConvertStatus = ConvertStatus.Waitting
                        item.isConverting = True
                    Next
                    StartConvert()
                End With

            Else
                ' When a run is active, the same button routes to the confirmed stop.
                StopConvert()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#Region "个功能函数"
    ''' <summary>
    ''' 当开始转换视频的时候，下方转换按钮将状态改变为停止，相应的"添加"和"删除"按钮禁用、"视频编辑"按钮禁用，商标(当前转换状态)变为准备状态
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Change_Button_Status_When_Start_Convert()
        Try

            ' The text-box path is normalised and saved before the run, and DoConvert opens this
            ' saved folder when the run ends.
            Config.ConvertPath = Tools.CheckFolderPath(txtOutPath.Text.Trim)
            isConverting = True
            ' Clearing the prompt flag lets this run's finished summary be shown once.
            AleardyShowedFinishedPrompt = False
            btnConvert.Title = Lang.btnStop
            cbMergeToOneFile.Enabled = False
            btnAdd.Enabled = False
            btnVideoEdit.Enabled = False
            btnRemove.Enabled = False
            btnClear.Enabled = False
            cmbProfile.Enabled = False
            btnSetting.Enabled = False

            txtOutPath.Enabled = False
            btnBrowse.Enabled = False

            ' Cleared for every run, so a stop from an earlier run cannot end this one.
            GlobalConvertStop = False

            For Each item As ctl_convert_item In PanelConvertItems.Controls
                item.isConverting = True
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' 停止转换完毕后，转换按钮改为开始转换、状态显示为准备、进度条状态会设置为0，添加视频按钮可用，视频编辑一直为可用状态
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Change_Button_Status_When_Stop_Convert()
        Try
            ' Called by DoConvert through Invoke after the row loop, and directly by
            ' DoStopConvert. Both calls run on the UI thread. It restores the idle UI, then shows
            ' the finished summary or the shutdown tips, depending on the shutdown checkbox and
            ' the two flags.
            isConverting = False
            btnConvert.Title = Lang.btnConvert
            btnAdd.Enabled = True
            btnVideoEdit.Enabled = True
            ' The total progress bar goes back to 0 for the next run.
            progressTotal.BarFillProcent = 0
            lblConvert_Output.Text = Lang.commReady

            txtOutPath.Enabled = True
            btnBrowse.Enabled = True
            cmbProfile.Enabled = True
            btnSetting.Enabled = True
            btnRemove.Enabled = True
            btnClear.Enabled = True

            'check merge checkbox if audio exist
            CanEnableMerge()

            For Each item As ctl_convert_item In PanelConvertItems.Controls
                item.isConverting = False
            Next

            'must change the value of "cbShutdownAfterConverting.tag" to string to clear the value that come from control designer file 
            If cbShutdownAfterConverting.Tag = 0 Then
                ' Once AleardyShowedFinishedPrompt is set, the summary and this row reset are
                ' skipped. DoStopConvert sets it after calling here, so the later call from
                ' DoConvert adds nothing.
                If Not AleardyShowedFinishedPrompt Then

                    With PanelConvertItems
                        If Not GlobalConvertStop Then
                            If Config.ConvertFinishedPrompt Then
                                ' Counts Complete and Error rows, but passes only the completed
                                ' count. For example, five rows with 3 Complete and 1 Error send 3
                                ' to the summary window.
                                Dim ConvertFinished As Integer = 0
                                Dim ConvertError As Integer = 0
                                For Each item As ctl_convert_item In .Controls
                                    If item.ConvertStatus = ConvertStatus.Complete Then
                                        ConvertFinished += 1
                                    End If
                                    If item.ConvertStatus = ConvertStatus.Error Then
                                        ConvertError += 1
                                    End If
                                    item.isConverting = False
                                Next
                                ' Called on the UI thread, so Invoke runs the case directly and
                                ' the modal summary blocks until it closes.
                                Invoke(DoSomething, "show_convert_finished_message", ConvertFinished)
                            End If
                        End If
                        .SuspendLayout()
                        For Each item As ctl_convert_item In .Controls
                            item.isConverting = False
                        Next
                        .Refresh()
                        .ResumeLayout()
                    End With
                End If
            Else
                ' A ticked shutdown checkbox (Tag 1) shows the shutdown tips in place of the
                ' summary. This happens whether the run finished or was stopped, and
                ' AleardyShowedFinishedPrompt is not checked on this path.
                Me.Invoke(DoSomething, "show_shutdown_window_after_converting", Nothing)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' 视频开始转换
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartConvert()
        ' Switches the UI into the converting state, then starts DoConvert on a new thread. It
        ' does not check the row count, the output folder or registration; btnConvert_MyClick does
        ' those before calling it.
        Try
            Change_Button_Status_When_Start_Convert()
            ' A Thread created this way is a foreground thread, so the process stays alive until
            ' DoConvert returns.
            Dim Thread_Convert As New Threading.Thread(AddressOf DoConvert)
            Thread_Convert.Start()
            isConverting = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' 视频转换
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoConvert()
        'Convert
        Try
            ' Rows are handed to DoConvert_Thread in panel order. GlobalConvertStop is checked
            ' before each one, so a stop ends the loop at the next row boundary.
            With PanelConvertItems
                For Each item As ctl_convert_item In .Controls
                    If GlobalConvertStop Then Exit For
                    DoConvert_Thread(item)
                Next
            End With

            ' A stopped run is neither merged nor shown. StartMerge itself decides from the
            ' checkbox and from each item's status.
            If Not GlobalConvertStop Then
                StartMerge()
                If Config.ConvertOpenFolder Then Tools.OpenFolder(Config.ConvertPath)
            End If
            ' This runs on the UI thread. AleardyShowedFinishedPrompt is set only after it
            ' returns, so the finished summary shows at most once per run. If a stop has already
            ' set the flag, this call shows nothing.
            Me.Invoke(New MethodInvoker(AddressOf Change_Button_Status_When_Stop_Convert))
            AleardyShowedFinishedPrompt = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' 将视频从指定的文件夹转换到输出文件夹
    ''' </summary>
    ''' <param name="listItem"></param>
    ''' <remarks></remarks>
    Private Sub DoConvert_Thread(ByVal listItem As ctl_convert_item)
        ' Creates the row's converter from the current profile, preset, status label and merge
        ' checkbox, keeps it in vc for stopping, and starts it. A failure marks the row as Error,
        ' and the loop in DoConvert goes on to the next row.
        Try
            With listItem
                vc = New Converter.Convert(listItem, _
                                           cmbProfile.Profile, _
                                           cmbProfile.Preset, _
                                           lblConvert_Output, _
                                           cbMergeToOneFile.Checked)
                ' Converter output is routed through onConvertOutputInformation, which invokes the
                ' UI thread to update the status label.
                AddHandler vc.onOutputInformation, AddressOf onConvertOutputInformation
                vc.StartConvert()
            End With
        Catch ex As Exception
            listItem.ConvertStatus = ConvertStatus.Error
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when merging is checked. It collects, in panel order, the output path and
    ''' converted duration of each row that is Complete or at 100 progress, then starts one
    ''' converter over them with the total progress bar and the first row. For example, rows A done,
    ''' B failed and C done merge A and C.
    ''' </summary>
    Private Sub StartMerge()
        Try
            If cbMergeToOneFile.Checked Then
                VideoMergeInfo = New VideoMergeInfo
                With cmbProfile
                    VideoMergeInfo.Preset = .Preset
                    VideoMergeInfo.Profile = .Profile
                End With

                For Each item As ctl_convert_item In PanelConvertItems.Controls
                    With item
                        If .ConvertStatus = ConvertStatus.Complete Or _
                           .ProcessValue = 100 Then
                            VideoMergeInfo.FullName.Add(.OutputFullName)
                            VideoMergeInfo.Duration.Add(.ConvertedDuration)
                        End If
                    End With
                Next

                vc = New Converter.Convert(VideoMergeInfo, _
                                           lblConvert_Output, _
                                           progressTotal, _
                                           CType(PanelConvertItems.Controls.Item(0), ctl_convert_item))
                AddHandler vc.onOutputInformation, AddressOf onConvertOutputInformation

                vc.StartConvert()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' 停止转换
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StopConvert()
        Try
            ' Does nothing outside a run. When confirmation is on, the stop waits for Yes, and
            ' ticking the dialog's checkbox turns off later confirmations.
            If isConverting Then
                If Config.ConvertStopConfirm Then
                    If Tools.MsgBox.Show(Lang.commStopConfirm, MsgboxType.Query, True) = Windows.Forms.DialogResult.Yes Then
                        Config.ConvertStopConfirm = Not Tools.MsgBox.isChecked
                        DoStopConvert()
                    End If
                Else
                    DoStopConvert()
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets GlobalConvertStop first so DoConvert starts no further row or merge, then stops the
    ''' current converter and ends the external tool processes through Tools.Kill. The UI is reset,
    ''' and AleardyShowedFinishedPrompt is set so DoConvert's final call shows no summary.
    ''' </summary>
    Private Sub DoStopConvert()
        Try
            GlobalConvertStop = True
            If Not vc Is Nothing Then
                vc.StopConvert()
            End If
            Tools.Kill.MPlayer()
            Tools.Kill.FFmpeg()
            Tools.Kill.Mencoder()
            Tools.Kill.MKVMerge()
            Change_Button_Status_When_Stop_Convert()
            AleardyShowedFinishedPrompt = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The converter raises this event, and Invoke routes the text to the status label on the UI
    ''' thread.
    ''' </summary>
    Private Sub onConvertOutputInformation(ByVal content As String)
        Invoke(DoSomething, "display_convert_output_content", content)
    End Sub

#End Region

#Region "Menu item"

    Private Sub cbShutdownAfterConverting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbShutdownAfterConverting.Click
        Try
            With cbShutdownAfterConverting
                ' Tag toggles between 0 (unticked, gouxuan1) and 1 (ticked, gouxuan2). At the end
                ' of a run, Change_Button_Status_When_Stop_Convert reads it to choose between the
                ' summary and the shutdown tips.
                If .Tag = 0 Then
                    .Tag = 1
                    .Image = My.Resources.gouxuan2
                Else
                    .Tag = 0
                    .Image = My.Resources.gouxuan1
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Every plain menu item is disabled first, then enabled by state. An empty list allows only
    ''' Add. During a run, Stop is enabled, plus Play, File Information and Logs when a row is
    ''' selected. When idle, Add, Start and Clear are enabled, plus every row action when a row is
    ''' selected.
    ''' </summary>
    Private Sub ContextMenuStrip_Convert_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Convert.Opening
        Try
            Dim ItemCount As Integer = PanelConvertItems.Controls.Count
            Dim SelectedItemCount As Integer = 0
            For Each item As ctl_convert_item In PanelConvertItems.Controls
                If item.Selected Then
                    SelectedItemCount += 1
                End If
            Next
            For Each item In ContextMenuStrip_Convert.Items
                ' The exact type-name check leaves separators and any subclassed items untouched.
                If item.GetType.Name = "ToolStripMenuItem" Then
                    CType(item, ToolStripMenuItem).Enabled = False
                End If
            Next

            If ItemCount = 0 Then
                AddFilesToolStripMenuItem.Enabled = True
            Else
                If isConverting Then
                    StopConvertToolStripMenuItem.Enabled = True
                    If SelectedItemCount > 0 Then
                        PlayToolStripMenuItem.Enabled = True
                        FileInformationToolStripMenuItem.Enabled = True
                        ViewLogsToolStripMenuItem.Enabled = True
                    End If
                Else
                    AddFilesToolStripMenuItem.Enabled = True
                    StartConvertToolStripMenuItem.Enabled = True
                    ClearToolStripMenuItem.Enabled = True
                    If SelectedItemCount > 0 Then
                        RemoveSelectedToolStripMenuItem.Enabled = True
                        PlayToolStripMenuItem.Enabled = True
                        VideoEditToolStripMenuItem.Enabled = True
                        menuITunes.Enabled = True
                        FileInformationToolStripMenuItem.Enabled = True
                        ViewLogsToolStripMenuItem.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub AddFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFilesToolStripMenuItem.Click
        ' Each menu entry below calls the same routine as its toolbar button.
        Add()
    End Sub

    Private Sub RemoveSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedToolStripMenuItem.Click
        Remove()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        Clear()
    End Sub

    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        PlayOrPauseVideo()
    End Sub

    Private Sub VideoEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoEditToolStripMenuItem.Click
        VideoEdit(False)
    End Sub

    Private Sub StartConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartConvertToolStripMenuItem.Click
        ' Goes through the same folder, row-count and registration checks as the button.
        btnConvert_MyClick()
    End Sub

    Private Sub StopConvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopConvertToolStripMenuItem.Click
        StopConvert()
    End Sub

    ''' <summary>
    ''' Shows the details for the first selected row's input file only.
    ''' </summary>
    Private Sub FileInformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileInformationToolStripMenuItem.Click
        Try
            For Each item As ctl_convert_item In PanelConvertItems.Controls
                If item.Selected Then
                    Tools.ShowFileInformation(item.InputFullName)
                    Exit For
                End If
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the first selected row's conversion log as text in a modal frmAppLog owned by the main
    ''' form.
    ''' </summary>
    Private Sub ViewLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLogsToolStripMenuItem.Click
        Try
            '日志查看
            With PanelConvertItems
                For Each item As ctl_convert_item In .Controls
                    If item.Selected Then
                        Dim ShowLogs As New frmAppLog(item.Log.ToString)
                        ShowLogs.Owner = frmMain
                        ShowLogs.ShowDialog()
                        Exit For
                    End If
                Next item
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Resize the convert item when resized the convert panel"

    ''' <summary>
    ''' Handles both additions and removals, keeping the info panel, the job count and the row
    ''' widths in step with the number of rows.
    ''' </summary>
    Private Sub PanelConvertItems_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles PanelConvertItems.ControlRemoved, PanelConvertItems.ControlAdded
        Try
            ShowOrHideFileInformation()
            RefreshJobs()
            ResizeConvertItem()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Estimates the rows' total height from the first row. When that exceeds the panel height, a
    ''' vertical scrollbar will appear, so every row is narrowed by 20 px. For example, rows 60 px
    ''' high with 3 px margins give 66 each, and eight rows total 528, which exceeds a 500 px panel,
    ''' so the widths become 480.
    ''' </summary>
    Private Sub ResizeConvertItem()
        With PanelConvertItems
            If .Controls.Count > 0 Then
                .SuspendLayout()
                ' Auto-scroll is off while the widths change and is turned back on afterwards. The
                ' horizontal bar is hidden because the rows are sized to fit the panel's width.
                .AutoScroll = False
                .HorizontalScroll.Visible = False

                Dim item As Control = .Controls(0)
                Dim itemCount As Integer = .Controls.Count
                Dim totalHeight As Integer = (item.Height + item.Margin.Top + item.Margin.Bottom) * itemCount
                If totalHeight > .Height Then
                    For Each i As ctl_convert_item In .Controls
                        i.Width = .Width - 20
                    Next
                Else
                    For Each i As ctl_convert_item In .Controls
                        i.Width = .Width
                    Next
                End If
                .AutoScroll = True
                .ResumeLayout()
            End If
        End With
    End Sub

#End Region

#Region "Show the file information of current video"
    ''' <summary>
    ''' The info panel is shown only when rows exist and more than 50 px remain between the bottom
    ''' of the player area and the panel's height. It is placed 5 px below the player area and
    ''' extends to the bottom of the total progress bar.
    ''' </summary>
    Private Sub ShowOrHideFileInformation()
        With PanelConvertItems
            If .Controls.Count > 0 Then
                If (.Height - (Panel_Player_bg.Top + Panel_Player_bg.Height)) > 50 Then
                    If Not panelFileInformation.Visible Then
                        ' Placement happens only when the panel was hidden. For example, a player
                        ' area at Top 10 with Height 300, and a progress bar at Top 500 with
                        ' Height 30, give Top 315 and Height 215.
                        panelFileInformation.Top = Panel_Player_bg.Top + Panel_Player_bg.Height + 5
                        panelFileInformation.Height = PanelTotalProgressBar.Height + PanelTotalProgressBar.Top - panelFileInformation.Top
                        panelFileInformation.Visible = True
                    End If
                Else
                    panelFileInformation.Visible = False
                End If
            Else
                panelFileInformation.Visible = False
            End If
        End With
    End Sub
#End Region

#Region "Click other place to hide profile textbox"

    ''' <summary>
    ''' A click on the background takes the focus and closes the profile popup.
    ''' </summary>
    Private Sub ctl_VideoConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAD.Click, Me.Click, lblConvert_Output.Click, StatusStrip1.Click, ToolStripStatusLabelJobs.Click, Ctl_getting_started1.Click
        Me.Focus()
        ProfileHide()
    End Sub

#End Region

#Region "'Kill process"

    ''' <summary>
    ''' Timer ticks already run on the UI thread, so this Invoke runs the case directly.
    ''' </summary>
    Private Sub TimerGetPreview_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerGetPreview.Tick
        Invoke(DoSomething, "kill_get_preview_image_process", Nothing)
    End Sub

    Private Sub Ctl_getting_started1_DoubleClick() Handles Ctl_getting_started1.MyDoubleClick
        ' Double-clicking the getting-started panel opens the same file dialog as Add.
        Add()
    End Sub

    ''' <summary>
    ''' Scrolls the list when the screen point lies inside it and its vertical bar is visible. The
    ''' panel's rectangle comes from its Location and this control's RectangleToScreen. Each notch
    ''' moves a fifth of Delta; for example, Value 200 with Delta 120 gives 176, and Delta -120
    ''' gives 224.
    ''' </summary>
    Public Sub Mouse_Wheel(ByVal Point As Point, ByVal Delta As Integer)
        Try
            With PanelConvertItems
                If .VerticalScroll.Visible Then
                    Dim globalrect As Rectangle = New Rectangle(.Location.X, .Location.Y, .Width, .Height)
                    Dim rect = RectangleToScreen(globalrect)
                    If (rect.Contains(Point)) Then
                        .AutoScrollPosition = New Point(0, .VerticalScroll.Value - (Delta / 5))
                    End If
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub PanelConvertItems_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles PanelConvertItems.Scroll
        Try
            With PanelConvertItems
                ' The rows are laid out again after the scroll, and the panel takes focus so later
                ' wheel events reach it.
                .PerformLayout()
                .Focus()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub PanelConvertItems_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelConvertItems.MouseWheel
        Try
            With PanelConvertItems
                ' As on Scroll: re-layout, and focus kept on the panel.
                .PerformLayout()
                .Focus()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub PanelConvertItems_Resize(sender As Object, e As EventArgs) Handles PanelConvertItems.Resize
        ' Row widths follow the panel, including the 20 px allowance for the scrollbar.
        ResizeConvertItem()
    End Sub

    Private Sub ctl_VideoConvert_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A resize can open or close the space for the info panel.
        ShowOrHideFileInformation()
    End Sub

    ''' <summary>
    ''' 这一句必须有，当手动点击的时候就可以滚动控件了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PanelConvertItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelConvertItems.Click
        PanelConvertItems.Focus()
    End Sub

#End Region


    Private Sub llDownloadDVDBurner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles llDownloadDVDBurner.Click
        ' Opens App.urlDVDCreator in the browser.
        Tools.OpenWebsite(App.urlDVDCreator)
    End Sub

    ''' <summary>
    ''' With at least two rows, the first row is never flagged for merging, and the others follow
    ''' the checkbox. For example, ticking it with three rows gives False, True, True, and unticking
    ''' it gives all False. With fewer rows, the flags are left unchanged.
    ''' </summary>
    Private Sub cbMergeToOneFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMergeToOneFile.CheckedChanged
        With PanelConvertItems
            If .Controls.Count >= 2 Then
                For iLoop As Integer = 0 To .Controls.Count - 1
                    With CType(.Controls.Item(iLoop), ctl_convert_item)
                        If iLoop = 0 Then
                            .isMergedChecked = False
                        Else
                            .isMergedChecked = cbMergeToOneFile.Checked
                        End If
                    End With
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Collects the input paths of the selected rows. If there are any, it opens frmiTunes owned by
    ''' the main form and adds each path in order, showing a wait cursor until the main form is
    ''' brought back to front.
    ''' </summary>
    Private Sub menuITunes_Click(sender As Object, e As EventArgs) Handles menuITunes.Click
        Try
            Dim AddedFiles As New ArrayList
            For Each item As ctl_convert_item In PanelConvertItems.Controls
                If item.Selected Then
                    AddedFiles.Add(item.InputFullName)
                End If
            Next
            If AddedFiles.Count > 0 Then
                frmMain.Cursor = Cursors.WaitCursor
                With frmiTunes
                    .Owner = frmMain
                    .Show()
                End With

                For Each fn As String In AddedFiles
                    frmiTunes.AddFiles(fn)
                Next

                frmMain.ActiveMe()
                frmMain.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
