' Stand-in for the maker's progress-bar control library (ZenvitorProgressBar.dll, an older build
' of which was named ApowersoftProgressBar). SmartProgressBar is a Control that paints a flat bar
' filled by Value / Maximum, optionally split into blocks, with the percentage written on it.
' Maximum and Value are Long (byte counts of downloads) and Value is kept within 0 .. Maximum, so
' setting Value while Maximum is 0 gives an empty bar instead of an error. Maximum starts at 100,
' as a progress bar's does, so a bar nobody sizes counts in percent.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ZenvitorProgressBar
    ''' <summary>
    ''' Border drawn around a SmartProgressBar.
    ''' </summary>
    Public Enum TProgressBarBorderStyle
        ''' <summary>No border.</summary>
        pbbsNone = 0
        ''' <summary>A one-pixel sunken border.</summary>
        bsFlat3D = 1
    End Enum

    Public Class SmartProgressBar
        Inherits Control

        Private _maximum As Long = 100
        Private _value As Long = 0
        Private _borderStyle As TProgressBarBorderStyle = TProgressBarBorderStyle.bsFlat3D
        Private _blockSpace As Integer = 0
        Private _fillColor As Color = Color.SteelBlue

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
            BackColor = Color.White
            ForeColor = Color.Black
            Size = New Size(100, 12)
        End Sub

        ''' <summary>
        ''' The value of a full bar. A negative value is taken as 0; Value is cut down to it.
        ''' </summary>
        Public Property Maximum As Long
            Get
                Return _maximum
            End Get
            Set(ByVal value As Long)
                _maximum = Math.Max(0L, value)
                If _value > _maximum Then _value = _maximum
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' The progress, kept within 0 .. Maximum.
        ''' </summary>
        Public Property Value As Long
            Get
                Return _value
            End Get
            Set(ByVal value As Long)
                _value = Math.Max(0L, Math.Min(_maximum, value))
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' The border (the maker's own spelling, "Boder").
        ''' </summary>
        Public Property ProgressBarBoderStyle As TProgressBarBorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As TProgressBarBorderStyle)
                _borderStyle = value
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Pixels between the blocks of the fill; 0 fills in one piece.
        ''' </summary>
        Public Property ProgressBarBlockSpace As Integer
            Get
                Return _blockSpace
            End Get
            Set(ByVal value As Integer)
                _blockSpace = Math.Max(0, value)
                Redraw()
            End Set
        End Property

        Public Property ProgressBarFillColor As Color
            Get
                Return _fillColor
            End Get
            Set(ByVal value As Color)
                _fillColor = value
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Whole percent done, 0 .. 100.
        ''' </summary>
        Private ReadOnly Property Percent As Integer
            Get
                If _maximum <= 0 Then Return 0
                Return CInt(Math.Floor(_value * 100.0R / _maximum))
            End Get
        End Property

        ' Value is set from download and conversion threads as well, so the repaint is handed to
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

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = ClientRectangle
            g.Clear(BackColor)

            If _borderStyle = TProgressBarBorderStyle.bsFlat3D AndAlso area.Width > 2 AndAlso area.Height > 2 Then
                ControlPaint.DrawBorder3D(g, area, Border3DStyle.SunkenOuter)
                area.Inflate(-1, -1)
            End If

            If area.Width > 0 AndAlso area.Height > 0 AndAlso _maximum > 0 Then
                Dim filled As Integer = CInt(Math.Floor(area.Width * (_value / CDbl(_maximum))))
                If filled > 0 Then
                    Using brush As New SolidBrush(_fillColor)
                        If _blockSpace = 0 Then
                            g.FillRectangle(brush, area.X, area.Y, filled, area.Height)
                        Else
                            ' Blocks about as wide as two thirds of the height, the last one cut
                            ' at the filled width.
                            Dim block As Integer = Math.Max(2, area.Height * 2 \ 3)
                            Dim x As Integer = 0
                            While x < filled
                                g.FillRectangle(brush, area.X + x, area.Y, Math.Min(block, filled - x), area.Height)
                                x += block + _blockSpace
                            End While
                        End If
                    End Using
                End If
            End If

            If area.Width > 0 AndAlso area.Height > 0 Then
                TextRenderer.DrawText(g, Percent.ToString() & "%", Font, area, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or
                                      TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding)
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class
End Namespace

' The older name of the same library. src/ctl_VideoDownload.DownloadList.vb still imports this
' namespace and hands the bar it makes to ctl_download_item.ProgressBar, which is a
' ZenvitorProgressBar.SmartProgressBar, so the bar here is that control under the old names.
Namespace ApowersoftProgressBar
    Public Enum TProgressBarBorderStyle
        pbbsNone = ZenvitorProgressBar.TProgressBarBorderStyle.pbbsNone
        bsFlat3D = ZenvitorProgressBar.TProgressBarBorderStyle.bsFlat3D
    End Enum

    Public Class SmartProgressBar
        Inherits ZenvitorProgressBar.SmartProgressBar

        Public Shadows Property ProgressBarBoderStyle As TProgressBarBorderStyle
            Get
                Return CType(MyBase.ProgressBarBoderStyle, TProgressBarBorderStyle)
            End Get
            Set(ByVal value As TProgressBarBorderStyle)
                MyBase.ProgressBarBoderStyle = CType(value, ZenvitorProgressBar.TProgressBarBorderStyle)
            End Set
        End Property
    End Class
End Namespace
