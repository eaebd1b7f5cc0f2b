' Sets up, localizes and lays out a user control that holds a download list view, a recorder
' toggle, a recommended-channel combo box and a collapsible search panel. Init does the one-time
' setup with isInit set: it restores cached search results, adds the list view's columns, fills
' the channel combo, reloads saved download tasks and restores the splitter position.
' ChangeLanguageText reapplies localized strings to those same controls, so its column indices
' depend on the order in which Init_Download adds the columns. A resize handler shares out the
' list view's spare width between the file-name and progress columns.
Imports GarvoVia

Partial Public Class ctl_VideoDownload
    Inherits System.Windows.Forms.UserControl

    Public ReadOnly Property buttonSelectDownloadVideoFormatPoint() As System.Drawing.Point
        Get
            ' Maps the button's Location through this control's PointToScreen, giving a screen
            ' point that callers can use to place something next to the button.
            Return Me.PointToScreen(Me.btnDownloadFormartSelect.Location)
        End Get
    End Property

    Public Property isDownloading As Boolean
    ''' <summary>
    ''' Chooses the recorder link text in ChangeLanguageText: while capturing, the link offers to
    ''' disable the recorder.
    ''' </summary>
    Public Property isCapturing As Boolean

    Public Sub ChangeLanguageText()
        ' Batches all the text and position changes so that layout is recomputed once, at
        ' ResumeLayout.
        Me.SuspendLayout()
        With Me
            Me.btnAddToDownload.Title = Lang.btnAddToDownload
            Me.btnAddBatchURLs.Title = Lang.menuAddBatchUrls
            Me.btnPlay.Title = Lang.btnPlay
            Me.btnOpenFolder.Title = Lang.btnOpenFolder

            If isCapturing Then
                Me.llRecordOnOff.Text = Lang.downloadDisableRecorder
            Else
                Me.llRecordOnOff.Text = Lang.downloadEnableRecorder
            End If
            Me.llAdvancedRecorder.Text = Lang.downloadAdvancedRecorder

            Me.menuStart.Text = Lang.btnStart
            Me.menuPause.Text = Lang.btnPause
            Me.menuRemove.Text = Lang.btnRemove
            Me.menuPlay.Text = Lang.btnPlay
            Me.menuConvert.Text = Lang.btnAddToConvert
            Me.menuITunes.Text = Lang.btnAddToiTunes & "..."
            Me.menuAddToMobile.Text = Lang.btnAddToMobile & "..."
            Me.menuShowlog.Text = Lang.downloadLog & "..."
            Me.menuOpenFolder.Text = Lang.btnOpenFolder
            Me.menuFileInformation.Text = Lang.menuFileInformation & "..."

            Me.menuRename.Text = Lang.commRename
            Me.menuClear.Text = Lang.commClearComplete
            Me.menuDelete.Text = Lang.commDeleteFromDisk

            Me.txtKeywords.Text = Lang.downloadEnterKeywords

            Lang.Layout(Me.llRecordOnOff, Me.llAdvancedRecorder, Nothing, Nothing, Nothing, Nothing)

            Lang.Align2Right(Me.lvDownload, Me.btnDownloadFormartSelect, Me.btnAddToDownload, Me.btnPasteUrl, Nothing, Nothing)
            Lang.Align2Right(Me.lvDownload, Me.btnOpenFolder, Me.btnAddBatchURLs, Me.btnPlay, Nothing, Nothing)

            ' Runs after the Align2Right calls so that it uses the paste button's final position;
            ' with btnPasteUrl.Left 400 and PanelURL.Left 10, the panel becomes 389 wide and ends
            ' one pixel before the button.
            Me.PanelURL.Width = Me.btnPasteUrl.Left - Me.PanelURL.Left - 1

            Me.websiteSource.ChangeLanguageText()

            With Me.lvDownload
                ' These indices assume the eight columns in the order Init_Download adds them.
                .Columns.Item(0).Text = Lang.commStatus
                .Columns.Item(1).Text = Lang.commFileName
                .Columns.Item(2).Text = Lang.commSize
                .Columns.Item(3).Text = Lang.commProgress
                .Columns.Item(4).Text = Lang.commSpeed
                .Columns.Item(5).Text = Lang.commFrom
                .Columns.Item(6).Text = Lang.commLeftTime
                .Columns.Item(7).Text = Lang.commElapsedTime
            End With

            Me.ctlSearchDuration.ChangeLanguageText()

            Me.toolTips.SetToolTip(llAdvancedRecorder, Lang.RTMPDesc)
            Me.toolTips.SetToolTip(btnPasteUrl, Lang.commPasteURL)
        End With
        Me.ResumeLayout()
    End Sub

    Public Sub InitRecommendVideoChannelComboBox()
        ' Called from Init too, whose isInit it must leave set.
        Dim wasInit As Boolean = isInit
        Try
            isInit = True

            VideoChannels.initChannels()

            With Me.cmbRecommendVideoChannel
                .Items.Clear()
                For Each ch As VideoChannels.clsChannels In VideoChannels.Channels
                    ' With adult websites disabled, any channel whose title contains "*" is left
                    ' out of the list.
                    If Config.DownloadDisableAdultWebsites Then
                        If Not ch.title.Contains("*") Then
                            .Items.Add(ch.title)
                        End If
                    Else
                        .Items.Add(ch.title)
                    End If
                Next
                ' If no channel was added, this setter throws, and the Catch below logs the error.
                .SelectedIndex = 0
            End With

            isInit = wasInit
        Catch ex As Exception
            Tools.log(ex.ToString(), True)
        End Try
    End Sub

    Public Sub Init()
        Try
            isInit = True
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            FormFontFixer.Fix(Me)

            ' This is a shared Control setting, so it turns the cross-thread check off for every
            ' control in the process, not only this one.
            CheckForIllegalCrossThreadCalls = False
            Tools.Cache.PanelSearchResult = Me.Panel_ShowSearchResult

            ' The panel is registered with the cache first; any cached search entries are then
            ' wrapped in a SearchInfo and placed in that panel.
            Dim pEntrys() As SearchInfo.VideoEntry = Tools.Cache.LoadCacheSearch()
            If Not pEntrys Is Nothing Then
                Dim si As New SearchInfo
                si.Entrys = pEntrys
                Me.Do_Something("add_search_videos_into_panel", si)
            End If

            ' The columns must exist before LoadDownloadTask adds rows, and the auto-save timer
            ' starts only after the saved tasks are loaded.
            Me.Init_Download()
            Me.Init_SupportedVideoWeb()
            Me.InitRecommendVideoChannelComboBox()

            Me.ctlSearchDuration.VideoDuration = Config.SearchDuration

            If Config.RecordAutoStart = True Then
                Me.StartRecord()
            End If


            Me.ctlLatestNews.Init()


            Me.LoadDownloadTask()
            Me.timerAutoSaveDownloadTask.Enabled = True

            Me.txtUrl.Text = App.WebExample
            Me.ChangeToExitSearchStatus()

            '' Listview
            With Me.editbox
                .MaxLength = 100
                ' Parented beside the list view (Mono draws a list view's own parts over its
                ' children); Start_Rename places it over the row.
                .Parent = Me.lvDownload.Parent
                .Hide()

                AddHandler .LostFocus, AddressOf editbox_LostFocus
                AddHandler .KeyDown, AddressOf editbox_KeyDown
                AddHandler .KeyPress, AddressOf editbox_KeyPress
            End With
            ' The handler is attached to MouseClick, so it runs on a single click.
            AddHandler Me.lvDownload.MouseClick, AddressOf Me.listView_MouseDoubleClick

            Me.sc.Panel1MinSize = 200
            Me.sc.Panel2MinSize = 150
            If Config.SearchShowPanel Then
                Me.sc.Panel2Collapsed = False

                Me.btnCollapseExpandSearch.Image = My.Resources.expand
            Else
                Me.sc.Panel2Collapsed = True

                Me.btnCollapseExpandSearch.Image = My.Resources.collapse
            End If
            ' A saved height is applied only if it leaves Panel1 more than its minimum; with
            ' sc.Height 600 and a minimum of 200, a height of 250 gives a SplitterDistance of 350,
            ' while 450 is ignored.
            If Config.SearchPaenlHeight > 0 Then
                If Config.SearchPaenlHeight < Me.sc.Height - Me.sc.Panel1MinSize Then
                    Me.sc.SplitterDistance = Me.sc.Height - Config.SearchPaenlHeight
                End If
            End If


            isInit = False
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public Sub Init_Download()
        Try
            With Me.lvDownload.Columns
                ' Columns 0 and 2 to 7 keep these fixed widths, and AutoAjustListviewColumeWidth
                ' overwrites the widths of columns 1 and 3.
                .Add(Lang.commStatus, 45)
                .Add(Lang.commFileName, 180)
                .Add(Lang.commSize, 85)
                .Add(Lang.commProgress, 160)
                .Add(Lang.commSpeed, 85)
                .Add(Lang.commFrom, 90)
                .Add(Lang.commLeftTime, 80)
                .Add(Lang.commElapsedTime, 80)
                Me.AutoAjustListviewColumeWidth()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub AutoAjustListviewColumeWidth() Handles Me.Resize, lvDownload.Resize
        Try
            With Me.lvDownload
                ' The list resizes in InitializeComponent, before Init_Download adds the columns.
                If .Columns.Count < 8 Then Exit Sub
                ' Fixed columns total 465 and 20 more is reserved; at a width of 900, 415 is left,
                ' so the file name gets CInt(276.67) = 277 and the progress column gets
                ' CInt(138.33) = 138.
                Dim width As Integer = .Width - .Columns(0).Width - .Columns(2).Width - .Columns(4).Width - .Columns(5).Width - .Columns(6).Width - .Columns(7).Width - 20
                .Columns(1).Width = CInt(width * 2 / 3)
                .Columns(3).Width = CInt(width * 1 / 3)
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub


    Public Sub Init_SupportedVideoWeb()
        Me.websiteSource.Init()
        ' Checks whatever URL text the box holds at this point; Init puts the example URL in the
        ' box only later.
        Me.websiteSource.CheckVideoType(Me.txtUrl.Text.Trim())
    End Sub

End Class
