''' <summary>
''' A track bar with a selected range, used by the video editor to mark the part of a file to keep.
''' The two range handles are dragged with the mouse while EnableRange is set; the position mark
''' (Value) is dragged while canMove_Mark is set.
''' </summary>
Public Class ctl_trimbar
    Inherits UserControl

    ''' <summary>
    ''' Which part a left-button press grabbed. It is kept in _drag from OnMouseDown until
    ''' OnMouseUp, and OnMouseMove moves only that part.
    ''' </summary>
    Private Enum DragTarget
        None
        RangeMin
        RangeMax
        Mark
    End Enum

    ''' <summary>
    ''' Pixels left free at each end of the control so the handles and the mark fit inside it.
    ''' ValueToX maps _min to x = TrackMargin and _max to x = TrackMargin + TrackWidth.
    ''' </summary>
    Private Const TrackMargin As Integer = 7
    ''' <summary>
    ''' Width of a range handle, which is drawn outside its end of the range. OnMouseDown also uses
    ''' it as the hit tolerance.
    ''' </summary>
    Private Const HandleWidth As Integer = 7

    ''' <summary>
    ''' The setters and ClampAll keep these rules: _min &lt;= _max; _value, _rangeMin and _rangeMax
    ''' lie in [_min, _max]; and _rangeMin &lt;= _rangeMax. _minBetween is applied only while a
    ''' handle is dragged, not by the setters.
    ''' </summary>
    Private _min As Integer = 0
    Private _max As Integer = 100
    Private _value As Integer = 0
    Private _rangeMin As Integer = 0
    Private _rangeMax As Integer = 100
    Private _minBetween As Integer = 1
    Private _showRange As Boolean = True
    Private _enableRange As Boolean = True
    Private _colorRange As Color = Color.Blue
    Private _colorTrackbar As Color = Color.Blue
    Private _drag As DragTarget = DragTarget.None

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.Size = New Size(300, 32)
    End Sub

#Region "Properties"

    ''' <summary>
    ''' When false, a press away from the handles does nothing. Code can still set Value.
    ''' </summary>
    Public Property canMove_Mark As Boolean = False

    Public Property ColorRange As Color
        Get
            Return _colorRange
        End Get
        Set(ByVal value As Color)
            _colorRange = value
            Invalidate()
        End Set
    End Property

    Public Property ColorTrackbar As Color
        Get
            Return _colorTrackbar
        End Get
        Set(ByVal value As Color)
            _colorTrackbar = value
            Invalidate()
        End Set
    End Property

    Public Property EnableRange As Boolean
        Get
            Return _enableRange
        End Get
        Set(ByVal value As Boolean)
            _enableRange = value
            Invalidate()
        End Set
    End Property

    Public Property ShowRange As Boolean
        Get
            Return _showRange
        End Get
        Set(ByVal value As Boolean)
            _showRange = value
            Invalidate()
        End Set
    End Property

    Public Property Min As Integer
        Get
            Return _min
        End Get
        Set(ByVal value As Integer)
            _min = value
            ' Raising Min above Max pulls Max up with it. ClampAll then brings the value and the
            ' range back inside.
            If _max < _min Then _max = _min
            ClampAll()
        End Set
    End Property

    Public Property Max As Integer
        Get
            Return _max
        End Get
        Set(ByVal value As Integer)
            ' Max never drops below Min. For example, with Min = 10, setting Max = 5 leaves Max at
            ' 10.
            _max = Math.Max(value, _min)
            ClampAll()
        End Set
    End Property

    ''' <summary>
    ''' The least distance kept between SelectedRangeMin and SelectedRangeMax.
    ''' </summary>
    Public Property MinbetweenSelectedRangeMinAndMax As Integer
        Get
            Return _minBetween
        End Get
        Set(ByVal value As Integer)
            ' Negative values become 0. OnMouseMove is the only reader.
            _minBetween = Math.Max(0, value)
            Invalidate()
        End Set
    End Property

    Public Property SelectedRangeMin As Integer
        Get
            Return _rangeMin
        End Get
        Set(ByVal value As Integer)
            ' Setting the start past the end drags the end along. With a range of 20..40,
            ' SelectedRangeMin = 50 gives 50..50. MinbetweenSelectedRangeMinAndMax is not applied
            ' here.
            _rangeMin = Clamp(value, _min, _max)
            If _rangeMax < _rangeMin Then _rangeMax = _rangeMin
            Invalidate()
        End Set
    End Property

    Public Property SelectedRangeMax As Integer
        Get
            Return _rangeMax
        End Get
        Set(ByVal value As Integer)
            _rangeMax = Clamp(value, _min, _max)
            If _rangeMin > _rangeMax Then _rangeMin = _rangeMax
            Invalidate()
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(ByVal value As Integer)
            ' The value is clamped and the control repainted. No change event is raised.
            _value = Clamp(value, _min, _max)
            Invalidate()
        End Set
    End Property

#End Region

