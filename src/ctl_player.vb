Imports System.ComponentModel
Imports StreamingVideoRecorder.Zenvitor

''' <summary>
''' The video area of the Convert tab, the video editor and the player window. Mplayer draws the
''' video into the inner panel; a timer reports the playing position through ShowPlayedTime. With
''' ShowCrop a crop rectangle is dragged with the mouse over the stopped video and reported through
''' Crop in pixels of the source video.
''' </summary>
Public Class ctl_player
    Inherits System.Windows.Forms.UserControl

    Public Event ShowPlayedTime(ByVal sender As ctl_player, ByVal time_sec As Integer, ByVal time_str As String)
    Public Event Crop(ByVal CropInfo As CropInfo)

    Private WithEvents panelVideo As Panel
    Private WithEvents timerPosition As Timer
    Private components As IContainer

    Private _showCrop As Boolean = False
    Private _keepAspect As Boolean = True
    Private _wasPlaying As Boolean = False
    Private _dragStart As Point = Point.Empty
    Private _dragging As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.components = New Container()
        Me.panelVideo = New Panel()
        Me.timerPosition = New Timer(Me.components)
        Me.SuspendLayout()
        '
        'panelVideo
        '
        Me.panelVideo.BackColor = Color.Black
        Me.panelVideo.Location = New Point(0, 0)
        Me.panelVideo.Name = "panelVideo"
        Me.panelVideo.Size = New Size(320, 240)
        Me.panelVideo.TabIndex = 0
        '
        'timerPosition
        '
        Me.timerPosition.Interval = 500
        '
        'ctl_player
        '
        Me.BackColor = Color.Black
        Me.Controls.Add(Me.panelVideo)
        Me.Name = "ctl_player"
        Me.Size = New Size(320, 240)
        Me.ResumeLayout(False)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                Mplayer.Stop()
                If components IsNot Nothing Then components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Properties"

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Mplayer As New Mplayer

    Public Property MediaInfo As MediaInfoWrapper.MediaInfo = Nothing

    Public Property MediaType As Mplayer.MediaFileType = Mplayer.MediaFileType.BothVideoAndAudio

    ''' <summary>
    ''' The crop rectangle in pixels of the source video.
    ''' </summary>
    Public Property cInfo As CropInfo = Nothing

    ''' <summary>
    ''' Shows the crop rectangle and lets the mouse draw a new one.
    ''' </summary>
    Public Property ShowCrop As Boolean
        Get
            Return _showCrop
        End Get
        Set(ByVal value As Boolean)
            _showCrop = value
            panelVideo.Cursor = If(value, Cursors.Cross, Cursors.Default)
            panelVideo.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Keeps the video's width to height ratio inside the control.
    ''' </summary>
    Public Property KeepAspect As Boolean
        Get
            Return _keepAspect
        End Get
        Set(ByVal value As Boolean)
            _keepAspect = value
            LayoutVideo()
        End Set
    End Property

    Public Property PlayedSeconds As Integer = 0

    Public Property VideoWidth As Integer = 1280

    Public Property VideoHeight As Integer = 720

#End Region

#Region "Methods"

    ''' <summary>
    ''' Prepares the video area for the file in MediaInfo before Mplayer.Play: takes the video
    ''' size, lays the area out and hands its window to the player.
    ''' </summary>
    Public Sub Init()
        Try
            PlayedSeconds = 0
            If MediaInfo IsNot Nothing AndAlso MediaInfo.VideoCount > 0 Then
                Dim w As Integer = CInt(Val(MediaInfo.Video(0).Width))
                Dim h As Integer = CInt(Val(MediaInfo.Video(0).Height))
                If w > 0 AndAlso h > 0 Then
                    VideoWidth = w
                    VideoHeight = h
                End If
            End If
            If cInfo Is Nothing Then ResetCrop(False)
            LayoutVideo()
            panelVideo.Visible = (MediaType <> Mplayer.MediaFileType.AudioOnly)
            Mplayer.WindowHandle = panelVideo.Handle
            MakeCropEdges()
            _wasPlaying = True
            timerPosition.Start()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the crop rectangle back to the whole picture; raise also reports it through Crop.
    ''' </summary>
    Public Sub ResetCrop(ByVal raise As Boolean)
        Try
            cInfo = New CropInfo With {.Width = VideoWidth, .Height = VideoHeight, .Left = 0, .Top = 0}
            panelVideo.Invalidate()
            If raise Then RaiseEvent Crop(cInfo)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub LayoutVideo()
        If panelVideo Is Nothing Then Exit Sub
        Dim area As Rectangle = Me.ClientRectangle
        If _keepAspect AndAlso VideoWidth > 0 AndAlso VideoHeight > 0 AndAlso area.Width > 0 AndAlso area.Height > 0 Then
            Dim scale As Double = Math.Min(area.Width / VideoWidth, area.Height / VideoHeight)
            Dim w As Integer = Math.Max(1, CInt(VideoWidth * scale))
            Dim h As Integer = Math.Max(1, CInt(VideoHeight * scale))
            panelVideo.Bounds = New Rectangle((area.Width - w) \ 2, (area.Height - h) \ 2, w, h)
        Else
            panelVideo.Bounds = area
        End If
        panelVideo.Invalidate()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        LayoutVideo()
    End Sub

