' Lets the user pick a screen region to record. It shows a full-screen, topmost, borderless form
' over a darkened screenshot and brightens the chosen area. The form starts disabled: mouse hook
' events feed the cursor position, FoundAndDrawWindowRect highlights the window under the cursor,
' and a button press reported by the hook enables the form so its own mouse overrides take over. A
' left drag, or a click on a highlighted window, fixes the selection. After that, grips, arrow
' keys, the numeric size boxes and the resolution combo resize or move it, all going through
' SelectedImageRect, _selectedImageBounds and ShowControlBar. Double-click, Enter or the buttons
' end the dialog through DialogResult, and only the double-click path crops the screenshot into
' Image.
Option Explicit On

Imports StreamingVideoRecorder
Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Global.VideoDownloadCapture
Partial Public Class selectRecordRegion

    ''' <summary>
    ''' Direction of the last numeric-box change. nudWidth_ValueChanged uses it to round odd sizes
    ''' up or down and to pick which way to nudge the cursor.
    ''' </summary>
    Private Enum numericUpDownDirection
        Up = 0
        Down = 1
        Left = 2
        Right = 3
    End Enum

    ''' <summary>
    ''' Lays out the control bar from right to left after the texts change: Cancel sits 5 pixels
    ''' from the panel's right edge, OK sits 3 pixels left of Cancel, and the resolution combo
    ''' stretches to end 3 pixels before OK.
    ''' </summary>
    Private Sub ChangeLanguageText()
        Me.Text = App.Name
        Me.Icon = My.Resources.logo_svr
        btnCancel.Text = Lang.btnCancel
        btnOK.Text = Lang.btnOK
        Lang.Layout(nudWidth, lblX, nudHeight, cmbResolution, Nothing, Nothing)

        btnCancel.Left = pButtons.Width - btnCancel.Width - 5
        btnOK.Left = btnCancel.Left - btnOK.Width - 3
        cmbResolution.Width = btnOK.Left - cmbResolution.Left - 3
    End Sub

    ''' <summary>
    ''' True while Init fills the controls. This keeps the combo's SelectedIndexChanged, raised by
    ''' SelectedIndex = 0, from moving a selection that does not exist yet.
    ''' </summary>
    Private _isInit As Boolean = True
    ''' <summary>
    ''' Cleared by ShowControlBar while it writes the numeric boxes, so nudWidth_ValueChanged does
    ''' not treat those writes as user input and resize the region again.
    ''' </summary>
    Private _canFireValueChanged As Boolean = True

    ''' <summary>
    ''' Double buffering with user painting keeps the frequent Invalidate calls during drags and
    ''' hook-driven window highlighting from flickering.
    ''' </summary>
    Public Sub New(Optional ByVal onlySelectRegion As Boolean = False)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
            Me.UpdateStyles()

            ' Init captures the screen, builds the darkened background, fills the combo and
            ' installs the hook; ChangeLanguageText then applies the texts and lays out the
            ' control bar.
            Me.Init()
            Me.ChangeLanguageText()
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    ''' <summary>
    ''' Unaltered full-screen capture. It is the source for the bright selection, the magnifier, the
    ''' RGB readout and the final crop, while the darkened copy is used only as BackgroundImage.
    ''' </summary>
    Private _baseImage As Image
    ''' <summary>
    ''' Cropped result returned by Image; it is assigned only in DrawLastImage.
    ''' </summary>
    Private _image As Image

    Private _mousePointCurrent As Point
    ''' <summary>
    ''' Anchor of the current drag. Before a selection exists it is the corner where the rubber band
    ''' started. While resizing or moving, ChangeSelectImageRect replaces it on every move, so
    ''' offsets are measured from the previous mouse position.
    ''' </summary>
    Private _mouseDownPoint As Point
    Private _endPoint As Point
    Private _mouseDown As Boolean
    ''' <summary>
    ''' Normalized selection from ImageBoundsToRect, with a width and height of at least 1. Empty
    ''' means nothing has been selected yet.
    ''' </summary>
    Private _selectedImageRect As Rectangle
    ''' <summary>
    ''' Raw selection before normalization. Its width or height can be negative when an edge is
    ''' dragged past the opposite edge, which lets later drags keep working from the crossed edge.
    ''' </summary>
    Private _selectedImageBounds As Rectangle
    ''' <summary>
    ''' Phase flag: False while choosing a window or drawing the first rectangle, True once a region
    ''' is fixed and grip editing begins.
    ''' </summary>
    Private _selectedImage As Boolean
    Private _drawStyle As DrawStyle = DrawStyle.None
    ''' <summary>
    ''' The grip, or the interior (All), that the cursor is over. SetSizeGrip picks it on hover and
    ''' ChangeSelectImageRect uses it while the button is down.
    ''' </summary>
    Private _sizeGrip As SizeGrip = SizeGrip.None
    Private _sizeGripRectList As Dictionary(Of SizeGrip, Rectangle)
    Private m_MHook As MouseHook

#Region "成员属性"

#Region "SelectImage"

    ''' <summary>
    ''' 获取截取之后的图片
    ''' </summary>
    Public ReadOnly Property Image() As Image
        Get
            ' Stays Nothing unless the selection was finished by a left double-click inside it.
            Return _image
        End Get
    End Property

    ''' <summary>
    ''' 获取或设置是否选择过图片
    ''' </summary>
    Friend Property SelectedImage() As Boolean
        Get
            Return _selectedImage
        End Get
        Set(ByVal value As Boolean)
            _selectedImage = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或设置选择的图片区域
    ''' </summary>
    Friend Property SelectedImageRect() As Rectangle
        Get
            Return _selectedImageRect
        End Get
        Set(ByVal value As Rectangle)
            _selectedImageRect = value
            ' Grips are rebuilt and the form repainted only for a non-empty rectangle. Clearing
            ' the selection leaves the old grips in the dictionary and needs an explicit
            ' Invalidate, which ResetSelectImage does.
            If Not _selectedImageRect.IsEmpty Then
                CalculateSizeGripRect()
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' 获取左上区域等九宫格集合，用于编辑选择图片
    ''' </summary>
    Friend ReadOnly Property SizeGripRectList() As Dictionary(Of SizeGrip, Rectangle)
        Get
            ' Created lazily. OnClosing sets the field to Nothing, so a later read builds a fresh
            ' empty dictionary instead of failing.
            If _sizeGripRectList Is Nothing Then
                _sizeGripRectList = New Dictionary(Of SizeGrip, Rectangle)
            End If
            Return _sizeGripRectList
        End Get
    End Property

#End Region

#End Region

#Region "事件重载"

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        Me.Cursor = Config.CursorSelect
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Once a region exists, a press starts an edit only if hovering picked a grip or
                ' the interior; presses outside the selection are ignored. Before that, any left
                ' press anchors a new rubber band.
                If SelectedImage Then
                    If _sizeGrip <> SizeGrip.None Then
                        _mouseDown = True
                        _mouseDownPoint = e.Location
                        ' 调整大小时隐藏控制栏
                        Me.HideControlBar()
                    End If
                Else
                    _mouseDown = True
                    _mouseDownPoint = e.Location
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        Try
            _mousePointCurrent = e.Location
            ' Three modes: dragging out a new rectangle, editing an existing one through the grip
            ' chosen at press time, or, with no button down, hovering to pick the grip and cursor
            ' shape.
            If _mouseDown Then
                If (Not SelectedImage) Then
                    SelectedImageRect = GetSelectImageRect(e.Location)
                Else
                    If _drawStyle = DrawStyle.None Then
                        ChangeSelectImageRect(e.Location)
                    End If
                End If
            Else
                If SelectedImage Then
                    If _drawStyle = DrawStyle.None Then
                        SetSizeGrip(e.Location)
                    End If
                Else
                    Me.Cursor = Config.CursorSelect
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Not SelectedImage Then
                    ' A press and release with no movement leaves SelectedImageRect empty, because
                    ' OnMouseMove never built one, so the click adopts the highlighted window
                    ' rectangle instead.
                    If SelectedImageRect.IsEmpty Then
                        ' 选择窗体区域
                        If _selectedWindowRect.Width > 0 AndAlso _selectedWindowRect.Height > 0 Then
                            SelectedImageRect = _selectedWindowRect
                        End If
                    Else
                        ' After a drag, the final corner comes from the release point.
                        ' ImageBoundsToRect guarantees at least 1x1, and ShowControlBar then
                        ' enforces the minimum recording size.
                        SelectedImageRect = GetSelectImageRect(e.Location)
                    End If
                    If Not SelectedImageRect.IsEmpty Then
                        SelectedImage = True
                        ' Raw bounds are synchronised with the normalized rectangle, so the first
                        ' edit starts from a positive-size rectangle.
                        _selectedImageBounds = SelectedImageRect
                        Me.ShowControlBar()
                    End If
                Else
                    _endPoint = e.Location
                    If _sizeGrip <> SizeGrip.None Then
                        ' ChangeSelectImageRect may have clamped SelectedImageRect to the screen
                        ' without clamping the raw bounds, so the bounds are reset from it here
                        ' before the next edit.
                        _selectedImageBounds = SelectedImageRect
                        ' 编辑完选择区域之后再显示控制栏
                        Me.ShowControlBar()
                        _sizeGrip = SizeGrip.None
                    End If
                End If
                _mouseDown = False
                _mouseDownPoint = Point.Empty
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' Right-click steps back. With a region it clears the selection and returns to
                ' window highlighting; without one it cancels the dialog.
                If SelectedImage Then
                    Me.ResetSelectImage()
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)

        Try
            ' The hit test uses the normalized selection. A left double-click inside crops and
            ' accepts, a right double-click outside cancels, and every other combination does
            ' nothing.
            Dim isSelectImgRect As Boolean = Me.SelectedImageRect.Contains(e.Location)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If isSelectImgRect Then
                    Me.DrawLastImage()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                If Not isSelectImgRect Then
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Try
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' The clip is reset to the primary screen bounds so the tips, the selection and the
            ' magnifier can be drawn anywhere across the form.
            g.Clip = New Region(My.Computer.Screen.Bounds)
            Dim tips As String = Lang.recordHowtoTips.Replace("[#NewLine#]", vbCrLf)
            Dim font2 As Font = New Font(Me.Font.FontFamily, 10, FontStyle.Regular, GraphicsUnit.Point)
            g.DrawString(tips, font2, Brushes.White, 10, 10)
            font2.Dispose()
            ' Copying _baseImage onto the same rectangle puts undarkened pixels over the darkened
            ' background, so the chosen area looks lit. A zero-size selection falls back to the
            ' hovered window with a 3-pixel outline; a real selection gets a 1-pixel outline and
            ' filled grips.
            If SelectedImageRect.Width = 0 OrElse SelectedImageRect.Height = 0 Then
                If _selectedWindowRect.Width > 0 AndAlso _selectedWindowRect.Height > 0 Then
                    Dim rect As Rectangle = _selectedWindowRect
                    g.DrawImage(_baseImage, rect, rect, GraphicsUnit.Pixel)
                    DrawImageSizeInfo(g, rect)
                    Using borderPen As New Pen(Config.borderColorRegion, 3)
                        g.DrawRectangle(borderPen, rect)
                    End Using
                End If
            Else
                Dim rect As Rectangle = SelectedImageRect
                g.DrawImage(_baseImage, rect, rect, GraphicsUnit.Pixel)
                DrawImageSizeInfo(g, rect)
                Using borderPen As New Pen(Config.borderColorRegion)
                    g.DrawRectangle(borderPen, rect)
                    Using b As New SolidBrush(Config.borderColorRegion)
                        For Each rectGrip As Rectangle In SizeGripRectList.Values
                            g.FillRectangle(b, rectGrip)
                        Next
                    End Using
                End Using
            End If
            ' The magnifier follows the cursor while choosing. After a selection is fixed it
            ' appears only during a grip resize with the button down, not while moving the whole
            ' region or just hovering.
            If Not SelectedImage Then
                DrawMagnifyImageInfo(g)
            ElseIf _sizeGrip <> SizeGrip.All AndAlso _drawStyle = DrawStyle.None AndAlso _mouseDown Then
                DrawMagnifyImageInfo(g)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        MyBase.OnClosing(e)
        ' The hook is released first, so no hook events reach this form once it starts closing.
        If Not m_MHook Is Nothing Then
            m_MHook.UnLoadHook()
        End If
        Try
            If _sizeGripRectList IsNot Nothing Then
                _sizeGripRectList.Clear()
                _sizeGripRectList = Nothing
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Try
            '说明: 监控上下左右键(Up Down Left Right)实现微移
            If keyData = Keys.Up OrElse keyData = Keys.Down OrElse keyData = Keys.Left OrElse keyData = Keys.Right OrElse keyData = Keys.Escape OrElse keyData = Keys.Enter Then
                Dim handled As Boolean = False
                Select Case keyData
                    ' Arrow keys move the real cursor by one pixel only while the button is held,
                    ' giving pixel-exact drags. They are reported as handled either way, so they
                    ' never reach focused child controls such as the numeric boxes.
                    Case Keys.Up
                        If _mouseDown Then
                            Win32.SetCursorPos(MousePosition.X, MousePosition.Y - 1)
                        End If
                        handled = True
                    Case Keys.Down
                        If _mouseDown Then
                            Win32.SetCursorPos(MousePosition.X, MousePosition.Y + 1)
                        End If
                        handled = True
                    Case Keys.Left
                        If _mouseDown Then
                            Win32.SetCursorPos(MousePosition.X - 1, MousePosition.Y)
                        End If
                        handled = True
                    Case Keys.Right
                        If _mouseDown Then
                            Win32.SetCursorPos(MousePosition.X + 1, MousePosition.Y)
                        End If
                        handled = True
                    Case Keys.Escape
                        Me.Close()
                        handled = True
                        Return True
                    ' Enter accepts only when a region has been fixed and otherwise cancels.
                    ' Unlike a double-click, this path does not call DrawLastImage.
                    Case Keys.Enter
                        If SelectedImage Then
                            Me.DialogResult = DialogResult.OK
                        Else
                            Me.DialogResult = DialogResult.Cancel
                        End If
                        handled = True

                End Select
                ' After a nudge, a mouse move is built from MousePosition and passed to
                ' OnMouseMove, and Refresh repaints at once, so the selection follows the cursor
                ' immediately. MousePosition is in screen coordinates and is used directly as the
                ' event location.
                If _mouseDown Then
                    Dim mouseEventArg As MouseEventArgs = New MouseEventArgs(MouseButtons.Left, 1, MousePosition.X, MousePosition.Y, 0)
                    ' If the anchor was cleared, the current position becomes the anchor so the
                    ' synthesized move has a starting point.
                    If _mouseDownPoint.IsEmpty Then
                        _mouseDownPoint = New Point(mouseEventArg.X, mouseEventArg.Y)
                    End If
                    Me.OnMouseMove(mouseEventArg)
                    Me.Refresh()
                End If
                Return handled
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try

        Return False
    End Function

#End Region

#Region "私有方法"

#Region "绘制信息"

    ''' <summary>
    ''' Draws an "X:Y WxH" label on a black box near the rectangle's top-left corner.
    ''' </summary>
    Private Sub DrawImageSizeInfo(ByVal g As Graphics, ByVal rect As Rectangle)
        Try
            Dim info As String = String.Format("{0}:{1} {2}x{3}", rect.X, rect.Y, rect.Width, rect.Height)
            Dim infosize As Size = TextRenderer.MeasureText(info, Config.imageInfoTextFont)
            Dim screenBounds As Rectangle = Screen.GetBounds(Me)
            Dim x As Integer = 0, y As Integer = 0
            ' Horizontal placement example: with rect.X at 1850, a label 100 wide and a screen
            ' right edge of 1920, 1950 exceeds 1917, so x becomes 1817 and the label stays on
            ' screen. Otherwise the label sits 2 pixels in from the rectangle's left edge.
            If rect.X + infosize.Width > screenBounds.Right - 3 Then
                x = screenBounds.Right - infosize.Width - 3
            Else
                x = rect.X + 2
            End If
            If rect.Y - infosize.Width < screenBounds.Y + 3 Then
                y = rect.Y + 2
            Else
                y = rect.Y - infosize.Height - 2
            End If
            Dim newrect As New Rectangle(x, y, infosize.Width, infosize.Height)
            g.FillRectangle(Brushes.Black, newrect)
            TextRenderer.DrawText(g, info, Config.imageInfoTextFont, newrect, Color.White)
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the result in two steps. The unaltered screenshot is drawn into a form-sized bitmap,
    ''' then the SelectedImageRect part is copied into a new bitmap of the selection's size. The
    ''' form-sized bitmap is disposed here; the new one is stored in _image and handed out through
    ''' Image.
    ''' </summary>
    Private Sub DrawLastImage()
        Try
            Using fullBitmap As New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
                Using g As Graphics = Graphics.FromImage(fullBitmap)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    g.DrawImage(_baseImage, Point.Empty)
                    g.Flush()
                    Dim newbitmap As New Bitmap(SelectedImageRect.Width, SelectedImageRect.Height, Imaging.PixelFormat.Format32bppArgb)
                    With Graphics.FromImage(newbitmap)
                        .DrawImage(fullBitmap, 0, 0, SelectedImageRect, GraphicsUnit.Pixel)
                        .Flush()
                        .Dispose()
                    End With
                    _image = newbitmap
                End Using
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

