' Stand-in for the maker's slider control library (MelvotorTrackbar.dll, a build of the
' "ColorSlider" control). ColorSlider is a horizontal slider: a bar with the elapsed part (from the
' left end to the thumb) in its own colours and a rounded thumb that the user drags with the left
' mouse button. A press anywhere on the bar moves the thumb there at once; the value follows the
' mouse until the button is let go. The arrow keys move it by SmallChange, Page Up/Down and the
' mouse wheel by LargeChange, Home/End to the ends.
' Value is kept within Minimum .. Maximum (the original threw when it was set outside). Value is
' already at the released position when the inherited MouseUp event is raised.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace MelvotorTrackbar
    Public Class ColorSlider
        Inherits Control

        ' The outline of the bar; the designer makes the bar's own colours transparent, so the
        ' outline is what shows the track.
        Private Shared ReadOnly BarPen As Color = Color.FromArgb(160, 160, 160)
        Private Shared ReadOnly ThumbPen As Color = Color.FromArgb(140, 140, 140)

        Private _minimum As Integer = 0
        Private _maximum As Integer = 100
        Private _value As Integer = 0
        Private _smallChange As UInteger = 1UI
        Private _largeChange As UInteger = 5UI
        Private _thumbSize As Integer = 15
        Private _thumbRoundRectSize As New Size(8, 8)
        Private _borderRoundRectSize As New Size(8, 8)
        Private _drawFocusRectangle As Boolean = True
        Private _drawSemitransparentThumb As Boolean = True
        Private _mouseEffects As Boolean = True
        Private _thumbOuterColor As Color = Color.White
        Private _thumbInnerColor As Color = Color.Gainsboro
        Private _barOuterColor As Color = Color.SkyBlue
        Private _barInnerColor As Color = Color.DarkSlateBlue
        Private _elapsedOuterColor As Color = Color.DarkGreen
        Private _elapsedInnerColor As Color = Color.Chartreuse

        Private _dragging As Boolean
        Private _mouseInside As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor Or
                     ControlStyles.UserMouse, True)
            Size = New Size(200, 30)
        End Sub

