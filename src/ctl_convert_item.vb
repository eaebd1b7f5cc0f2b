Imports System.IO
Imports System.Text
Imports System.Globalization
Imports StreamingVideoRecorder.Zenvitor

''' <summary>
''' One row of the Convert tab's list: preview picture, name, duration and size, the audio and
''' subtitle choice, and the conversion status with its progress. The constructor reads the file
''' with MediaInfo and, when asked, takes a preview picture with the converter program; it may run
''' on a worker thread, as the tab adds files on one.
''' </summary>
Public Class ctl_convert_item
    Inherits UserControl

    Public Event SelectedChanged(ByVal sender As ctl_convert_item, ByVal selected As Boolean)
    Public Event Delete(ByVal sender As ctl_convert_item)
    Public Event PlaySelectedItem(ByVal sender As ctl_convert_item)

    Private ReadOnly _colorNormal As Color = Color.White
    Private ReadOnly _colorSelected As Color = Color.FromArgb(195, 227, 239)

    Private _selected As Boolean = False
    Private _status As ConvertStatus = ConvertStatus.None
    Private _processValue As Integer = 0
    Private _isConverting As Boolean = False

    Friend WithEvents picPreview As PictureBox
    Friend WithEvents lblName As Label
    Friend WithEvents lblInfo As Label
    Friend WithEvents llAudio As LinkLabel
    Friend WithEvents llSubtitle As LinkLabel
    Friend WithEvents cmsAudio As ContextMenuStrip
    Friend WithEvents cmsSubtitle As ContextMenuStrip
    Friend WithEvents picStatus As PictureBox
    Friend WithEvents lblStatus As Label
    Friend WithEvents pbProgress As ProgressBar
    Friend WithEvents lblDelete As Label

