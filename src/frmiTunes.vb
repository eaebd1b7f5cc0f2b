' Lets the user queue media files, convert those that are not already MPEG-4 with AVC video and
' AAC audio into .mp4 files under Config.ConvertPath, and add each result, or the original file
' when it already qualifies, to the iTunes library playlist. Files enter the list view through the
' open dialog or by drag and drop. AddFiles wraps each file in a ctl_itunes_item with an embedded
' progress bar in column 4. StartConverting runs DoConvert on a background thread that walks the
' rows in order. The flags isConverting and stopped, and the converter held in vc, let
' StopConverting and the button and menu handlers coordinate with that thread. The Load handler
' creates the iTunes application object before RefreshiTunesInfo shows its version and library
' totals.
Imports StreamingVideoRecorder.Zenvitor.Mplayer
Imports System.Threading
Imports iTunesLib
Imports MediaInfoWrapper
Imports ZenvitorProgressBar

Public Class frmiTunes
    ''' <summary>
    ''' Converter for the item currently being converted. It is replaced for each item that needs
    ''' conversion and is not cleared when a run ends, so StopConverting can call StopConverting on
    ''' it.
    ''' </summary>
    Private vc As iTunes.Converter = Nothing
    ''' <summary>
    ''' True from StartConverting until DoConvert finishes or StopConverting runs. It selects the
    ''' Start or Stop caption and decides whether rows may be added or removed.
    ''' </summary>
    Private isConverting As Boolean = False
    ''' <summary>
    ''' Set by StopConverting and reset by StartConverting. DoConvert checks it to leave its loop
    ''' early.
    ''' </summary>
    Private stopped As Boolean = False
    Private iTunesIsAvailable As Boolean = False
    ''' <summary>
    ''' The columns are cleared and rebuilt in a fixed order. Index 1 (file name) and index 4
    ''' (progress) are used by AutoAdjustColumnWidth and AddFiles.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Try
            Me.Icon = My.Resources.logo
            Me.Text = Lang.btnAddToiTunes
            Me.Commform1.Title = Lang.btnAddToiTunes
            Me.lblTitle.Text = Lang.iTunesTitle
            With Me.ListviewConvert.Columns
                .Clear()
                .Add(Lang.commStatus, 45)
                .Add(Lang.commFileName, 320)
                .Add(Lang.commSize, 65)
                .Add(Lang.commDuration, 85)
                .Add(Lang.commProgress, 130)
            End With
            Me.btnAdd.Title = Lang.btnAdd
            Me.btnRemove.Title = Lang.btnRemove
            ' Keeps the start button caption matching the current state when the language changes
            ' during a run.
            If isConverting Then
                Me.btnStart.Title = Lang.btnStop
            Else
                Me.btnStart.Title = Lang.btnStart
            End If
            Me.btnClose.Title = Lang.btnClose
            Me.AddFilesToolStripMenuItem.Text = Lang.menuAddFiles
            Me.RemoveSelectedToolStripMenuItem.Text = Lang.btnRemove
            Me.ClearToolStripMenuItem.Text = Lang.btnClear
            Me.PlayToolStripMenuItem.Text = Lang.btnPlay
            Me.FileInformationToolStripMenuItem.Text = Lang.menuFileInformation
            Me.btnOpenFolder.Title = Lang.btnOpenFolder

            '下方按钮大小
            Lang.Layout(Me.btnAdd, Me.btnRemove, Nothing, Nothing, Nothing, Nothing)
            Lang.Align2Right(Me.ListviewConvert, Me.btnClose, Me.btnOpenFolder, Me.btnStart, Nothing, Nothing)
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Subscribes ChangeLanguageText to Lang.onLanguageChanged so the captions and columns are
    ''' rebuilt when the language is switched. The Load handler is attached with AddHandler here
    ''' rather than through a Handles clause.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Try
            Me.Owner = frmMain
            AddHandler Lang.onLanguageChanged, AddressOf ChangeLanguageText
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
        AddHandler Me.Load, AddressOf frmiTunes_Load
    End Sub


