''' <summary>
''' Paints a flat panel, clearing it to light grey and outlining it in darker grey on each paint,
''' double-buffered and repainted on every resize.
''' </summary>
Public Class commMain
    Inherits System.Windows.Forms.Panel

    Dim colorBorder As Color = Color.FromArgb(126, 126, 126)
    Dim colorBack As Color = Color.FromArgb(237, 237, 237)

    Public Sub New()
        InitializeComponent()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Sub me_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With e.Graphics
            .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .Clear(colorBack)
            Using pen As New Pen(colorBorder, 1)
                ' Subtracting the one-pixel pen width keeps the right and bottom edges inside the
                ' client area, because DrawRectangle covers one pixel beyond the given width and
                ' height.
                .DrawRectangle(pen, New Rectangle(0, 0, CInt(Me.Width - pen.Width), CInt(Me.Height - pen.Width)))
            End Using
        End With
    End Sub
End Class
