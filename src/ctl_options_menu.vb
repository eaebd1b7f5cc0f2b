Imports System.ComponentModel

''' <summary>
''' One entry of the video editor's left menu: an image and a title, highlighted while Selected or
''' under the mouse. The owner switches pages on its Click.
''' </summary>
<DefaultEvent("Click")>
Public Class ctl_options_menu
    Inherits UserControl

    ''' <summary>
    ''' Set only by OnMouseEnter and OnMouseLeave; it changes the background only while _selected is
    ''' False, because OnPaint tests _selected first.
    ''' </summary>
    Private _image As Image = Nothing
    Private _title As String = ""
    Private _selected As Boolean = False
    Private _hover As Boolean = False

    ''' <summary>
    ''' The Selected color outranks the hover color, and both replace BackColor only while their
    ''' state holds.
    ''' </summary>
    Private ReadOnly _colorSelected As Color = Color.FromArgb(195, 227, 239)
    Private ReadOnly _colorHover As Color = Color.FromArgb(232, 244, 249)

    Public Sub New()
        MyBase.New()
        ' OnPaint fills the whole client area itself, so skipping the background erase and double
        ' buffering keep hover repaints from flickering; ResizeRedraw is needed because the image
        ' and text positions depend on Width and Height.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.Size = New Size(122, 30)
    End Sub

    Public Property MenuImage As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            Invalidate()
        End Set
    End Property

    Public Property MenuTitle As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as an empty string, so OnPaint always hands DrawText a string.
            _title = If(value, "")
            Invalidate()
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            _selected = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        _hover = True
        ' Repaint at once so the hover color follows the mouse.
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        _hover = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            Dim g As Graphics = e.Graphics
            Dim back As Color = Me.BackColor
            If _selected Then
                back = _colorSelected
            ElseIf _hover Then
                back = _colorHover
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, Me.ClientRectangle)
            End Using
            Dim x As Integer = 8
            If _image IsNot Nothing Then
                ' The image is scaled down to fit 2 pixels above and below and keeps its ratio: in
                ' the default 122x30 control a 48x48 image gives h = 26, w = 26, y = 2, and the
                ' text then starts at x = 8 + 26 + 6 = 40.
                Dim h As Integer = Math.Min(_image.Height, Me.Height - 4)
                Dim w As Integer = If(_image.Height > 0, CInt(_image.Width * h / _image.Height), 0)
                g.DrawImage(_image, New Rectangle(x, (Me.Height - h) \ 2, w, h))
                x += w + 6
            End If
            ' Math.Max keeps the width at zero instead of negative when the image reaches past the
            ' right edge.
            Dim textRect As New Rectangle(x, 0, Math.Max(0, Me.Width - x), Me.Height)
            TextRenderer.DrawText(g, _title, Me.Font, textRect, Me.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            ' Drawn last so the selection bar lies over the background at the left edge.
            If _selected Then
                Using p As New Pen(Color.FromArgb(35, 115, 166), 3)
                    g.DrawLine(p, 1, 0, 1, Me.Height)
                End Using
            End If
        Catch ex As Exception
            ' Errors are logged here so they do not leave the paint handler.
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