#End Region

#Region "初始化"

    Private Sub Init()
        Try
            _isInit = True
            Me.ShowInTaskbar = False

            Me.pButtons.Visible = False
            '截取图片
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.StartPosition = FormStartPosition.Manual
            ' The form is borderless and sized to its screen's bounds, so the client area spans
            ' the whole screen. The painting and cropping code uses client coordinates directly as
            ' screenshot pixel coordinates.
            Me.Bounds = Screen.GetBounds(Me)
            Me.TopMost = True
            _baseImage = GetDesktopImage()

            ' A copy is darkened with a translucent black fill whose alpha is
            ' Config.darkImageAlpha and used as the background. _baseImage itself stays untouched
            ' for the bright selection.
            Dim baseImage As Image = New Bitmap(_baseImage)
            Using g As Graphics = Graphics.FromImage(baseImage)
                Dim b As New SolidBrush(Color.FromArgb(Config.darkImageAlpha, 0, 0, 0))
                g.FillRectangle(b, 0, 0, baseImage.Width, baseImage.Height)
                b.Dispose()
            End Using

            Me.BackgroundImage = baseImage
            Me.Cursor = Config.CursorSelect

            With cmbResolution
                .BeginUpdate()
                .Items.Clear()
                ' The {width} and {height} placeholders in each template are filled with the
                ' screen size. The resulting item texts are later passed to Tools.getRegionSize.
                For Each item As String In Config.recordingVideoRegion
                    .Items.Add(item.Replace("{width}", Config.screenWidth).Replace("{height}", Config.screenHeight))
                Next
                .SelectedIndex = 0
                .EndUpdate()
            End With
            nudWidth.Maximum = Config.screenWidth
            nudHeight.Maximum = Config.screenHeight
            ' Baselines for the direction detection in nudWidth_ValueChanged.
            previousWidthValue = Convert.ToInt32(nudWidth.Value)
            previousHightValue = Convert.ToInt32(nudHeight.Value)

            ' The form is disabled on Shown rather than here, so it first appears on screen. While
            ' disabled it ignores direct mouse input and the hook handler drives window
            ' highlighting.
            AddHandler Me.Shown, AddressOf DisableOnShown
            m_MHook = New MouseHook()
            ' m_MHook_MHookEvent re-enables the form on a button press, and OnClosing unloads the
            ' hook.
            m_MHook.SetHook()
            AddHandler m_MHook.MHookEvent, AddressOf m_MHook_MHookEvent
            _isInit = False
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Function GetDesktopImage() As Image
        Return SCapture.FullScreen(False)
    End Function

    ''' <summary>
    ''' Builds raw bounds from the anchor to the given point, stores them for later edits, and
    ''' normalizes them. Example: anchor (100,80) and point (40,20). FromLTRB gives X 100, Y 80,
    ''' width -60, height -60, and ImageBoundsToRect turns that into (40,20,60,60).
    ''' </summary>
    Private Function GetSelectImageRect(ByVal endPoint As Point) As Rectangle
        _selectedImageBounds = Rectangle.FromLTRB(_mouseDownPoint.X, _mouseDownPoint.Y, endPoint.X, endPoint.Y)
        Return ImageBoundsToRect(_selectedImageBounds)
    End Function

    ''' <summary>
    ''' Places eight square grips of size Config.sizeGripWidth, centred on the corners and edge
    ''' midpoints. With a grip width of 6 and a selection at (100,100,200,150), TopLeft is
    ''' (97,97,6,6) and Right is (297,172,6,6). CInt rounds halves to even, so odd grip widths are
    ''' centred by that rounding.
    ''' </summary>
    Private Sub CalculateSizeGripRect()
        Try
            Dim rect As Rectangle = SelectedImageRect
            Dim rectLeft As Integer = rect.X
            Dim rectTop As Integer = rect.Y
            Dim rectCenterH As Integer = rectLeft + rect.Width \ 2
            Dim rectCenterV As Integer = rectTop + rect.Height \ 2

            Dim dic As Dictionary(Of SizeGrip, Rectangle) = SizeGripRectList
            ' Cleared and refilled on every change, so painting and hit testing always use the
            ' current rectangle.
            dic.Clear()

            dic.Add(SizeGrip.TopLeft, New Rectangle(CInt(rectLeft - Config.sizeGripWidth / 2), CInt(rectTop - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.TopRight, New Rectangle(CInt(rect.Right - Config.sizeGripWidth / 2), CInt(rectTop - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.BottomLeft, New Rectangle(CInt(rectLeft - Config.sizeGripWidth / 2), CInt(rect.Bottom - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.BottomRight, New Rectangle(CInt(rect.Right - Config.sizeGripWidth / 2), CInt(rect.Bottom - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.Top, New Rectangle(CInt(rectCenterH - Config.sizeGripWidth / 2), CInt(rectTop - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.Bottom, New Rectangle(CInt(rectCenterH - Config.sizeGripWidth / 2), CInt(rect.Bottom - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.Left, New Rectangle(CInt(rectLeft - Config.sizeGripWidth / 2), CInt(rectCenterV - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
            dic.Add(SizeGrip.Right, New Rectangle(CInt(rect.Right - Config.sizeGripWidth / 2), CInt(rectCenterV - Config.sizeGripWidth / 2), Config.sizeGripWidth, Config.sizeGripWidth))
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub SetSizeGrip(ByVal mousePoint As Point)
        Try
            _sizeGrip = SizeGrip.None
            ' The first grip in enumeration order whose square contains the point wins. For the
            ' four edge grips, a 2-pixel strip along that edge, between the corner squares, also
            ' counts, so the whole edge can be grabbed and not just its midpoint square.
            For Each grip As SizeGrip In SizeGripRectList.Keys
                Dim gripRect As Rectangle = SizeGripRectList(grip)
                Dim pipelineRect As Rectangle = gripRect
                Dim selectRect As Rectangle = SelectedImageRect
                Select Case grip
                    Case SizeGrip.Top
                        pipelineRect = New Rectangle(selectRect.X + Config.sizeGripWidth \ 2, selectRect.Y - 1, selectRect.Width - Config.sizeGripWidth, 2)
                        Exit Select
                    Case SizeGrip.Bottom
                        pipelineRect = New Rectangle(selectRect.X + Config.sizeGripWidth \ 2, selectRect.Y + selectRect.Height - 1, selectRect.Width - Config.sizeGripWidth, 2)
                        Exit Select
                    Case SizeGrip.Left
                        pipelineRect = New Rectangle(selectRect.X - 1, selectRect.Y + Config.sizeGripWidth \ 2, 2, selectRect.Height - Config.sizeGripWidth)
                        Exit Select
                    Case SizeGrip.Right
                        pipelineRect = New Rectangle(selectRect.X + selectRect.Width - 1, selectRect.Y + Config.sizeGripWidth \ 2, 2, selectRect.Height - Config.sizeGripWidth)
                        Exit Select
                    Case Else
                        Exit Select
                End Select

                If gripRect.Contains(mousePoint) OrElse pipelineRect.Contains(mousePoint) Then
                    _sizeGrip = grip
                    Exit For
                End If
            Next

            ' Inside the selection but off every grip means moving the whole region. Outside
            ' everything leaves None, which OnMouseDown ignores.
            If _sizeGrip = SizeGrip.None Then
                If SelectedImageRect.Contains(mousePoint) Then
                    _sizeGrip = SizeGrip.All
                End If
            End If

            ' The cursor shape matches the grip: diagonal arrows for corners, vertical or
            ' horizontal arrows for edges, and a four-way arrow for moving.
            Select Case _sizeGrip
                Case SizeGrip.TopLeft, SizeGrip.BottomRight
                    Me.Cursor = Cursors.SizeNWSE
                    Exit Select
                Case SizeGrip.TopRight, SizeGrip.BottomLeft
                    Me.Cursor = Cursors.SizeNESW
                    Exit Select
                Case SizeGrip.Top, SizeGrip.Bottom
                    Me.Cursor = Cursors.SizeNS
                    Exit Select
                Case SizeGrip.Left, SizeGrip.Right
                    Me.Cursor = Cursors.SizeWE
                    Exit Select
                Case SizeGrip.All
                    Me.Cursor = Cursors.SizeAll
                    Exit Select
                Case Else
                    Me.Cursor = Config.CursorNormal
                    Exit Select
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub ChangeSelectImageRect(ByVal mousePoint As Point)
        Try
            Dim newBounds As Rectangle = _selectedImageBounds
            Dim leftEdge As Integer = newBounds.Left
            Dim topEdge As Integer = newBounds.Top
            Dim rightEdge As Integer = newBounds.Right
            Dim bottomEdge As Integer = newBounds.Bottom

            Dim isAll As Boolean = False
            ' Works on the raw bounds. A move offsets by the change since the last mouse position,
            ' and a grip replaces only the edges it owns with the mouse coordinate. Example:
            ' bounds (100,100,200,150) dragged by TopLeft to (120,90) give left 120, top 90, right
            ' 300 and bottom 250, which is (120,90,180,160).
            Select Case _sizeGrip
                Case SizeGrip.All
                    newBounds.Offset(mousePoint.X - _mouseDownPoint.X, mousePoint.Y - _mouseDownPoint.Y)
                    isAll = True
                    Exit Select
                Case SizeGrip.TopLeft
                    leftEdge = mousePoint.X
                    topEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.TopRight
                    rightEdge = mousePoint.X
                    topEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.BottomLeft
                    leftEdge = mousePoint.X
                    bottomEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.BottomRight
                    rightEdge = mousePoint.X
                    bottomEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.Top
                    topEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.Bottom
                    bottomEdge = mousePoint.Y
                    Exit Select
                Case SizeGrip.Left
                    leftEdge = mousePoint.X
                    Exit Select
                Case SizeGrip.Right
                    rightEdge = mousePoint.X
                    Exit Select
                Case Else
                    Exit Select
            End Select
            If (Not isAll) Then
                newBounds.X = leftEdge
                newBounds.Y = topEdge
                newBounds.Width = rightEdge - leftEdge
                newBounds.Height = bottomEdge - topEdge
            End If
            ' The anchor advances on every move, which makes the All offset incremental.
            _mouseDownPoint = mousePoint
            _selectedImageBounds = newBounds
            SelectedImageRect = ImageBoundsToRect(newBounds)

            '处理相等情况下不能拖动区域
            Dim tmpX As Integer = SelectedImageRect.Left
            Dim tmpY As Integer = SelectedImageRect.Top
            Dim tmpWidth As Integer = SelectedImageRect.Width
            Dim tmpHeight As Integer = SelectedImageRect.Height
            ' The normalized rectangle is pushed back inside the screen without changing its size.
            ' Example on a 1920-wide screen: X 1800 with width 200 reaches 2000, so X becomes
            ' 1720; X -10 becomes 0. Only SelectedImageRect is clamped here.
            If tmpX <= 0 Then tmpX = 0
            If tmpY <= 0 Then tmpY = 0
            If tmpX + tmpWidth >= Config.screenWidth Then tmpX = Config.screenWidth - tmpWidth
            If tmpY + tmpHeight >= Config.screenHeight Then tmpY = Config.screenHeight - tmpHeight
            SelectedImageRect = New Rectangle(tmpX, tmpY, tmpWidth, tmpHeight)
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Function ImageBoundsToRect(ByVal imageBounds As Rectangle) As Rectangle
        Try
            Dim rect As Rectangle = imageBounds
            Dim x As Integer = 0
            Dim y As Integer = 0
            ' Uses the smaller of each pair of opposite edges as the origin and the absolute size
            ' with a floor of 1. A drag in any direction, or a zero-size drag, therefore yields a
            ' usable rectangle.
            x = Math.Min(rect.X, rect.Right)
            y = Math.Min(rect.Y, rect.Bottom)
            rect.X = x
            rect.Y = y
            rect.Width = Math.Max(1, Math.Abs(rect.Width))
            rect.Height = Math.Max(1, Math.Abs(rect.Height))
            ' A size one pixel short of the screen is snapped to the full screen size; for
            ' example, 1919 on a 1920-wide screen becomes 1920.
            If rect.Width = Config.screenWidth - 1 Then
                rect.Width = Config.screenWidth
            End If
            If rect.Height = Config.screenHeight - 1 Then
                rect.Height = Config.screenHeight
            End If
            Return rect
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Function

#End Region

#Region "重置，显示/隐藏控制栏"

    Private Sub ResetSelectImage()
        Try
            Me.SelectedImage = False
            _selectedImageBounds = Rectangle.Empty
            Me.SelectedImageRect = Rectangle.Empty
            _sizeGrip = SizeGrip.None
            Me.Cursor = Config.CursorNormal
            Me.HideControlBar()
            ' Disabling hands control back to the hook, so window highlighting resumes until the
            ' next button press.
            Me.Enabled = False
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
        ' Kept outside the Try so the form repaints even if a reset step throws. It is needed
        ' because clearing SelectedImageRect does not invalidate.
        Me.Invalidate()
    End Sub

    Private Sub ShowControlBar()
        Try

            Dim hasdChangeSize As Boolean = False
            Dim selecteRect2 As Rectangle = Me.SelectedImageRect
            ' Enforces the recording limits before showing the bar: at least
            ' Config.minVideoRecordSize, and an even width and height. Example: 641x361 becomes
            ' 640x360 when the minimum is smaller.
            If selecteRect2.Width < Config.minVideoRecordSize.Width Then
                selecteRect2.Width = Config.minVideoRecordSize.Width
                hasdChangeSize = True
            End If
            If selecteRect2.Height < Config.minVideoRecordSize.Height Then
                selecteRect2.Height = Config.minVideoRecordSize.Height
                hasdChangeSize = True
            End If

            If selecteRect2.Width Mod 2 <> 0 Then
                hasdChangeSize = True
                selecteRect2.Width -= 1
            End If
            If selecteRect2.Height Mod 2 <> 0 Then
                hasdChangeSize = True
                selecteRect2.Height -= 1
            End If

            Dim screenRect As Rectangle = Screen.GetBounds(Me)
            ' The bar is right-aligned to the selection, offset by half a grip. It goes below the
            ' selection if it fits on the screen, otherwise above it, otherwise inside the
            ' selection along its bottom edge.
            Dim x As Integer = CInt(selecteRect2.Right - Me.pButtons.Width - Config.sizeGripWidth / 2)
            Dim y As Integer = 0
            Dim toolsDock As DrawToolsDockStyle = DrawToolsDockStyle.None
            If selecteRect2.Bottom + Me.pButtons.Height + Config.sizeGripWidth / 2 <= screenRect.Bottom Then
                y = CInt(selecteRect2.Bottom + Config.sizeGripWidth / 2)
                toolsDock = DrawToolsDockStyle.Bottom
            ElseIf selecteRect2.Y - Me.pButtons.Height - Config.sizeGripWidth / 2 >= screenRect.Top Then
                y = CInt(selecteRect2.Y - Me.pButtons.Height - Config.sizeGripWidth / 2)
                toolsDock = DrawToolsDockStyle.Top
            Else
                y = CInt(selecteRect2.Bottom - Me.pButtons.Height - Config.sizeGripWidth / 2)
                toolsDock = DrawToolsDockStyle.BottomUp
            End If

            Me.pButtons.Location = New Point(x, y)
            Me.pButtons.Visible = True

            ' An adjusted size is applied through MoveSelectedRegionTo, which keeps the region on
            ' screen and calls back into this method to place the bar for the new rectangle.
            If hasdChangeSize Then
                Me.MoveSelectedRegionTo(selecteRect2.Size)
            End If

            ' Writing the numeric boxes would raise nudWidth_ValueChanged, so the flag suppresses
            ' that feedback. The combo is then switched to the matching preset or to Custom.
            _canFireValueChanged = False
            nudWidth.Value = selecteRect2.Width
            nudHeight.Value = selecteRect2.Height
            ChangeComboxRegionDisplay(selecteRect2.Size)
            _canFireValueChanged = True
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub HideControlBar()
        Me.pButtons.Visible = False
    End Sub

#End Region

#Region "图片、文件/文件夹操作"

    Protected Overridable Sub DrawMagnifyImageInfo(ByVal g As Graphics)
        If _sizeGrip = SizeGrip.All Then
            Return
        End If

        ' The target region is the hovered window, replaced by the selection once there is one.
        ' Nothing is drawn while moving the whole region or when no region exists.
        Dim selectRect As Rectangle = _selectedWindowRect
        If SelectedImage Then
            selectRect = _selectedImageRect
        End If
        If Not SelectedImageRect.IsEmpty Then
            If SelectedImageRect.Width > 0 AndAlso SelectedImageRect.Height > 0 Then
                selectRect = SelectedImageRect
            End If
        End If
        If selectRect.IsEmpty Then
            Return
        End If
        g.Clip = New Region(My.Computer.Screen.Bounds)

        Try

            ' The magnifier appears only while the cursor is within the region grown by half a
            ' grip on each side, so it stays visible when the cursor is on a grip.
            Dim testRect As New Rectangle(selectRect.X - Config.sizeGripWidth \ 2, selectRect.Y - Config.sizeGripWidth \ 2, selectRect.Width + Config.sizeGripWidth, selectRect.Height + Config.sizeGripWidth)
            If Not testRect.Contains(_mousePointCurrent) Then
                Return
            End If

            ' The box starts 20 pixels right of and below the cursor. It flips left or up when it
            ' would cross the right or bottom screen edge, and flips back if that would push it
            ' past the left or top. Its width is the magnified sample width plus 1; its height
            ' adds two text lines and 6 pixels.
            Dim imageMagnifyX As Integer = _mousePointCurrent.X + 20
            Dim imageMagnifyY As Integer = _mousePointCurrent.Y + 20
            Dim imageMagnifyWidth As Integer = Config.MagnifySize.Width * Config.MagnifyTimes + 1
            Dim imageMagnifyHeight As Integer = Config.MagnifySize.Width * Config.MagnifyTimes + Me.Font.Height * 2 + 6
            If (Not selectRect.IsEmpty) Then
                If imageMagnifyX + imageMagnifyWidth >= Config.screenWidth Then
                    imageMagnifyX = _mousePointCurrent.X - imageMagnifyWidth - 20
                End If
                If imageMagnifyY + imageMagnifyHeight >= Config.screenHeight Then
                    imageMagnifyY = _mousePointCurrent.Y - imageMagnifyHeight - 20
                End If
                If imageMagnifyX <= 0 Then
                    imageMagnifyX = _mousePointCurrent.X + 20
                End If
                If imageMagnifyY < 0 Then
                    imageMagnifyY = _mousePointCurrent.Y + 20
                End If
            End If
            If _mousePointCurrent.X = Config.screenWidth Then
                Dim mouseX As String = _mousePointCurrent.X
            End If
            '绘制放大图片
            Dim magnifyPen As New Pen(Color.Black, 1)
            '放大背景色
            Dim magnifyBrush As New SolidBrush(Color.Black)
            Dim rect1 As New Rectangle(imageMagnifyX, imageMagnifyY, imageMagnifyWidth, imageMagnifyHeight)
            g.DrawRectangle(magnifyPen, rect1)
            g.FillRectangle(magnifyBrush, rect1)

            '绘制放大的图片
            Using baseMagnifyImage As New Bitmap(Config.MagnifySize.Width, Config.MagnifySize.Height, Imaging.PixelFormat.Format32bppArgb)
                Using gImg As Graphics = Graphics.FromImage(baseMagnifyImage)
                    gImg.SetClip(New Rectangle(0, 0, Config.MagnifySize.Width, Config.MagnifySize.Height))
                    ' Drawing the screenshot at negative offsets puts the pixel under the cursor
                    ' at the centre of the small bitmap. Example with a 30-pixel sample width and
                    ' cursor X at 500: x is -485, so screen columns 485 to 514 are captured.
                    Dim x As Integer = -(_mousePointCurrent.X - Config.MagnifySize.Width \ 2)
                    Dim y As Integer = -(_mousePointCurrent.Y - Config.MagnifySize.Height \ 2)
                    gImg.DrawImage(_baseImage, x, y)
                End Using
                ' Tools.MagnifyImage scales the sample by Config.MagnifyTimes, and the result is
                ' drawn 1 pixel inside the box border.
                Using magnifyImage As Bitmap = Tools.MagnifyImage(baseMagnifyImage, Config.MagnifyTimes)
                    g.DrawImage(magnifyImage, imageMagnifyX + 1, imageMagnifyY + 1)
                End Using
            End Using

            '绘制放大目标
            magnifyPen.Width = Config.MagnifyTimes - 4
            magnifyPen.Color = Config.borderColorRegion
            Dim rectTarget As New Rectangle(imageMagnifyX + 1, imageMagnifyY + 1, imageMagnifyWidth - 2, Config.MagnifySize.Width * Config.MagnifyTimes - 2)
            ' Crosshair centre. For an even sample size, the centre shifts by half of
            ' MagnifyTimes.
            Dim targetCenterH As Integer = CInt(imageMagnifyX + (imageMagnifyWidth + (If(Config.MagnifySize.Width Mod 2 = 0, Config.MagnifyTimes, 0))) / 2)
            Dim targetCenterV As Integer = CInt(imageMagnifyY + 2 + (rectTarget.Height + (If(Config.MagnifySize.Height Mod 2 = 0, Config.MagnifyTimes, 0))) / 2)
            g.DrawLine(magnifyPen, targetCenterH, imageMagnifyY, targetCenterH, rectTarget.Bottom - 2)
            g.DrawLine(magnifyPen, imageMagnifyX, targetCenterV, imageMagnifyX + imageMagnifyWidth, targetCenterV)

            '绘制放大区域坐标和RGB值
            magnifyBrush.Color = Color.White
            Dim x_1 As Integer = _mousePointCurrent.X
            Dim y_1 As Integer = _mousePointCurrent.Y
            ' GetPixel needs an index inside the bitmap, so a cursor at the screen's right or
            ' bottom edge is read from the last column or row.
            If x_1 >= Config.screenWidth Then
                x_1 = Config.screenWidth - 1
            End If
            If y_1 >= Config.screenHeight Then
                y_1 = Config.screenHeight - 1
            End If
            Dim clr As Color = CType(_baseImage, Bitmap).GetPixel(x_1, y_1)
            ' Readout under the magnified image: the target region's size and the RGB of the
            ' screenshot pixel under the cursor.
            Dim sizeInfo As String = String.Format("Size: ({0} x {1})", selectRect.Width, selectRect.Height)
            Dim colorInfo As String = String.Format("RGB: ({0},{1},{2})", clr.R, clr.G, clr.B)
            g.DrawString(sizeInfo, Me.Font, magnifyBrush, imageMagnifyX + 2, rectTarget.Bottom + 4)
            g.DrawString(colorInfo, Me.Font, magnifyBrush, imageMagnifyX + 2, rectTarget.Bottom + 4 + Me.Font.Height)
            magnifyPen.Width = 1
            magnifyPen.Color = Color.White
            g.DrawRectangle(magnifyPen, rectTarget)
            Dim rectFill As New Rectangle(imageMagnifyX + 1, rectTarget.Bottom, rectTarget.Width, rect1.Height - rectTarget.Height - 2)
            g.DrawRectangle(magnifyPen, rectFill)
            magnifyPen.Dispose()
            magnifyBrush.Dispose()
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a size, and optionally a position, and makes it the fixed selection; an empty size
    ''' or one larger than the screen is ignored. An omitted point arrives as (0,0), which IsEmpty
    ''' treats as no point, so the current top-left is kept. The point is then pulled back so the
    ''' region ends at the screen edge. Example on 1920x1080: (1500,800) with 640x360 becomes
    ''' (1280,720).
    ''' </summary>
    Public Sub MoveSelectedRegionTo(ByVal toSize As Size, Optional ByVal toPoint As Point = Nothing)
        Try
            If Not toSize.IsEmpty AndAlso toSize.Width <= Config.screenWidth AndAlso toSize.Height <= Config.screenHeight Then
                If toPoint.IsEmpty Then
                    toPoint = New Point(SelectedImageRect.X, SelectedImageRect.Y)
                End If
                If toPoint.X + toSize.Width > Config.screenWidth Then
                    toPoint.X = Config.screenWidth - toSize.Width
                End If
                If toPoint.Y + toSize.Height > Config.screenHeight Then
                    toPoint.Y = Config.screenHeight - toSize.Height
                End If
                SelectedImageRect = New Rectangle(toPoint.X, toPoint.Y, toSize.Width, toSize.Height)
                ' The raw bounds follow the new rectangle, and ShowControlBar re-places the bar
                ' and syncs the numeric boxes and the combo.
                _selectedImageBounds = SelectedImageRect
                Me.SelectedImage = True
                Me.ShowControlBar()
                Me.Invalidate()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Selects the combo item whose size from Tools.getRegionSize equals the given size and returns
    ''' True. Otherwise it selects the item whose text is exactly "Custom", or Nothing if there is
    ''' none, and returns False; an empty size never matches. Changing the selection raises
    ''' cmbResolution_SelectedIndexChanged, which applies the chosen item's size to the region.
    ''' </summary>
    Public Function ChangeComboxRegionDisplay(ByVal size As Size) As Boolean
        Try
            Dim sizeWidth As Integer = size.Width
            Dim sizeHeight As Integer = size.Height
            Dim hasFind As Boolean = False
            Dim sizeItem As Object = Nothing
            Dim hasCustom As Object = Nothing
            For Each _item In cmbResolution.Items
                Dim item As String = _item.ToString
                If item = "Custom" Then
                    hasCustom = _item
                Else
                    Dim curritemsize As Size = Tools.getRegionSize(item)
                    If size.IsEmpty Then
                    ElseIf sizeWidth = curritemsize.Width AndAlso sizeHeight = curritemsize.Height Then
                        sizeItem = _item
                        hasFind = True
                        Exit For
                    End If
                End If
            Next
            If Not hasFind Then
                cmbResolution.SelectedItem = hasCustom
            Else
                cmbResolution.SelectedItem = sizeItem
            End If

            Return hasFind
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
            Return False
        End Try
    End Function