#Region "Range and value"
        Public Property Minimum As Integer
            Get
                Return _minimum
            End Get
            Set(ByVal value As Integer)
                ' In this stub, setting Minimum above Maximum raises Maximum to match and then
                ' clamps Value. ColorSlider instead throws ArgumentOutOfRangeException when the
                ' new minimum is not below the maximum.
                _minimum = value
                If _maximum < _minimum Then _maximum = _minimum
                SetValue(_value)
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(ByVal value As Integer)
                ' In this stub, setting Maximum below Minimum lowers Minimum to match and then
                ' clamps Value. ColorSlider instead throws ArgumentOutOfRangeException when the
                ' new maximum is not above the minimum.
                _maximum = value
                If _minimum > _maximum Then _minimum = _maximum
                SetValue(_value)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The thumb position, kept within Minimum .. Maximum.
        ''' </summary>
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                SetValue(value)
            End Set
        End Property

        Public Property SmallChange As UInteger
            Get
                Return _smallChange
            End Get
            Set(ByVal value As UInteger)
                _smallChange = value
            End Set
        End Property

        Public Property LargeChange As UInteger
            Get
                Return _largeChange
            End Get
            Set(ByVal value As UInteger)
                _largeChange = value
            End Set
        End Property

        Private Sub SetValue(ByVal v As Integer)
            ' In this stub, a value outside Minimum .. Maximum is clamped silently and no
            ' ValueChanged or Scroll event is raised. ColorSlider throws
            ' ArgumentOutOfRangeException for an out-of-range Value and raises those events when
            ' the value changes.
            v = Math.Max(_minimum, Math.Min(_maximum, v))
            If v <> _value Then
                _value = v
                Redraw()
            End If
        End Sub

        ' The player sets Value from its own position reports, which may come from another thread,
        ' so the repaint is handed to the control's thread.
        Private Sub Redraw()
            If IsDisposed Then Return
            Try
                If InvokeRequired Then
                    BeginInvoke(New MethodInvoker(AddressOf Invalidate))
                Else
                    Invalidate()
                End If
            Catch ex As InvalidOperationException
                ' The handle went away between the check and the call.
            End Try
        End Sub
#End Region

#Region "Look"
        ''' <summary>
        ''' Width of the thumb in pixels.
        ''' </summary>
        Public Property ThumbSize As Integer
            Get
                Return _thumbSize
            End Get
            Set(ByVal value As Integer)
                ' In this stub, a size below 1 becomes 1 and there is no upper limit. ColorSlider
                ' throws ArgumentOutOfRangeException unless the size is greater than zero and
                ' smaller than the control's width.
                _thumbSize = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Corner rounding of the thumb.
        ''' </summary>
        Public Property ThumbRoundRectSize As Size
            Get
                Return _thumbRoundRectSize
            End Get
            Set(ByVal value As Size)
                _thumbRoundRectSize = New Size(Math.Max(1, value.Width), Math.Max(1, value.Height))
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Corner rounding of the bar.
        ''' </summary>
        Public Property BorderRoundRectSize As Size
            Get
                Return _borderRoundRectSize
            End Get
            Set(ByVal value As Size)
                _borderRoundRectSize = New Size(Math.Max(1, value.Width), Math.Max(1, value.Height))
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Draws a dotted rectangle round the control while it has the focus.
        ''' </summary>
        Public Property DrawFocusRectangle As Boolean
            Get
                Return _drawFocusRectangle
            End Get
            Set(ByVal value As Boolean)
                _drawFocusRectangle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Draws the thumb half see-through.
        ''' </summary>
        Public Property DrawSemitransparentThumb As Boolean
            Get
                Return _drawSemitransparentThumb
            End Get
            Set(ByVal value As Boolean)
                _drawSemitransparentThumb = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Lightens the control while the mouse is over it.
        ''' </summary>
        Public Property MouseEffects As Boolean
            Get
                Return _mouseEffects
            End Get
            Set(ByVal value As Boolean)
                _mouseEffects = value
                Invalidate()
            End Set
        End Property

        Public Property ThumbOuterColor As Color
            Get
                Return _thumbOuterColor
            End Get
            Set(ByVal value As Color)
                _thumbOuterColor = value
                Invalidate()
            End Set
        End Property

        Public Property ThumbInnerColor As Color
            Get
                Return _thumbInnerColor
            End Get
            Set(ByVal value As Color)
                _thumbInnerColor = value
                Invalidate()
            End Set
        End Property

        Public Property BarOuterColor As Color
            Get
                Return _barOuterColor
            End Get
            Set(ByVal value As Color)
                _barOuterColor = value
                Invalidate()
            End Set
        End Property

        Public Property BarInnerColor As Color
            Get
                Return _barInnerColor
            End Get
            Set(ByVal value As Color)
                _barInnerColor = value
                Invalidate()
            End Set
        End Property

        Public Property ElapsedOuterColor As Color
            Get
                Return _elapsedOuterColor
            End Get
            Set(ByVal value As Color)
                _elapsedOuterColor = value
                Invalidate()
            End Set
        End Property

        Public Property ElapsedInnerColor As Color
            Get
                Return _elapsedInnerColor
            End Get
            Set(ByVal value As Color)
                _elapsedInnerColor = value
                Invalidate()
            End Set
        End Property
#End Region

#Region "Geometry"
        ' The thumb centre runs from half a thumb from the left edge to half a thumb from the right.
        Private ReadOnly Property TrackLeft As Integer
            Get
                Return _thumbSize \ 2
            End Get
        End Property

        Private ReadOnly Property TrackWidth As Integer
            Get
                Return Math.Max(1, ClientSize.Width - _thumbSize)
            End Get
        End Property

        Private Function ThumbCentre() As Integer
            If _maximum = _minimum Then Return TrackLeft
            Return TrackLeft + CInt(Math.Round(CDbl(_value - _minimum) * TrackWidth / (_maximum - _minimum)))
        End Function

        Private Function ValueAt(ByVal x As Integer) As Integer
            If _maximum = _minimum Then Return _minimum
            Dim fraction As Double = (x - TrackLeft) / CDbl(TrackWidth)
            fraction = Math.Max(0.0R, Math.Min(1.0R, fraction))
            Return _minimum + CInt(Math.Round(fraction * (_maximum - _minimum)))
        End Function
#End Region

#Region "Painting"
        Private Shared Function RoundRect(ByVal r As RectangleF, ByVal corner As Size) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim w As Single = Math.Min(corner.Width, r.Width / 2.0F)
            Dim h As Single = Math.Min(corner.Height, r.Height / 2.0F)
            If w < 1 OrElse h < 1 Then
                path.AddRectangle(r)
                Return path
            End If
            path.AddArc(r.X, r.Y, w * 2, h * 2, 180, 90)
            path.AddArc(r.Right - w * 2, r.Y, w * 2, h * 2, 270, 90)
            path.AddArc(r.Right - w * 2, r.Bottom - h * 2, w * 2, h * 2, 0, 90)
            path.AddArc(r.X, r.Bottom - h * 2, w * 2, h * 2, 90, 90)
            path.CloseFigure()
            Return path
        End Function

        ' Greys the colour when the control is disabled and lightens it while the mouse is over
        ' the control (MouseEffects).
        Private Function Shade(ByVal c As Color) As Color
            If c.A = 0 Then Return c
            If Not Enabled Then
                Dim grey As Integer = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)
                grey = (grey + 200) \ 2
                Return Color.FromArgb(c.A, grey, grey, grey)
            End If
            If _mouseEffects AndAlso (_mouseInside OrElse _dragging) Then
                Return ControlPaint.Light(c, 0.3F)
            End If
            Return c
        End Function

        Private Shared Sub FillGradient(ByVal g As Graphics, ByVal path As GraphicsPath, ByVal r As RectangleF, ByVal outer As Color, ByVal inner As Color)
            If outer.A = 0 AndAlso inner.A = 0 Then Return
            If r.Width < 1 OrElse r.Height < 1 Then Return
            ' Outer colour at the top and bottom edges, inner colour along the middle.
            Using brush As New LinearGradientBrush(New RectangleF(r.X, r.Y - 0.5F, r.Width, r.Height + 1), outer, inner, LinearGradientMode.Vertical)
                Dim blend As New ColorBlend(3)
                blend.Colors = New Color() {outer, inner, outer}
                blend.Positions = New Single() {0.0F, 0.5F, 1.0F}
                brush.InterpolationColors = blend
                g.FillPath(brush, path)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim client As Rectangle = ClientRectangle
            If client.Width < 2 OrElse client.Height < 2 Then Return

            ' The bar: a strip half the control's height, centred.
            Dim barHeight As Single = Math.Max(3.0F, client.Height / 2.0F - 1)
            Dim bar As New RectangleF(TrackLeft, (client.Height - barHeight) / 2.0F, TrackWidth, barHeight)
            Using barPath As GraphicsPath = RoundRect(bar, _borderRoundRectSize)
                FillGradient(g, barPath, bar, Shade(_barOuterColor), Shade(_barInnerColor))

                Dim centre As Integer = ThumbCentre()
                Dim elapsed As New RectangleF(bar.X, bar.Y, Math.Max(0, centre - bar.X), bar.Height)
                If elapsed.Width >= 1 Then
                    Dim clip As Region = g.Clip
                    g.SetClip(elapsed, CombineMode.Intersect)
                    FillGradient(g, barPath, bar, Shade(_elapsedOuterColor), Shade(_elapsedInnerColor))
                    g.Clip = clip
                End If

                Using pen As New Pen(Shade(BarPen))
                    g.DrawPath(pen, barPath)
                End Using

                ' The thumb: ThumbSize wide, the control's height less a pixel.
                Dim thumb As New RectangleF(centre - _thumbSize / 2.0F, 0.5F, _thumbSize - 1, client.Height - 2)
                Using thumbPath As GraphicsPath = RoundRect(thumb, _thumbRoundRectSize)
                    Dim outer As Color = Shade(_thumbOuterColor)
                    Dim inner As Color = Shade(_thumbInnerColor)
                    If _drawSemitransparentThumb Then
                        If outer.A > 0 Then outer = Color.FromArgb(outer.A \ 2 + 20, outer)
                        If inner.A > 0 Then inner = Color.FromArgb(inner.A \ 2 + 20, inner)
                    End If
                    FillGradient(g, thumbPath, thumb, outer, inner)
                    Using pen As New Pen(Shade(ThumbPen))
                        g.DrawPath(pen, thumbPath)
                    End Using
                End Using
            End Using

            If _drawFocusRectangle AndAlso Focused Then
                ControlPaint.DrawFocusRectangle(g, New Rectangle(0, 0, client.Width - 1, client.Height - 1))
            End If
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            _dragging = False
            Invalidate()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub
#End Region

#Region "Mouse and keys"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso Enabled Then
                If CanFocus Then Focus()
                _dragging = True
                Capture = True
                SetValue(ValueAt(e.X))
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If _dragging Then SetValue(ValueAt(e.X))
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            ' Value takes the released position before the MouseUp event goes out.
            If _dragging AndAlso e.Button = MouseButtons.Left Then
                SetValue(ValueAt(e.X))
                _dragging = False
                Capture = False
                Invalidate()
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            _mouseInside = True
            If _mouseEffects Then Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            _mouseInside = False
            If _mouseEffects Then Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseCaptureChanged(ByVal e As EventArgs)
            If _dragging AndAlso Not Capture Then
                _dragging = False
                Invalidate()
            End If
            MyBase.OnMouseCaptureChanged(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If Enabled Then
                Dim steps As Integer = e.Delta \ 120
                If steps = 0 Then steps = Math.Sign(e.Delta)
                SetValue(CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, _value + CLng(steps) * _largeChange))))
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Enabled Then
                Dim target As Long = _value
                Select Case e.KeyCode
                    Case Keys.Left, Keys.Down : target -= _smallChange
                    Case Keys.Right, Keys.Up : target += _smallChange
                    Case Keys.PageDown : target -= _largeChange
                    Case Keys.PageUp : target += _largeChange
                    Case Keys.Home : target = _minimum
                    Case Keys.End : target = _maximum
                End Select
                SetValue(CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, target))))
            End If
            MyBase.OnKeyDown(e)
        End Sub
#End Region
    End Class
End Namespace