#Region "Constructor"

    ''' <param name="fullName">The media file.</param>
    ''' <param name="getPreviewImage">Also take a preview picture from the video.</param>
    Public Sub New(ByVal fullName As String, ByVal getPreviewImage As Boolean)
        InitializeComponent()
        ' The path and name are set before the Try, so the row still shows its name when MediaInfo
        ' cannot read the file.
        InputFullName = fullName
        SafeName = Path.GetFileName(fullName)
        lblName.Text = SafeName
        Try
            ' If MediaInfo throws here or anywhere below, the Catch marks the file Invalid and the
            ' MediaInfo property stays Nothing, which is why ShowAudioAndSubtitle checks it before
            ' use.
            MediaInfo = New MediaInfoWrapper.MediaInfo(fullName)
            Dim videoCount As Integer = MediaInfo.VideoCount
            Dim audioCount As Integer = MediaInfo.AudioCount
            ' The type comes from the stream counts. For example, 1 video and 0 audio streams give
            ' VideoOnly, and 0 and 0 give Invalid, which skips all loading below.
            If videoCount > 0 AndAlso audioCount > 0 Then
                MediaFileType = Mplayer.MediaFileType.BothVideoAndAudio
            ElseIf videoCount > 0 Then
                MediaFileType = Mplayer.MediaFileType.VideoOnly
            ElseIf audioCount > 0 Then
                MediaFileType = Mplayer.MediaFileType.AudioOnly
            Else
                MediaFileType = Mplayer.MediaFileType.Invalid
            End If

            If IsValidMediaFile Then
                ' PlayTime is read as milliseconds. Val parses its leading number and gives 0 for
                ' text with none, so "125432" becomes 125.432 and is floored to 125 seconds.
                DurationSeconds = CInt(Math.Floor(Val(MediaInfo.General(0).PlayTime) / 1000))
                lblInfo.Text = String.Format("{0}: {1}     {2}: {3}", Lang.commDuration, Tools.FormatTimeFromSecondsToHHMMSS(DurationSeconds),
                                             Lang.commSize, Tools.FormatSizeFromByte(Val(MediaInfo.General(0).FileSize), 2))
                ' This is False for a file without audio. When there is audio, LoadAudioMenu then
                ' sets it True again by choosing the first stream.
                Audio.Enabled = (audioCount > 0)
                LoadAudioMenu(audioCount)
                LoadSubtitleMenu()
                ' This runs the converter synchronously and can hold the constructor for up to 15
                ' seconds.
                If getPreviewImage AndAlso videoCount > 0 Then LoadPreviewImage()
            End If
        Catch ex As Exception
            ' An exception after the checks above can leave DurationSeconds and the menus filled
            ' in while the file still counts as invalid.
            MediaFileType = Mplayer.MediaFileType.Invalid
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.picPreview = New PictureBox()
        Me.lblName = New Label()
        Me.lblInfo = New Label()
        Me.llAudio = New LinkLabel()
        Me.llSubtitle = New LinkLabel()
        Me.cmsAudio = New ContextMenuStrip()
        Me.cmsSubtitle = New ContextMenuStrip()
        Me.picStatus = New PictureBox()
        Me.lblStatus = New Label()
        Me.pbProgress = New ProgressBar()
        Me.lblDelete = New Label()
        Me.SuspendLayout()
        '
        'picPreview
        '
        Me.picPreview.BackColor = Color.Black
        Me.picPreview.Location = New Point(3, 3)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New Size(72, 54)
        Me.picPreview.SizeMode = PictureBoxSizeMode.Zoom
        Me.picPreview.TabStop = False
        '
        'lblName
        '
        Me.lblName.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.lblName.AutoEllipsis = True
        Me.lblName.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.lblName.Location = New Point(82, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New Size(268, 16)
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.lblInfo.AutoEllipsis = True
        Me.lblInfo.ForeColor = Color.FromArgb(64, 64, 64)
        Me.lblInfo.Location = New Point(82, 22)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New Size(268, 15)
        '
        'llAudio
        '
        Me.llAudio.AutoSize = True
        Me.llAudio.Location = New Point(82, 40)
        Me.llAudio.Name = "llAudio"
        Me.llAudio.Tag = "no"
        Me.llAudio.Text = Lang.btnNoAudio
        Me.llAudio.Enabled = False
        '
        'llSubtitle
        '
        Me.llSubtitle.AutoSize = True
        Me.llSubtitle.Location = New Point(170, 40)
        Me.llSubtitle.Name = "llSubtitle"
        Me.llSubtitle.Tag = "no"
        Me.llSubtitle.Text = Lang.btnNoSubtitle
        Me.llSubtitle.Enabled = False
        '
        'cmsAudio, cmsSubtitle
        '
        Me.cmsAudio.Name = "cmsAudio"
        Me.cmsSubtitle.Name = "cmsSubtitle"
        '
        'picStatus
        '
        Me.picStatus.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.picStatus.Location = New Point(356, 24)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New Size(16, 16)
        Me.picStatus.SizeMode = PictureBoxSizeMode.Zoom
        Me.picStatus.TabStop = False
        '
        'pbProgress
        '
        Me.pbProgress.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.pbProgress.Location = New Point(376, 24)
        Me.pbProgress.Maximum = 100
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New Size(110, 14)
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.lblStatus.Location = New Point(376, 40)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New Size(110, 15)
        '
        'lblDelete
        '
        Me.lblDelete.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.lblDelete.Cursor = Cursors.Hand
        Me.lblDelete.Font = New Font("Tahoma", 9.0!, FontStyle.Bold)
        Me.lblDelete.ForeColor = Color.Gray
        Me.lblDelete.Location = New Point(476, 2)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New Size(18, 18)
        Me.lblDelete.Text = "×"
        Me.lblDelete.TextAlign = ContentAlignment.MiddleCenter
        '
        'ctl_convert_item
        '
        Me.BackColor = _colorNormal
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.llAudio)
        Me.Controls.Add(Me.llSubtitle)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblDelete)
        Me.Font = New Font("Tahoma", 8.25!)
        Me.Name = "ctl_convert_item"
        Me.Size = New Size(500, 60)
        Me.ResumeLayout(False)

        For Each c As Control In Me.Controls
            If Not TypeOf c Is LinkLabel AndAlso c IsNot lblDelete Then
                AddHandler c.MouseDown, AddressOf Item_MouseDown
                AddHandler c.DoubleClick, AddressOf Item_DoubleClick
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both context menus are not in Controls, so the base Dispose would not reach them.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                cmsAudio.Dispose()
                cmsSubtitle.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region "Properties"

    Public Property InputFullName As String = ""
    ''' <summary>
    ''' Nothing in this file sets OutputFullName.
    ''' </summary>
    Public Property OutputFullName As String = ""
    Public Property SafeName As String = ""
    ''' <summary>
    ''' This stays Nothing when the MediaInfo constructor threw.
    ''' </summary>
    Public Property MediaInfo As MediaInfoWrapper.MediaInfo = Nothing
    Public Property MediaFileType As Mplayer.MediaFileType = Mplayer.MediaFileType.Invalid
    Public Property DurationSeconds As Integer = 0
    ''' <summary>
    ''' This is an independent Bitmap copy, so the temporary PNG it came from can be deleted.
    ''' </summary>
    Public Property PreviewImage As Image = Nothing

    ''' <summary>
    ''' Audio and Subtitle are kept in step with the two links by ChooseAudio,
    ''' cmsSubtitle_ItemClicked and ShowAudioAndSubtitle.
    ''' </summary>
    Public Property Effect As New EffectInfo
    Public Property Subtitle As New SubtitleInfo
    Public Property Audio As New AudioInfo
    Public Property Crop As New CropInfo
    Public Property Trim As New TrimInfo

    ''' <summary>
    ''' The page the video editor opens on.
    ''' </summary>
    Public Property LastMenuNav As LastMenu = LastMenu.Trim

    Public Property isMergedChecked As Boolean = False

    ''' <summary>
    ''' The length of the converted output in seconds, set by the converter.
    ''' </summary>
    Public Property ConvertedDuration As Double = 0

    ''' <summary>
    ''' The converter's output for this item, shown by "View logs".
    ''' </summary>
    Public ReadOnly Property Log As New StringBuilder

    ''' <summary>
    ''' This is True for a file that MediaInfo read without throwing and that has at least one video
    ''' or audio stream.
    ''' </summary>
    Public ReadOnly Property IsValidMediaFile As Boolean
        Get
            Return MediaFileType <> Mplayer.MediaFileType.Invalid
        End Get
    End Property

    Public Property Selected As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            ' The change is measured before the field is written, so setting True on a row that is
            ' already selected raises nothing.
            Dim changed As Boolean = (_selected <> value)
            _selected = value
            ' The colour is reapplied even when the value is unchanged.
            Me.BackColor = If(value, _colorSelected, _colorNormal)
            ' Only a row becoming selected is reported: the tab answers by clearing the others.
            If changed AndAlso value Then RaiseEvent SelectedChanged(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' Set during a convert run; the audio and subtitle choice and the delete button are locked.
    ''' </summary>
    Public Property isConverting As Boolean
        Get
            Return _isConverting
        End Get
        Set(ByVal value As Boolean)
            _isConverting = value
            ' This is marshalled because the setter may run on the converter's thread. The lambda
            ' captures the value passed in.
            RunOnUI(Sub() lblDelete.Visible = Not value)
        End Set
    End Property

    ''' <summary>
    ''' May be set from the converter's thread.
    ''' </summary>
    Public Property ConvertStatus As ConvertStatus
        Get
            Return _status
        End Get
        Set(ByVal value As ConvertStatus)
            _status = value
            ' ShowStatus reads the fields when it runs, so a queued call shows the latest status
            ' and progress rather than those of the moment it was queued.
            RunOnUI(AddressOf ShowStatus)
        End Set
    End Property

    ''' <summary>
    ''' The conversion progress from 0 to 100. May be set from the converter's thread.
    ''' </summary>
    Public Property ProcessValue As Integer
        Get
            Return _processValue
        End Get
        Set(ByVal value As Integer)
            ' The value is clamped because pbProgress has a Maximum of 100 and throws on values
            ' outside its range. For example, 150 shows as 100 and -5 as 0.
            _processValue = Math.Max(0, Math.Min(100, value))
            RunOnUI(AddressOf ShowStatus)
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Places the subtitle link after the audio link, whose width changes with its text.
    ''' </summary>
    Public Sub ResetSubtitleTextLocation()
        ' This leaves a 12-pixel gap. For example, an audio link at 82 that is 60 wide puts the
        ' subtitle link at 154.
        llSubtitle.Left = llAudio.Left + llAudio.PreferredSize.Width + 12
    End Sub

    Private Sub RunOnUI(ByVal action As MethodInvoker)
        Try
            ' Before a handle exists, for example while the constructor runs on the tab's worker
            ' thread, the action runs directly on the calling thread. BeginInvoke does not wait
            ' for the UI thread.
            If Me.IsHandleCreated AndAlso Me.InvokeRequired Then
                Me.BeginInvoke(action)
            Else
                action()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ShowStatus()
        ' The bar is updated for every status; only Converting also shows the percentage as text.
        pbProgress.Value = _processValue
        Select Case _status
            Case ConvertStatus.Converting
                picStatus.Image = My.Resources.convert_converting
                lblStatus.Text = _processValue & "%"
            Case ConvertStatus.Complete
                picStatus.Image = My.Resources.convert_complete
                lblStatus.Text = Lang.commFinished
            Case ConvertStatus.Error
                picStatus.Image = My.Resources.convert_error
                lblStatus.Text = ConvertStatus.Error.ToString
            Case ConvertStatus.Waitting
                picStatus.Image = My.Resources.convert_wait
                lblStatus.Text = ""
            Case Else
                picStatus.Image = Nothing
                lblStatus.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Takes one picture from a tenth into the video (at most 10 seconds in) with the converter
    ''' program. A failure leaves the picture empty.
    ''' </summary>
    Private Sub LoadPreviewImage()
        ' The GUID name keeps previews of files added at the same time from overwriting each
        ' other.
        Dim tmp As String = Path.Combine(Config.dirTemp, Guid.NewGuid.ToString("N") & ".png")
        Try
            Dim exe As String = Path.Combine(Application.StartupPath, Func.FFMpegName)
            ' The seek point is a tenth of the duration, capped at 10 seconds. For example, 60 s
            ' seeks to 6 s, 300 s to 10 s, and an unknown duration of 0 to the first frame.
            Dim seek As Double = Math.Min(DurationSeconds / 10.0, 10.0)
            ' The invariant culture keeps a dot as the decimal point in -ss, and 6.5 prints as
            ' "6.5". The arguments ask for one frame scaled to 320 pixels wide, with the height
            ' following the aspect ratio and rounded to an even number.
            Dim args As String = String.Format(CultureInfo.InvariantCulture, "-hide_banner -nostdin -loglevel error -y -ss {0:0.###} -i {1} -frames:v 1 -vf scale=320:-2 {2}",
                                               seek, Mplayer.Quote(InputFullName), Mplayer.Quote(tmp))
            Dim psi As New ProcessStartInfo(exe, args)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            Using p As Process = Process.Start(psi)
                ' The running process id is published in Func while the process runs and reset to
                ' -1 afterwards, also on failure in the Catch.
                Func.pid_getPreviewImage_ffmpeg = p.Id
                ' After 15 seconds the process is killed. Usually no PNG then exists, and the
                ' picture stays empty.
                If Not p.WaitForExit(15000) Then p.Kill()
                Func.pid_getPreviewImage_ffmpeg = -1
            End Using
            If File.Exists(tmp) Then
                ' Image.FromStream needs its stream for as long as the image lives, so the picture
                ' is copied into a new Bitmap before the stream closes and the file can be
                ' deleted.
                Using fs As New FileStream(tmp, FileMode.Open, FileAccess.Read)
                    Using img As Image = Image.FromStream(fs)
                        PreviewImage = New Bitmap(img)
                    End Using
                End Using
                picPreview.Image = PreviewImage
            End If
        Catch ex As Exception
            Func.pid_getPreviewImage_ffmpeg = -1
            Tools.log(ex.ToString, True)
        Finally
            Try
                ' The temporary file is removed whether or not a picture was read, and a failure
                ' to delete it is ignored.
                If File.Exists(tmp) Then File.Delete(tmp)
            Catch ex As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' The menu gets one entry per stream, with its zero-based index in Tag, then "No audio" as the
    ''' last entry.
    ''' </summary>
    Private Sub LoadAudioMenu(ByVal audioCount As Integer)
        cmsAudio.Items.Clear()
        For i As Integer = 0 To audioCount - 1
            ' The stream number is shown one-based. For example, two streams give "<commAudio> 1:
            ' <format>" and "<commAudio> 2: <format>", with Tag values 0 and 1.
            Dim text As String = String.Format("{0} {1}: {2}", Lang.commAudio, i + 1, MediaInfo.Audio(i).Format)
            Dim mi As New ctl_menu_item(text, ctl_menu_item.ToolStripMenuItemEventType.audio_item)
            mi.Tag = i
            cmsAudio.Items.Add(mi)
        Next
        cmsAudio.Items.Add(New ctl_menu_item(Lang.btnNoAudio, ctl_menu_item.ToolStripMenuItemEventType.audio_no))
        ' The first stream is chosen by default. With no audio the menu holds only "No audio", and
        ' the link stays disabled.
        If audioCount > 0 Then
            ChooseAudio(CType(cmsAudio.Items(0), ctl_menu_item))
            llAudio.Enabled = True
        End If
        ResetSubtitleTextLocation()
    End Sub

    Private Sub LoadSubtitleMenu()
        cmsSubtitle.Items.Clear()
        ' The "No subtitle" entry reuses the audio_no type; it is told apart from "No audio" only
        ' by which menu raised the click.
        cmsSubtitle.Items.Add(New ctl_menu_item(Lang.btnNoSubtitle, ctl_menu_item.ToolStripMenuItemEventType.audio_no))
        cmsSubtitle.Items.Add(New ctl_menu_item(Lang.btnAddSubtitle, ctl_menu_item.ToolStripMenuItemEventType.audio_subtitle))
        ' A subtitle is drawn into the picture, so a file without video has none.
        llSubtitle.Enabled = (MediaFileType <> Mplayer.MediaFileType.AudioOnly)
    End Sub

    ''' <summary>
    ''' Shows the item's Audio and Subtitle in its two links and menus, after the video editor
    ''' has set them.
    ''' </summary>
    Friend Sub ShowAudioAndSubtitle()
        ' The first entry that matches Audio is chosen. When Audio.AudioID matches no entry, the
        ' link and the checkmarks keep their old state.
        For Each mi As ctl_menu_item In cmsAudio.Items
            If (Not Audio.Enabled AndAlso mi.EventType = ctl_menu_item.ToolStripMenuItemEventType.audio_no) OrElse
               (Audio.Enabled AndAlso mi.EventType = ctl_menu_item.ToolStripMenuItemEventType.audio_item AndAlso CInt(mi.Tag) = Audio.AudioID) Then
                ChooseAudio(mi)
                Exit For
            End If
        Next
        If Not Subtitle.Enabled Then
            llSubtitle.Tag = "no"
            llSubtitle.Text = Lang.btnNoSubtitle
        ElseIf Subtitle.UseSubtitleID Then
            llSubtitle.Tag = "track"
            ' The track number is shown one-based, so SubtitleID 0 shows "1: " followed by the
            ' format. The format is left empty when MediaInfo is Nothing or the ID is past its
            ' text streams.
            llSubtitle.Text = String.Format("{0}: {1}", Subtitle.SubtitleID + 1, If(MediaInfo IsNot Nothing AndAlso Subtitle.SubtitleID < MediaInfo.TextCount, MediaInfo.Text(Subtitle.SubtitleID).Format, ""))
        Else
            llSubtitle.Tag = "file"
            llSubtitle.Text = Path.GetFileName(Subtitle.SubtitleFile)
        End If
    End Sub

    ''' <summary>
    ''' The model (Audio), the link's Tag and text, and the menu checkmarks are all updated here, so
    ''' they agree after every choice.
    ''' </summary>
    Private Sub ChooseAudio(ByVal item As ctl_menu_item)
        If item.EventType = ctl_menu_item.ToolStripMenuItemEventType.audio_no Then
            Audio.Enabled = False
            llAudio.Tag = "no"
            llAudio.Text = Lang.btnNoAudio
        Else
            Audio.Enabled = True
            ' Tag holds the zero-based stream index set by LoadAudioMenu.
            Audio.AudioID = CInt(item.Tag)
            llAudio.Tag = "track"
            llAudio.Text = item.Text
        End If
        For Each mi As ctl_menu_item In cmsAudio.Items
            ' Exactly the chosen entry ends up checked.
            mi.Checked = (mi Is item)
        Next
        ResetSubtitleTextLocation()
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' InitializeComponent also attaches this handler and the double-click handler to every child
    ''' except the links and lblDelete, so a press anywhere else on the row selects it.
    ''' </summary>
    Private Sub Item_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        Selected = True
    End Sub

    Private Sub Item_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        Selected = True
        RaiseEvent PlaySelectedItem(Me)
    End Sub

    Private Sub lblDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblDelete.Click
        ' A delete is ignored while converting, even though the label is also hidden then.
        If _isConverting Then Exit Sub
        Selected = True
        RaiseEvent Delete(Me)
    End Sub

    Private Sub lblDelete_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles lblDelete.MouseEnter
        lblDelete.ForeColor = Color.Red
    End Sub

    Private Sub lblDelete_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lblDelete.MouseLeave
        lblDelete.ForeColor = Color.Gray
    End Sub

    Private Sub llAudio_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llAudio.LinkClicked
        ' The row is selected even during a conversion; only the menu is withheld.
        Selected = True
        If _isConverting Then Exit Sub
        cmsAudio.Show(llAudio, New Point(0, llAudio.Height))
    End Sub

    Private Sub llSubtitle_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llSubtitle.LinkClicked
        Selected = True
        If _isConverting Then Exit Sub
        cmsSubtitle.Show(llSubtitle, New Point(0, llSubtitle.Height))
    End Sub

    Private Sub cmsAudio_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsAudio.ItemClicked
        Try
            ChooseAudio(CType(e.ClickedItem, ctl_menu_item))
        Catch ex As Exception
            ' A failed cast or choice is only logged, and the earlier audio choice stays.
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cmsSubtitle_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsSubtitle.ItemClicked
        Try
            Dim item As ctl_menu_item = CType(e.ClickedItem, ctl_menu_item)
            Select Case item.EventType
                Case ctl_menu_item.ToolStripMenuItemEventType.audio_no
                    ' Only Enabled is cleared; the last SubtitleFile and UseSubtitleID are kept.
                    Subtitle.Enabled = False
                    llSubtitle.Tag = "no"
                    llSubtitle.Text = Lang.btnNoSubtitle
                Case ctl_menu_item.ToolStripMenuItemEventType.audio_subtitle
                    ' The menu closes first, so the file dialog does not open under it.
                    cmsSubtitle.Close()
                    ' Cancelling the dialog leaves the previous subtitle choice unchanged.
                    Using ofd As New OpenFileDialog
                        ofd.Multiselect = False
                        ' The filter shows files ending in .srt or .ass.
                        ofd.Filter = Lang.commSupportedSubtitleFiles & "(*.srt,*.ass)|*.srt;*.ass"
                        If ofd.ShowDialog() = DialogResult.OK Then
                            Subtitle.Enabled = True
                            Subtitle.UseSubtitleID = False
                            Subtitle.SubtitleFile = ofd.FileName
                            llSubtitle.Tag = "file"
                            llSubtitle.Text = Path.GetFileName(ofd.FileName)
                        End If
                    End Using
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        MyBase.OnParentChanged(e)
        ' The list's context menu also opens over its rows.
        If Me.Parent IsNot Nothing Then
            ' The menu is copied onto the row and each child, because a child control does not
            ' open its parent's ContextMenuStrip.
            Me.ContextMenuStrip = Me.Parent.ContextMenuStrip
            For Each c As Control In Me.Controls
                c.ContextMenuStrip = Me.Parent.ContextMenuStrip
            Next
        End If
    End Sub

#End Region

End Class
