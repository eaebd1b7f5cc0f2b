' Stand-in for the "iBar" progress-bar control library (MG.Controls.BarLib). iBar paints a
' rounded bar: the background as a vertical gradient from BarBackgroundLight to
' BarBackgroundDark, the filled part (BarFillProcent, 0 .. 100, of the width) from BarLight to
' BarDark, a BarBorderColor border BarBorderWidth thick, and, when BarMirrorOpacity (0 .. 1) is
' above 0, a white gloss of that strength over the upper half. BarType.Marquee instead moves a
' block of a fifth of the width StepSize percent every StepInterval milliseconds.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace MG.Controls.BarLib
    Public Enum BarType
        ''' <summary>Filled from the left to BarFillProcent.</summary>
        Continuous = 0
        ''' <summary>A block that keeps moving across the bar.</summary>
        Marquee = 1
    End Enum

    Public Class iBar
        Inherits Control

        Private _fill As Single = 0.0F
        Private _type As BarType = BarType.Continuous
        Private _backgroundDark As Color = Color.FromArgb(199, 200, 201)
        Private _backgroundLight As Color = Color.WhiteSmoke
        Private _borderColor As Color = Color.DarkGray
        Private _borderWidth As Single = 1.0F
        Private _dark As Color = Color.FromArgb(0, 192, 0)
        Private _light As Color = Color.ForestGreen
        Private _mirrorOpacity As Single = 0.0F
        Private _stepInterval As Integer = 100
        Private _stepSize As Single = 1.0F
        Private _marqueePos As Single = 0.0F
        Private ReadOnly _timer As New Timer()

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
            Size = New Size(200, 24)
            _timer.Interval = _stepInterval
            AddHandler _timer.Tick, AddressOf StepMarquee
        End Sub

        ''' <summary>
        ''' Percent of the bar that is filled, kept within 0 .. 100.
        ''' </summary>
        Public Property BarFillProcent As Single
            Get
                Return _fill
            End Get
            Set(ByVal value As Single)
                If Single.IsNaN(value) Then value = 0
                _fill = Math.Max(0.0F, Math.Min(100.0F, value))
                Redraw()
            End Set
        End Property

        Public Property BarType As BarType
            Get
                Return _type
            End Get
            Set(ByVal value As BarType)
                _type = value
                _marqueePos = 0
                _timer.Enabled = (_type = BarType.Marquee)
                Redraw()
            End Set
        End Property

        Public Property BarBackgroundDark As Color
            Get
                Return _backgroundDark
            End Get
            Set(ByVal value As Color)
                _backgroundDark = value
                Redraw()
            End Set
        End Property

        Public Property BarBackgroundLight As Color
            Get
                Return _backgroundLight
            End Get
            Set(ByVal value As Color)
                _backgroundLight = value
                Redraw()
            End Set
        End Property

        Public Property BarBorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Border thickness in pixels; 0 draws no border.
        ''' </summary>
        Public Property BarBorderWidth As Single
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Single)
                _borderWidth = Math.Max(0.0F, value)
                Redraw()
            End Set
        End Property

        Public Property BarDark As Color
            Get
                Return _dark
            End Get
            Set(ByVal value As Color)
                _dark = value
                Redraw()
            End Set
        End Property

        Public Property BarLight As Color
            Get
                Return _light
            End Get
            Set(ByVal value As Color)
                _light = value
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Strength, 0 .. 1, of the gloss on the upper half; 0 draws none.
        ''' </summary>
        Public Property BarMirrorOpacity As Single
            Get
                Return _mirrorOpacity
            End Get
            Set(ByVal value As Single)
                _mirrorOpacity = Math.Max(0.0F, Math.Min(1.0F, value))
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Milliseconds between two steps of the marquee.
        ''' </summary>
        Public Property StepInterval As Integer
            Get
                Return _stepInterval
            End Get
            Set(ByVal value As Integer)
                _stepInterval = Math.Max(1, value)
                _timer.Interval = _stepInterval
            End Set
        End Property

        ''' <summary>
        ''' Percent of the width the marquee moves at each step.
        ''' </summary>
        Public Property StepSize As Single
            Get
                Return _stepSize
            End Get
            Set(ByVal value As Single)
                _stepSize = value
            End Set
        End Property

        Private Sub StepMarquee(ByVal sender As Object, ByVal e As EventArgs)
            If _stepSize = 0 Then Return
            _marqueePos += _stepSize
            If _marqueePos > 100 Then _marqueePos = -20
            If _marqueePos < -20 Then _marqueePos = 100
            Invalidate()
        End Sub

        ' The converter sets BarFillProcent from its worker thread, so the repaint is handed to
        ' the control's own thread.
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

        Private Shared Function RoundRect(ByVal r As RectangleF, ByVal radius As Single) As GraphicsPath
            Dim path As New GraphicsPath()
            radius = Math.Min(radius, Math.Min(r.Width, r.Height) / 2.0F)
            If radius < 1 Then
                path.AddRectangle(r)
                Return path
            End If
            Dim d As Single = radius * 2
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
            Return path
        End Function

        Private Shared Sub FillGradient(ByVal g As Graphics, ByVal path As GraphicsPath, ByVal r As RectangleF, ByVal light As Color, ByVal dark As Color)
            If r.Width < 1 OrElse r.Height < 1 Then Return
            Using brush As New LinearGradientBrush(New RectangleF(r.X, r.Y - 0.5F, r.Width, r.Height + 1), light, dark, LinearGradientMode.Vertical)
                g.FillPath(brush, path)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim client As Rectangle = ClientRectangle
            If client.Width < 2 OrElse client.Height < 2 Then Return

            Dim inset As Single = Math.Max(0.5F, _borderWidth / 2.0F)
            Dim bar As New RectangleF(inset, inset, client.Width - 2 * inset, client.Height - 2 * inset)
            If bar.Width < 1 OrElse bar.Height < 1 Then Return
            Dim radius As Single = Math.Min(4.0F, bar.Height / 4.0F)

            Using barPath As GraphicsPath = RoundRect(bar, radius)
                FillGradient(g, barPath, bar, _backgroundLight, _backgroundDark)

                ' The filled part: the bar's path clipped to the filled strip.
                Dim strip As RectangleF
                If _type = BarType.Marquee Then
                    strip = New RectangleF(bar.X + bar.Width * _marqueePos / 100.0F, bar.Y, bar.Width / 5.0F, bar.Height)
                Else
                    strip = New RectangleF(bar.X, bar.Y, bar.Width * _fill / 100.0F, bar.Height)
                End If
                strip.Intersect(bar)
                If strip.Width > 0 Then
                    Dim clip As Region = g.Clip
                    g.SetClip(strip, CombineMode.Intersect)
                    FillGradient(g, barPath, bar, _light, _dark)
                    g.Clip = clip
                End If

                If _mirrorOpacity > 0 Then
                    ' A white gloss fading out towards the middle of the bar.
                    Dim top As New RectangleF(bar.X, bar.Y, bar.Width, bar.Height / 2.0F)
                    Dim alpha As Integer = CInt(160 * _mirrorOpacity)
                    Using brush As New LinearGradientBrush(New RectangleF(top.X, top.Y - 0.5F, top.Width, top.Height + 1),
                                                           Color.FromArgb(alpha, Color.White), Color.FromArgb(0, Color.White),
                                                           LinearGradientMode.Vertical)
                        Dim clip As Region = g.Clip
                        g.SetClip(top, CombineMode.Intersect)
                        g.FillPath(brush, barPath)
                        g.Clip = clip
                    End Using
                End If

                If _borderWidth > 0 Then
                    Using pen As New Pen(_borderColor, _borderWidth)
                        g.DrawPath(pen, barPath)
                    End Using
                End If
            End Using
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
