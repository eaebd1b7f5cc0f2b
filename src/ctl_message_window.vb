Imports System.Drawing.Drawing2D

''' <summary>
''' The speech bubble behind a tip window: a rounded box with a pointer on its top or bottom
''' edge. What lies outside the bubble is painted in BackColor, which the tip window uses as its
''' TransparencyKey.
''' </summary>
''' <remarks>
''' The pointer is MycurveWidth wide at its base and MycurveHeight high. With MyCurveOrientation
''' Left its tip stands MyrightSpace pixels from the right edge and it leans to the left from
''' there; with Right its tip stands MyleftSpace pixels from the left edge and it leans to the
''' right. MyOrientation puts it on the top or the bottom edge.
''' </remarks>
Public Class ctl_message_window
    Inherits UserControl

    Private _borderWidth As Integer = 1
    Private _colorBackground As Color = SystemColors.Info
    Private _colorBorder As Color = Color.LightGray
    Private _cornerRadius As Integer = 5
    Private _curveHeight As Integer = 20
    Private _curveWidth As Integer = 30
    Private _curveOrientation As CurveOrientation = CurveOrientation.Left
    Private _orientation As Orientation = Orientation.Top
    Private _leftSpace As Integer = 30
    Private _rightSpace As Integer = 30

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' When True, a click on the bubble closes its window (Form, or the form it is on when Form
    ''' is Nothing).
    ''' </summary>
    Public Property AutoClose As Boolean = False

    ''' <summary>
    ''' The window that AutoClose closes; Nothing means the form the bubble is on.
    ''' </summary>
    Public Property Form As Form = Nothing

    Public Property MyBorderWidth As Integer
        Get
            Return _borderWidth
        End Get
        Set(ByVal value As Integer)
            _borderWidth = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property MycolorBackground As Color
        Get
            Return _colorBackground
        End Get
        Set(ByVal value As Color)
            _colorBackground = value
            Me.Invalidate()
        End Set
    End Property

    Public Property MycolorBorder As Color
        Get
            Return _colorBorder
        End Get
        Set(ByVal value As Color)
            _colorBorder = value
            Me.Invalidate()
        End Set
    End Property

    Public Property MycornerRadius As Integer
        Get
            Return _cornerRadius
        End Get
        Set(ByVal value As Integer)
            _cornerRadius = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property MycurveHeight As Integer
        Get
            Return _curveHeight
        End Get
        Set(ByVal value As Integer)
            _curveHeight = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property MycurveWidth As Integer
        Get
            Return _curveWidth
        End Get
        Set(ByVal value As Integer)
            _curveWidth = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property MyCurveOrientation As CurveOrientation
        Get
            Return _curveOrientation
        End Get
        Set(ByVal value As CurveOrientation)
            _curveOrientation = value
            Me.Invalidate()
        End Set
    End Property

    Public Property MyOrientation As Orientation
        Get
            Return _orientation
        End Get
        Set(ByVal value As Orientation)
            _orientation = value
            Me.Invalidate()
        End Set
    End Property

    Public Property MyleftSpace As Integer
        Get
            Return _leftSpace
        End Get
        Set(ByVal value As Integer)
            _leftSpace = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    Public Property MyrightSpace As Integer
        Get
            Return _rightSpace
        End Get
        Set(ByVal value As Integer)
            _rightSpace = Math.Max(0, value)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The outline of the bubble. It is built for a pointer on the top edge whose tip is near the
    ''' right (MyCurveOrientation Left) and then mirrored for the other cases.
    ''' </summary>
    Private Function GetBubblePath() As GraphicsPath
        Dim path As New GraphicsPath
        ' The border pen is centred on the outline, so the outline is inset by half its width.
        Dim inset As Single = _borderWidth / 2.0F
        Dim w As Single = Me.ClientSize.Width - 1 - inset * 2
        Dim h As Single = Me.ClientSize.Height - 1 - inset * 2
        If w <= 2 OrElse h <= 2 Then Return path

        Dim ch As Single = Math.Min(_curveHeight, h / 2)
        Dim top As Single = ch
        Dim bottom As Single = h
        Dim r As Single = Math.Min(_cornerRadius, Math.Min(w, bottom - top) / 2)
        Dim d As Single = r * 2

        Dim space As Integer = If(_curveOrientation = CurveOrientation.Left, _rightSpace, _leftSpace)
        ' The tip and the ends of the base stay on the straight part of the top edge.
        Dim tipX As Single = Math.Max(r, Math.Min(w - r, w - space))
        Dim baseLeft As Single = Math.Max(r, tipX - _curveWidth)

        path.StartFigure()
        If r > 0 Then path.AddArc(0, top, d, d, 180, 90)
        path.AddLine(r, top, baseLeft, top)
        If ch > 0 AndAlso tipX > baseLeft Then
            ' The leaning side of the pointer bows inwards; its other side falls straight.
            path.AddBezier(baseLeft, top, baseLeft + (tipX - baseLeft) * 0.6F, top, tipX, top * 0.6F, tipX, 0)
            path.AddLine(tipX, 0, tipX, top)
        End If
        path.AddLine(tipX, top, w - r, top)
        If r > 0 Then path.AddArc(w - d, top, d, d, 270, 90)
        path.AddLine(w, top + r, w, bottom - r)
        If r > 0 Then path.AddArc(w - d, bottom - d, d, d, 0, 90)
        path.AddLine(w - r, bottom, r, bottom)
        If r > 0 Then path.AddArc(0, bottom - d, d, d, 90, 90)
        path.CloseFigure()

        Using m As New Matrix
            If _curveOrientation = CurveOrientation.Right Then
                ' Mirror left to right: the tip then stands MyleftSpace from the left edge.
                Using flip As New Matrix(-1, 0, 0, 1, w, 0)
                    m.Multiply(flip, MatrixOrder.Append)
                End Using
            End If
            If _orientation = Orientation.Bottom Then
                Using flip As New Matrix(1, 0, 0, -1, 0, h)
                    m.Multiply(flip, MatrixOrder.Append)
                End Using
            End If
            m.Translate(inset, inset, MatrixOrder.Append)
            path.Transform(m)
        End Using
        Return path
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            With e.Graphics
                .Clear(Me.BackColor)
                ' No anti-aliasing: blended edge pixels would not match the window's
                ' TransparencyKey and would show as a fringe.
                .SmoothingMode = SmoothingMode.None
                Using path As GraphicsPath = GetBubblePath()
                    Using b As New SolidBrush(_colorBackground)
                        .FillPath(b, path)
                    End Using
                    If _borderWidth > 0 Then
                        Using p As New Pen(_colorBorder, _borderWidth)
                            .DrawPath(p, path)
                        End Using
                    End If
                End Using
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Try
            If AutoClose Then
                Dim f As Form = If(Me.Form, Me.FindForm())
                If f IsNot Nothing Then f.Close()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