#End Region

#Region "事件"

#Region "按钮加宽和高度下拉框"

    Private Sub cmbResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResolution.SelectedIndexChanged
        Try
            ' Skipped during Init, when SelectedIndex = 0 fires before any region exists.
            If _isInit Then
                Return
            End If
            Dim selectSizes As String = cmbResolution.Text.Trim
            ' The size is read from the combo text. A size that comes back empty or larger than
            ' the screen leaves the region unchanged.
            Dim regionSize As Size = Tools.getRegionSize(cmbResolution.Text)
            If Not regionSize.IsEmpty AndAlso regionSize.Width <= Config.screenWidth AndAlso regionSize.Height <= Config.screenHeight Then
                MoveSelectedRegionTo(regionSize)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the plain arrow over the control bar, because the form cursor otherwise shows the
    ''' selection or grip shapes.
    ''' </summary>
    Private Sub pButtons_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pBackground.MouseEnter, pButtons.MouseEnter
        Try
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    ''' <summary>
    ''' Last size applied from the numeric boxes, compared with the new values to find the direction
    ''' of change. It is updated only when the new size is not a preset.
    ''' </summary>
    Dim previousWidthValue As Integer = 0
    Dim previousHightValue As Integer = 0

    Private Sub nudWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudWidth.ValueChanged, nudHeight.ValueChanged
        Try
            If _isInit OrElse (Not _canFireValueChanged) Then
                Return
            End If
            Dim tmpWidth As Integer = Convert.ToInt32(Me.nudWidth.Value)
            Dim tmpHight As Integer = Convert.ToInt32(Me.nudHeight.Value)
            ' The direction defaults to Up when neither value moved. The height checks run last,
            ' so when both values change the height's direction wins.
            Dim currentDirection As numericUpDownDirection = numericUpDownDirection.Up
            If tmpWidth > previousWidthValue Then currentDirection = numericUpDownDirection.Right
            If tmpWidth < previousWidthValue Then currentDirection = numericUpDownDirection.Left
            If tmpHight > previousHightValue Then currentDirection = numericUpDownDirection.Up
            If tmpHight < previousHightValue Then currentDirection = numericUpDownDirection.Down

            ' Odd sizes are rounded away from the previous value, keeping recording sizes even.
            ' Stepping the width from 640 to 641 gives 642; stepping it down to 639 gives 638.
            Select Case currentDirection
                Case numericUpDownDirection.Up, numericUpDownDirection.Right
                    If tmpWidth Mod 2 <> 0 Then
                        tmpWidth += 1
                    End If
                    If tmpHight Mod 2 <> 0 Then
                        tmpHight += 1
                    End If
                    Exit Select
                Case numericUpDownDirection.Down, numericUpDownDirection.Left
                    If tmpWidth Mod 2 <> 0 Then
                        tmpWidth -= 1
                    End If
                    If tmpHight Mod 2 <> 0 Then
                        tmpHight -= 1
                    End If
                    Exit Select
            End Select
            ' A preset match is handled by the combo's change event. Otherwise the size is applied
            ' directly, the baselines advance, and the real cursor is nudged 2 pixels in the
            ' direction of change.
            If ChangeComboxRegionDisplay(New Size(tmpWidth, tmpHight)) = False Then
                MoveSelectedRegionTo(New Size(tmpWidth, tmpHight))
                Dim p2 As System.Drawing.Point = MousePosition
                previousWidthValue = tmpWidth
                previousHightValue = tmpHight
                Select Case currentDirection
                    Case numericUpDownDirection.Up
                        Win32.SetCursorPos(p2.X, p2.Y + 2)
                    Case numericUpDownDirection.Down
                        Win32.SetCursorPos(p2.X, p2.Y - 2)
                    Case numericUpDownDirection.Left
                        Win32.SetCursorPos(p2.X - 2, p2.Y)
                    Case numericUpDownDirection.Right
                        Win32.SetCursorPos(p2.X + 2, p2.Y)
                End Select

            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Accepts without calling DrawLastImage, the same outcome as Enter when a region is
            ' fixed.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub selectScreenRegion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo_svr
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub m_MHook_MHookEvent(ByVal sender As System.Object, ByVal e As MHookEventArgs)
        Try
            ' A press anywhere re-enables the form, so its own mouse overrides handle the drag or
            ' click that follows.
            If e.MButton = ButtonStatus.LeftDown OrElse e.MButton = ButtonStatus.RightDown Then
                Me.Enabled = True
            ElseIf e.MButton = ButtonStatus.RightUp Then
                If _selectedImage = True Then
                    Me.ResetSelectImage()
                    Me.Enabled = False

                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Return
                End If
            ElseIf e.MButton = ButtonStatus.None Then
                ' Plain moves update the cursor point used by the magnifier, clamped to the range
                ' from 0 to the screen size inclusive.
                Dim mousePoint As Point = New Point(e.X, e.Y)
                If mousePoint.X > Config.screenWidth Then
                    mousePoint.X = Config.screenWidth
                End If
                If mousePoint.X < 0 Then
                    mousePoint.X = 0
                End If
                If mousePoint.Y > Config.screenHeight Then
                    mousePoint.Y = Config.screenHeight
                End If
                If mousePoint.Y < 0 Then
                    mousePoint.Y = 0
                End If
                _mousePointCurrent = mousePoint
            End If
            '绘制window边框
            If Not Me.Enabled Then
                FoundAndDrawWindowRect()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

    Private Sub FoundAndDrawWindowRect()
        Try
            '绘制基于point下控件的粗体窗体边框也即window边框
            Dim mousePos As New Win32.LPPOINT
            mousePos.X = MousePosition.X
            mousePos.Y = MousePosition.Y
            '获得Point下第一层孩子,父窗体
            Dim hTempWnd As IntPtr = Win32.ChildWindowFromPointEx(Win32.GetDesktopWindow, mousePos, Win32.ChildWindowFromPointExFlags.CWP_SKIPINVISIBLE Or _
                Win32.ChildWindowFromPointExFlags.CWP_SKIPTRANSPARENT Or Win32.ChildWindowFromPointExFlags.CWP_SKIPDISABLED)

            ' Starting from the top-level window under the cursor, the loop goes down one child
            ' level at a time, converting the point to each window's client coordinates.
            ' ChildWindowFromPointEx returns the parent itself when no child contains the point,
            ' so a result equal to hTempWnd, or zero, marks the deepest window.
            If hTempWnd <> IntPtr.Zero Then
                Dim hChildWnd As IntPtr = hTempWnd
                While True
                    '屏幕坐标转工作区客户区坐标
                    Win32.ScreenToClient(hChildWnd, mousePos)
                    '获得父窗体下的子窗体
                    hChildWnd = Win32.ChildWindowFromPointEx(hChildWnd, mousePos, Win32.ChildWindowFromPointExFlags.CWP_SKIPINVISIBLE)
                    If hChildWnd = IntPtr.Zero OrElse hChildWnd = hTempWnd Then
                        Exit While
                    End If
                    hTempWnd = hChildWnd
                    ' The point is restored to screen coordinates because the conversion above
                    ' changed it.
                    mousePos.X = MousePosition.X
                    mousePos.Y = MousePosition.Y
                End While

                ' GetWindowRect gives screen coordinates. The result is intersected with the
                ' form's display rectangle so the highlight never extends past the form.
                Dim rect As Win32.LPRECT = New Win32.LPRECT()
                Win32.GetWindowRect(hTempWnd, rect)
                Dim tempRectangle As Rectangle = New Rectangle()
                '考虑多显示器
                If rect.Top < 0 Then
                    tempRectangle = New Rectangle(rect.Left, rect.Top, rect.Right - rect.Left, rect.Bottom)
                Else
                    tempRectangle = New Rectangle(rect.Left, rect.Top, rect.Right - rect.Left, rect.Bottom - rect.Top)
                End If
                '取客户区和视图区域的交集，将客户区限定在视图范围内
                tempRectangle.Intersect(Me.DisplayRectangle)
                ' Stored for painting and for OnMouseUp, which adopts it when the user clicks
                ' without dragging.
                _selectedWindowRect = tempRectangle
                Me.Invalidate()
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            Tools.log(ex.ToString, catherException:=True)
        End Try
    End Sub

#End Region

#Region "成员属性"

#Region "SelectWindow"

    ''' <summary>
    ''' Rectangle of the hovered window; it has zero size until the hook first finds a window.
    ''' OnPaint draws it only while both dimensions are positive.
    ''' </summary>
    Private _selectedWindowRect As Rectangle
    Private _selectedWindow As Boolean = False

#End Region

#End Region

    ''' <summary>
    ''' Attached to Shown in Init. Disabling the form here starts the hook-driven
    ''' window-highlighting phase.
    ''' </summary>
    Private Sub DisableOnShown()
        Me.Enabled = False

    End Sub
End Class
End Namespace
