' Custom-painted Button that draws a stretched background image and a two-pixel border, both
' picked by mouse state and by its own enabled flag, under a label that shows the title. Mouse
' handlers on the control and on the label set a shared state field and invalidate, and the Paint
' handler then redraws from that state. A click on either raises MyClick only while enabled.
' Setting Title resizes the control around the label.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<DefaultProperty("Title")> _
<DefaultEvent("MyClick")> _
Partial Public Class UC_Button
    Inherits Button

    Private _image_normal As Image = My.Resources.button_normal_bg
    Private _image_hover As Image = My.Resources.button_hover_bg
    Private _image_down As Image = My.Resources.button_mousedown_bg
    Private _image_disable As Image = My.Resources.button_disable_bg

    Private _color_normal As Color = Color.FromArgb(83, 157, 193)
    Private _color_hover As Color = Color.FromArgb(131, 197, 229)
    Private _color_down As Color = Color.FromArgb(82, 158, 196)

    Private _title As String
    Private _enabled As Boolean = True

    ''' <summary>
    ''' Current mouse state, read by the Paint handler; each mouse handler sets it and then
    ''' invalidates so the new look is drawn.
    ''' </summary>
    Private mStatus As mouseStatus = mouseStatus.leave

    Public Event MyClick(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' User painting with double buffering lets the Paint handler draw the whole face without
        ' flicker, and ResizeRedraw repaints when Title changes the size.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Property Title() As String
        Get
            Return Me.lblTitle.Text.Trim()
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value.Trim()
            Dim W As Integer = Me.lblTitle.Width
            ' The width is the label width, raised to at least 60, plus 14: a 40-pixel label gives
            ' 74 and a 100-pixel label gives 114.
            If W < 60 Then W = 60
            Me.Width = W + 14
            ' The label height cancels out, so the height is always 25.
            Me.Height = (Me.lblTitle.Height) + (25 - Me.lblTitle.Height)
            ' Centers the label. The division gives a Double that is rounded back to Integer, so
            ' (74 - 40) / 2 = 17.
            Me.lblTitle.Left = (Me.Width - Me.lblTitle.Width) / 2
            Me.lblTitle.Top = (Me.Height - Me.lblTitle.Height) / 2
        End Set
    End Property

    ''' <summary>
    ''' Hides the base Enabled. It stores only _enabled and recolors the label, so the underlying
    ''' control still gets mouse events. The Click handler and Paint check this flag instead.
    ''' </summary>
    Public Overloads Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal value As Boolean)
            _enabled = value

            If _enabled = False Then
                Me.lblTitle.ForeColor = Color.Gainsboro
            Else
                lblTitle.ForeColor = Color.White
            End If

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Also handles the label, so a click on the centered text raises MyClick too.
    ''' </summary>
    Private Sub UC_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, lblTitle.Click
        If Me.Enabled = True Then
            RaiseEvent MyClick(Me, e)
        End If
    End Sub

    Private Sub UC_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, lblTitle.MouseDown
        mStatus = mouseStatus.down
        Me.Invalidate()
    End Sub

    Private Sub UC_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, lblTitle.MouseEnter
        mStatus = mouseStatus.enter
        Me.Invalidate()
    End Sub

    Private Sub UC_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, lblTitle.MouseLeave
        mStatus = mouseStatus.leave
        Me.Invalidate()
    End Sub

    Private Sub UC_Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblTitle.MouseUp
        ' On release the state returns to the leave look, not hover, until the pointer enters
        ' again.
        mStatus = mouseStatus.leave
        Me.Invalidate()
    End Sub

    Private Sub UC_Button_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.HighQuality

        Dim bgImage As Image = _image_normal
        Dim bgColor As Color = _color_normal

        ' When disabled, the mouse state is ignored and the disabled image is used with a gray
        ' border.
        If Me.Enabled = True Then
            Select Case mStatus
                Case mouseStatus.leave : bgImage = _image_normal : bgColor = _color_normal
                Case mouseStatus.enter : bgImage = _image_hover : bgColor = _color_hover
                Case mouseStatus.down : bgImage = _image_down : bgColor = _color_down
            End Select
        Else
            bgColor = Color.Gray
            bgImage = _image_disable
        End If

        g.InterpolationMode = InterpolationMode.NearestNeighbor
        g.PixelOffsetMode = PixelOffsetMode.Half

        ' Stretches the whole source image to the control's size. Nearest-neighbor sampling with a
        ' half-pixel offset keeps edges hard instead of blended.
        g.DrawImage(bgImage, New Rectangle(0, 0, Me.Width, Me.Height), New Rectangle(0, 0, bgImage.Width, bgImage.Height), GraphicsUnit.Pixel)

        Using p As New Pen(bgColor, 2)
            g.DrawRectangle(p, New Rectangle(0, 0, Me.Width, Me.Height))
        End Using
    End Sub

    Private Enum mouseStatus
        leave
        enter
        down
    End Enum

End Class