#Region "Geometry"

    Private Shared Function Clamp(ByVal v As Integer, ByVal lo As Integer, ByVal hi As Integer) As Integer
        If v < lo Then Return lo
        If v > hi Then Return hi
        Return v
    End Function

    ''' <summary>
    ''' Runs after Min or Max changes, so every stored position fits the new bounds.
    ''' </summary>
    Private Sub ClampAll()
        _value = Clamp(_value, _min, _max)
        _rangeMin = Clamp(_rangeMin, _min, _max)
        _rangeMax = Clamp(_rangeMax, _min, _max)
        If _rangeMin > _rangeMax Then _rangeMin = _rangeMax
        Invalidate()
    End Sub

    Private ReadOnly Property TrackWidth As Integer
        Get
            ' Kept at 1 or more so that XToValue never divides by zero when the control is
            ' narrower than twice the margin.
            Return Math.Max(1, Me.Width - 2 * TrackMargin)
        End Get
    End Property

    ''' <summary>
    ''' Linear map from value to pixel. With Width 314 (TrackWidth 300), Min 0 and Max 100, the
    ''' value 50 gives 7 + 150 = 157. When Min equals Max, everything sits at the left end.
    ''' </summary>
    Private Function ValueToX(ByVal v As Integer) As Integer
        If _max = _min Then Return TrackMargin
        Return TrackMargin + CInt(CDbl(v - _min) * TrackWidth / (_max - _min))
    End Function

    ''' <summary>
    ''' Inverse of ValueToX, clamped so that presses in the margins give Min or Max. With the same
    ''' sizes, x = 157 gives CInt(150 * 100 / 300) = 50, and x = 0 gives -2, which is clamped to 0.
    ''' </summary>
    Private Function XToValue(ByVal x As Integer) As Integer
        If _max = _min Then Return _min
        Return Clamp(_min + CInt(CDbl(x - TrackMargin) * (_max - _min) / TrackWidth), _min, _max)
    End Function

#End Region

#Region "Paint"

    ''' <summary>
    ''' Paints the grey track first, then the half-transparent range band, with handles only while
    ''' EnableRange is set. The mark's line and triangle go last, on top. Errors are logged and not
    ''' thrown out of the paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim midY As Integer = Me.Height \ 2
            Dim track As New Rectangle(TrackMargin, midY - 2, TrackWidth, 4)
            Using b As New SolidBrush(Color.FromArgb(200, 200, 200))
                g.FillRectangle(b, track)
            End Using

            If _showRange Then
                Dim x1 As Integer = ValueToX(_rangeMin), x2 As Integer = ValueToX(_rangeMax)
                Using b As New SolidBrush(Color.FromArgb(160, _colorRange))
                    ' At least 1 px wide, so an empty range (start equal to end) still shows.
                    g.FillRectangle(b, x1, midY - 3, Math.Max(1, x2 - x1), 6)
                End Using
                If _enableRange Then
                    DrawHandle(g, x1, midY, True)
                    DrawHandle(g, x2, midY, False)
                End If
            End If

            Dim xv As Integer = ValueToX(_value)
            Using p As New Pen(_colorTrackbar, 2)
                g.DrawLine(p, xv, 2, xv, Me.Height - 3)
            End Using
            Using b As New SolidBrush(_colorTrackbar)
                g.FillPolygon(b, New Point() {New Point(xv - 4, 1), New Point(xv + 4, 1), New Point(xv, 6)})
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The left handle extends left of x and the right one extends right, so the band between them
    ''' stays uncovered. The outer top corner at midY - 4 gives the handle a slanted top.
    ''' </summary>
    Private Sub DrawHandle(ByVal g As Graphics, ByVal x As Integer, ByVal midY As Integer, ByVal left As Boolean)
        Dim pts As Point()
        If left Then
            pts = {New Point(x, midY - 8), New Point(x, midY + 8), New Point(x - HandleWidth, midY + 8), New Point(x - HandleWidth, midY - 4)}
        Else
            pts = {New Point(x, midY - 8), New Point(x, midY + 8), New Point(x + HandleWidth, midY + 8), New Point(x + HandleWidth, midY - 4)}
        End If
        Using b As New SolidBrush(_colorRange)
            g.FillPolygon(b, pts)
        End Using
    End Sub

#End Region

#Region "Mouse"

    ''' <summary>
    ''' Handle centres sit HandleWidth \ 2 = 3 px outside each range end. A press within 7 px of the
    ''' nearer centre grabs that handle, and ties go to the start. Example: ends at x = 100 and 200,
    ''' press at 99: dMin = |99 - 97| = 2 and dMax = 104, so the start is dragged. Otherwise, with
    ''' canMove_Mark, the mark jumps to the press.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button <> MouseButtons.Left OrElse Not Me.Enabled Then Exit Sub
        _drag = DragTarget.None
        ' Handles can be hit only when they are drawn, which needs both flags.
        If _enableRange AndAlso _showRange Then
            Dim dMin As Integer = Math.Abs(e.X - (ValueToX(_rangeMin) - HandleWidth \ 2))
            Dim dMax As Integer = Math.Abs(e.X - (ValueToX(_rangeMax) + HandleWidth \ 2))
            If Math.Min(dMin, dMax) <= HandleWidth Then
                _drag = If(dMin <= dMax, DragTarget.RangeMin, DragTarget.RangeMax)
            End If
        End If
        If _drag = DragTarget.None AndAlso canMove_Mark Then
            _drag = DragTarget.Mark
            Value = XToValue(e.X)
        End If
    End Sub

    ''' <summary>
    ''' This runs on every move, even with no button held. _drag is None then, so nothing changes.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim v As Integer = XToValue(e.X)
        Select Case _drag
            Case DragTarget.RangeMin
                ' Keeps the start at least _minBetween below the end. With the end at 60 and a gap
                ' of 1, dragging to 80 gives 59. The setter still clamps to Min.
                SelectedRangeMin = Math.Min(v, _rangeMax - _minBetween)
            Case DragTarget.RangeMax
                ' Mirror of the rule above: the end stays at least _minBetween above the start.
                SelectedRangeMax = Math.Max(v, _rangeMin + _minBetween)
            Case DragTarget.Mark
                Value = v
        End Select
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' Releasing any button ends the drag.
        _drag = DragTarget.None
    End Sub

#End Region

End Class