#End Region

#Region "Playing position"

    Private Sub timerPosition_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerPosition.Tick
        Try
            Select Case Mplayer.PlayStatus
                Case Mplayer.MediaStatus.Playing
                    _wasPlaying = True
                    Mplayer.RequestPosition()
                    PlayedSeconds = CInt(Math.Floor(Mplayer.Position))
                    RaiseEvent ShowPlayedTime(Me, PlayedSeconds, Tools.FormatTimeFromSecondsToHHMMSS(PlayedSeconds))
                Case Mplayer.MediaStatus.Paused
                    _wasPlaying = True
                Case Mplayer.MediaStatus.Stopped
                    ' Time 0 with a stopped player tells the owner that playback has ended.
                    timerPosition.Stop()
                    If _wasPlaying Then
                        _wasPlaying = False
                        PlayedSeconds = 0
                        RaiseEvent ShowPlayedTime(Me, 0, Tools.FormatTimeFromSecondsToHHMMSS(0))
                    End If
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Crop rectangle"

    ''' <summary>
    ''' The crop rectangle in panel coordinates.
    ''' </summary>
    Private Function CropToPanel() As Rectangle
        If cInfo Is Nothing OrElse VideoWidth <= 0 OrElse VideoHeight <= 0 Then Return Rectangle.Empty
        Dim sx As Double = panelVideo.Width / VideoWidth
        Dim sy As Double = panelVideo.Height / VideoHeight
        Return New Rectangle(CInt(cInfo.Left * sx), CInt(cInfo.Top * sy), CInt(cInfo.Width * sx), CInt(cInfo.Height * sy))
    End Function

    ''' <summary>
    ''' The four edges of the crop rectangle. They are child windows of the video panel, so the
    ''' picture the player draws into the panel stays under them.
    ''' </summary>
    Private _cropEdges As Panel() = Nothing

    ''' <summary>
    ''' Creates the edges once, with their windows, before the player first draws into the panel:
    ''' once mplayer -wid has ended, X refuses new child windows of the panel (no colormap left).
    ''' </summary>
    Private Sub MakeCropEdges()
        If _cropEdges IsNot Nothing Then Exit Sub
        _cropEdges = New Panel() {New Panel, New Panel, New Panel, New Panel}
        For Each edge As Panel In _cropEdges
            edge.BackColor = Color.Yellow
            edge.Visible = False
            panelVideo.Controls.Add(edge)
            Dim handle As IntPtr = edge.Handle
        Next
    End Sub

    Private Sub panelVideo_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles panelVideo.Paint
        Try
            MakeCropEdges()
            Dim r As Rectangle = CropToPanel()
            Dim show As Boolean = _showCrop AndAlso r.Width > 0 AndAlso r.Height > 0
            If show Then
                r.Intersect(New Rectangle(0, 0, panelVideo.Width, panelVideo.Height))
                _cropEdges(0).Bounds = New Rectangle(r.X, r.Y, r.Width, 2)
                _cropEdges(1).Bounds = New Rectangle(r.X, r.Bottom - 2, r.Width, 2)
                _cropEdges(2).Bounds = New Rectangle(r.X, r.Y, 2, r.Height)
                _cropEdges(3).Bounds = New Rectangle(r.Right - 2, r.Y, 2, r.Height)
            End If
            For Each edge As Panel In _cropEdges
                edge.Visible = show
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub panelVideo_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles panelVideo.MouseDown
        If Not _showCrop OrElse e.Button <> MouseButtons.Left Then Exit Sub
        _dragging = True
        _dragStart = e.Location
    End Sub

    Private Sub panelVideo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles panelVideo.MouseMove
        If Not _dragging Then Exit Sub
        SetCropFromPanel(_dragStart, e.Location, False)
    End Sub

    Private Sub panelVideo_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles panelVideo.MouseUp
        If Not _dragging Then Exit Sub
        _dragging = False
        SetCropFromPanel(_dragStart, e.Location, True)
    End Sub

    Private Sub SetCropFromPanel(ByVal a As Point, ByVal b As Point, ByVal raise As Boolean)
        Try
            If panelVideo.Width <= 0 OrElse panelVideo.Height <= 0 Then Exit Sub
            Dim x1 As Integer = Math.Max(0, Math.Min(a.X, b.X)), x2 As Integer = Math.Min(panelVideo.Width, Math.Max(a.X, b.X))
            Dim y1 As Integer = Math.Max(0, Math.Min(a.Y, b.Y)), y2 As Integer = Math.Min(panelVideo.Height, Math.Max(a.Y, b.Y))
            If x2 - x1 < 2 OrElse y2 - y1 < 2 Then Exit Sub
            Dim sx As Double = VideoWidth / panelVideo.Width
            Dim sy As Double = VideoHeight / panelVideo.Height
            cInfo = New CropInfo With {.Enabled = True,
                                       .Left = CInt(x1 * sx), .Top = CInt(y1 * sy),
                                       .Width = Math.Min(VideoWidth, CInt((x2 - x1) * sx)),
                                       .Height = Math.Min(VideoHeight, CInt((y2 - y1) * sy))}
            panelVideo.Invalidate()
            If raise Then RaiseEvent Crop(cInfo)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

End Class
