''' <summary>
''' A panel with a one-pixel border that frames a text box or a similar field.
''' </summary>
Public Class ctl_panel_textbox
    Inherits Panel

    Private ReadOnly _borderColor As Color = Color.FromArgb(171, 173, 179)

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.BackColor = Color.FromArgb(248, 248, 248)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using pen As New Pen(_borderColor)
            e.Graphics.DrawRectangle(pen, 0, 0, Me.Width - 1, Me.Height - 1)
        End Using
    End Sub
End Class