#Region "init"

    ''' <summary>
    ''' Gives the file name column whatever width the other four columns leave. When there are more
    ''' rows than fit at 20 pixels each, 25 pixels are kept back instead of 6. For example, with
    ''' Width 700 and the other columns at 45+65+85+130=325, a short list gets 700-325-6=369. If
    ''' Height is 300, the limit is 15 rows, and 16 rows give 700-325-25=350.
    ''' </summary>
    Private Sub AutoAdjustColumnWidth()
        Try
            With ListviewConvert
                If .Items.Count > CInt(.Height / 20) Then
                    .Columns(1).Width = .Width - .Columns(0).Width - .Columns(2).Width - .Columns(3).Width - .Columns(4).Width - 25
                Else
                    .Columns(1).Width = .Width - .Columns(0).Width - .Columns(2).Width - .Columns(3).Width - .Columns(4).Width - 6
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each dropped path whose lowercased extension equals an entry in Func.extNameAll. Files
    ''' with any other extension are skipped without a message.
    ''' </summary>
    Private Sub ListView_Convert_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListviewConvert.DragDrop
        Try
            Dim arrFile As String() = CType(e.Data.GetData(DataFormats.FileDrop), String()), ext As String
            For Each fileName As String In arrFile
                ' GetExtension keeps the leading dot, so only entries of the form ".ext" in
                ' lowercase can match.
                ext = System.IO.Path.GetExtension(fileName).ToLower()
                For Each extName As String In Func.extNameAll
                    If ext = extName Then
                        AddFiles(fileName)
                    End If
                Next
            Next
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only file drops get the Link effect. Anything else keeps the default None effect, so Windows
    ''' refuses the drop and DragDrop is not raised.
    ''' </summary>
    Private Sub ListView_Convert_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListviewConvert.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop, True) Then
                e.Effect = DragDropEffects.Link
            End If
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    '添加文件
    Private Sub Add()
        ' Shows a multi-select dialog filtered by Config.filter and passes each chosen path to
        ' AddFiles in turn.
        Try
            Dim dialog As OpenFileDialog = New OpenFileDialog()
            With dialog
                .Multiselect = True
                .Filter = Config.filter
                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    For Each fileName As String In .FileNames
                        AddFiles(fileName)
                    Next
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row only if the file exists and Tools.CheckMediaFileType does not report it
    ''' Invalid. A missing file is ignored silently, while an unusable one shows an error with its
    ''' path put in place of [#FileName#]. No duplicate check is made, so the same path can be
    ''' queued more than once.
    ''' </summary>
    Public Sub AddFiles(ByVal fileName As String)
        Try
            If IO.File.Exists(fileName) Then
                Dim mi As MediaInfo = New MediaInfo(fileName)
                If Tools.CheckMediaFileType(mi) <> MediaFileType.Invalid Then
                    Dim vc1 As New ctl_itunes_item(fileName, mi)

                    With ListviewConvert
                        ' BeginUpdate and EndUpdate hold back redraws while the row, its bar and
                        ' the column widths change together.
                        .BeginUpdate()
                        .Items.AddRange(New ListViewItem() {vc1})
                        'Add progresss bar
                        Dim vco As New SmartProgressBar()
                        With vco
                            .ProgressBarBoderStyle = TProgressBarBorderStyle.bsFlat3D
                            .ProgressBarBlockSpace = 0
                            .ProgressBarFillColor = Color.SandyBrown
                            .Font = New Font(Me.Font.FontFamily, 7)
                            .Value = 0
                            .Height = 12
                        End With
                        ' The new row is the last one, so Items.Count - 1 places the bar in column
                        ' 4 of that row.
                        .AddEmbeddedControl(vco, 4, .Items.Count - 1, DockStyle.Top)
                        AutoAdjustColumnWidth()
                        .EndUpdate()
                        ' The item keeps a reference to its own row's bar through ProgressBar,
                        ' tying the bar to this row.
                        vc1.ProgressBar = vco
                    End With
                    btnAdd.Enabled = True
                    btnStart.Enabled = True
                Else
                    Tools.MsgBox.Show(Lang.commFileIncorrect.Replace("[#FileName#]", fileName), MsgboxType.Critical, False)
                End If
            End If
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every selected row and recomputes the file name column width. Start is disabled once
    ''' the list becomes empty.
    ''' </summary>
    Private Sub Remove()
        Try
            With ListviewConvert
                .BeginUpdate()
                For Each item As ctl_itunes_item In .SelectedItems
                    .Items.Remove(item)
                Next
                AutoAdjustColumnWidth()
                .EndUpdate()
                If .Items.Count = 0 Then
                    btnStart.Enabled = False
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the list and disables Start unconditionally, since no row is left to process.
    ''' </summary>
    Private Sub Clear()
        Try
            With ListviewConvert
                .Items.Clear()
                AutoAdjustColumnWidth()
                btnStart.Enabled = False
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
    Private Sub btnAdd_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.MyClick, AddFilesToolStripMenuItem.Click
        Add()
    End Sub

    ''' <summary>
    ''' Closing always stops any run first, even when idle, and then calls frmMain.ActiveMe.
    ''' </summary>
    Private Sub frmiTunes_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            StopConverting()
            frmMain.ActiveMe()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Remove is enabled only when no run is active and at least one row is selected.
    ''' </summary>
    Private Sub ListviewConvert_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListviewConvert.SelectedIndexChanged
        Try
            With ListviewConvert
                If Not isConverting Then
                    If .SelectedItems.Count > 0 Then
                        btnRemove.Enabled = True
                    Else
                        btnRemove.Enabled = False
                    End If
                Else
                    btnRemove.Enabled = False
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' An unregistered copy must first get OK from the trial reminder dialog; any other result
    ''' leaves every flag and button unchanged. Otherwise the controls switch to the running state
    ''' before the thread starts, so a second click on the button reaches StopConverting.
    ''' </summary>
    Public Sub StartConverting()
        Try
            If Not Reg.Registered Then
                Dim f As New frmReminder_Trial(True)
                If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If
            btnStart.Title = Lang.btnStop
            btnAdd.Enabled = False
            btnRemove.Enabled = False
            ' The stop flag must be reset before the thread starts, or a stop from the previous
            ' run would end the new run at its first item.
            stopped = False
            isConverting = True
            Dim ct As New Threading.Thread(AddressOf DoConvert)
            ct.Start()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the background thread. For each row it decides whether the file can go to iTunes as
    ''' it is, and otherwise converts it to .mp4 first. It then adds the resulting file to iTunes
    ''' and marks the row Complete or Error. After the loop, whether it finished or was stopped, it
    ''' restores the idle flags and buttons.
    ''' </summary>
    Private Sub DoConvert()
        Try
            With ListviewConvert
                For Each item As ctl_itunes_item In .Items
                    ' The stop flag is read before each item starts and again after its
                    ' conversion, so a stopped or failed conversion never reaches Transfer2iTunes.
                    If stopped Then Exit For

                    ' All three flags start True, and any one set to False forces conversion. b
                    ' covers a container that is not MPEG-4, b2 a first video track that is not
                    ' AVC, and b3 a first audio track that is not AAC. A missing track skips its
                    ' check, so an MPEG-4 file holding only AAC audio goes to iTunes unconverted.
                    Dim b As Boolean = True, b2 As Boolean = True, b3 As Boolean = True
                    Try
                        Dim mi As MediaInfo = New MediaInfo(item.InputFullName)
                        'allow convert if not mp4
                        Select Case mi.General(0).Format
                            Case "MPEG-4"
                            Case Else
                                b = False
                        End Select
                        ' Codec checks run only for MPEG-4 containers; any other container is
                        ' converted whatever its codecs.
                        If b Then
                            'allow convert if found audio or video and if format not mp4/avc/aac
                            If mi.VideoCount > 0 Then
                                Select Case mi.Video(0).Format
                                    Case "AVC"
                                    Case Else
                                        b2 = False
                                End Select
                            End If
                            If mi.AudioCount > 0 Then
                                Select Case mi.Audio(0).Format
                                    Case "AAC"
                                    Case Else
                                        b3 = False
                                End Select
                            End If
                        End If
                    Catch ex As Exception
                        ' If reading the media info fails, all three flags are cleared, so the
                        ' file goes through conversion.
                        b = False
                        b2 = False
                        b3 = False
                    End Try

                    If b AndAlso b2 AndAlso b3 Then
                        ' A qualifying file is sent to iTunes from its original location, with
                        ' nothing written to ConvertPath.
                        item.OutputFullName = item.InputFullName
                    Else
                        ' The output keeps the base name in Config.ConvertPath. For example,
                        ' "/rec/show.flv" becomes "<ConvertPath>/show.mp4".
                        item.OutputFullName = IO.Path.Combine(Config.ConvertPath, IO.Path.GetFileNameWithoutExtension(item.InputFullName) & ".mp4")

                        ' vc is reassigned for every converted item, so StopConverting always
                        ' reaches the converter of the item in progress.
                        vc = New iTunes.Converter(item)
                        isConverting = True
                        Dim converted As Boolean = vc.StartConverting()
                        If stopped Then Exit For
                        If Not converted Then
                            item.Status = iTunesStatus.Error
                            ' A failed conversion skips the iTunes transfer, and the loop moves on
                            ' to the next row.
                            Continue For
                        End If
                    End If

                    ' RefreshiTunesInfo runs after each successful transfer, so the version, track
                    ' count and total time labels follow the growing library.
                    If Transfer2iTunes(item) Then
                        item.Status = iTunesStatus.Complete
                        RefreshiTunesInfo()
                    Else
                        item.Status = iTunesStatus.Error
                    End If
                Next

                ' Reached after the last row and after a stop alike. Remove is re-enabled only if
                ' rows are still selected.
                isConverting = False
                btnAdd.Enabled = True
                btnStart.Enabled = True
                btnStart.Title = Lang.btnStart
                If .SelectedItems.Count > 0 Then
                    btnRemove.Enabled = True
                Else
                    btnRemove.Enabled = False
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the stop flag for DoConvert, cancels the current converter if one was ever created, and
    ''' puts the controls back into the idle state. btnAdd takes the form's own Enabled value rather
    ''' than simply True. When nothing is running, only the controls are reset.
    ''' </summary>
    Public Sub StopConverting()
        Try
            stopped = True
            If vc IsNot Nothing Then
                vc.StopConverting()
            End If
            isConverting = False
            btnAdd.Enabled = Me.Enabled
            btnStart.Title = Lang.btnStart
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the row Converting, then returns the result of adding the output file to the library
    ''' playlist. If an exception is thrown, it is logged and the function runs off its end,
    ''' returning False, the Boolean default, so DoConvert marks the row Error.
    ''' </summary>
    Private Function Transfer2iTunes(ByVal item As ctl_itunes_item) As Boolean
        Try
            item.Status = iTunesStatus.Converting
            Return iTunes.TransferiTunes.AddFileToLibraryPlaylist(item.OutputFullName)
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Function

    ''' <summary>
    ''' A single button toggles the run: it starts when idle and stops while isConverting is set.
    ''' </summary>
    Private Sub btnStart_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.MyClick
        Try
            If Not isConverting Then
                StartConverting()
            Else
                StopConverting()
            End If
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
    Private Sub btnCancel_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MyClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the localized text and columns first. The iTunes application object is created only
    ''' if TransferiTunes has none yet, so opening the form again reuses the same instance.
    ''' </summary>
    Private Sub frmiTunes_Load(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ChangeLanguageText()
            If iTunes.TransferiTunes.iTunesApp Is Nothing Then iTunes.TransferiTunes.iTunesApp = New iTunesApp
            iTunesIsAvailable = iTunes.TransferiTunes.iTunesApp IsNot Nothing
            RefreshiTunesInfo()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when there is no iTunes object. The three labels share one Left, chosen so that
    ''' the widest label ends 5 pixels inside CommMain1's right edge. For example, with CommMain1 at
    ''' Left 10 and Width 600 and a widest label of 180, every label's Left becomes
    ''' 10+600-180-5=425.
    ''' </summary>
    Private Sub RefreshiTunesInfo()
        Try
            If iTunes.TransferiTunes.iTunesApp IsNot Nothing Then
                With iTunes.TransferiTunes.iTunesApp
                    lblVersion.Text = String.Format("{0}:  {1}", Lang.iTunesVersion, .Version)
                    lblTrackCounts.Text = String.Format("{0}:  {1}", Lang.iTunesTracksCount, .LibraryPlaylist.Tracks.Count)
                    lblDuration.Text = String.Format("{0}:  {1}", Lang.iTunesTracksDuration, .LibraryPlaylist.Time)
                    Dim MaxWidth As Integer = Math.Max(Math.Max(Me.lblVersion.Width, Me.lblTrackCounts.Width), Me.lblDuration.Width)
                    Dim i As Integer = Me.CommMain1.Left + Me.CommMain1.Width - MaxWidth - 5
                    Me.lblVersion.Left = i
                    Me.lblDuration.Left = i
                    Me.lblTrackCounts.Left = i
                End With
            End If
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' During a run only Play and File Information stay available, and only with a selection. When
    ''' idle, Add is always on, Remove, Play and File Information need a selection, and Clear needs
    ''' at least one row.
    ''' </summary>
    Private Sub ContextMenuStrip_Convert_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Convert.Opening
        Try
            With ListviewConvert
                If isConverting Then
                    Me.AddFilesToolStripMenuItem.Enabled = False
                    Me.RemoveSelectedToolStripMenuItem.Enabled = False
                    Me.ClearToolStripMenuItem.Enabled = False
                    If .SelectedItems.Count > 0 Then
                        PlayToolStripMenuItem.Enabled = True
                        FileInformationToolStripMenuItem.Enabled = True
                    Else
                        PlayToolStripMenuItem.Enabled = False
                        FileInformationToolStripMenuItem.Enabled = False
                    End If
                Else
                    Me.AddFilesToolStripMenuItem.Enabled = True
                    If .SelectedItems.Count > 0 Then
                        Me.RemoveSelectedToolStripMenuItem.Enabled = True
                        PlayToolStripMenuItem.Enabled = True
                        FileInformationToolStripMenuItem.Enabled = True
                    Else
                        Me.RemoveSelectedToolStripMenuItem.Enabled = False
                        PlayToolStripMenuItem.Enabled = False
                        FileInformationToolStripMenuItem.Enabled = False
                    End If
                    If .Items.Count > 0 Then
                        Me.ClearToolStripMenuItem.Enabled = True
                    Else
                        Me.ClearToolStripMenuItem.Enabled = False
                    End If
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnRemove_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.MyClick, RemoveSelectedToolStripMenuItem.Click
        Remove()
    End Sub
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        Clear()
    End Sub
    ''' <summary>
    ''' When several rows are selected, only the first one is used, and the source file is shown
    ''' rather than the converted output.
    ''' </summary>
    Private Sub FileInformationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileInformationToolStripMenuItem.Click
        Try
            With ListviewConvert
                If .SelectedItems.Count > 0 Then
                    Dim i As ctl_itunes_item = .SelectedItems(0)
                    Tools.ShowFileInformation(i.InputFullName)
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new player window on the first selected row's source file, whether or not it has
    ''' been converted.
    ''' </summary>
    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        Try
            With ListviewConvert
                If .SelectedItems.Count = 0 Then Exit Sub
                Dim i As ctl_itunes_item = .SelectedItems(0)
                Dim f As New frmPlayer
                With f
                    .Init(i.InputFullName)
                    .Show()
                End With
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the folder where converted .mp4 files are written. Files that needed no conversion
    ''' stay where they were.
    ''' </summary>
    Private Sub btnOpenFolder_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenFolder.MyClick
        Try
            Tools.OpenFolder(Config.ConvertPath)
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the file name column filling the list view after the window is resized.
    ''' </summary>
    Private Sub Commform1_ResizeWindow() Handles Commform1.ResizeWindow
        Try
            AutoAdjustColumnWidth()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
End Class
