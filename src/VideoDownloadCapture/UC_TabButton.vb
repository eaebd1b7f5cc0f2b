Namespace Global.VideoDownloadCapture
    ''' <summary>
    ''' A tab button of the main window: its title and picture, drawn raised while Checked. A click
    ''' on the inner label or picture is raised as the button's own Click.
    ''' </summary>
    Public Class UC_TabButton
        Inherits UserControl

        Private WithEvents lblTitle As New Label
        Private WithEvents picIcon As New PictureBox
        Private _checked As Boolean = False

        Public Sub New()
            ' Double buffering keeps the white checked fill from flickering when the button
            ' repaints.
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
            Size = New Size(140, 36)
            picIcon.SetBounds(8, 6, 24, 24)
            picIcon.SizeMode = PictureBoxSizeMode.Zoom
            picIcon.BackColor = Color.Transparent
            lblTitle.SetBounds(36, 0, 100, 36)
            lblTitle.TextAlign = ContentAlignment.MiddleLeft
            lblTitle.BackColor = Color.Transparent
            ' Anchored on all sides, the label grows and shrinks with the button and keeps its
            ' 4-pixel right margin.
            lblTitle.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
            Controls.Add(picIcon)
            Controls.Add(lblTitle)
            Cursor = Cursors.Hand
        End Sub

        Public Property Title As String
            Get
                Return lblTitle.Text
            End Get
            Set(ByVal value As String)
                lblTitle.Text = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                ' A new bold or regular font is built from the control's Font on each set.
                lblTitle.Font = New Font(Font, If(value, FontStyle.Bold, FontStyle.Regular))
                lblTitle.ForeColor = If(value, Color.FromArgb(45, 134, 162), Color.FromArgb(80, 80, 80))
                ' Repaints so OnPaint adds or removes the raised frame.
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Redirected to the icon, so an image set here, as in the designer, shows as the icon and
        ''' the base control never tiles it.
        ''' </summary>
        Public Overrides Property BackgroundImage As Image
            Get
                Return picIcon.Image
            End Get
            Set(ByVal value As Image)
                picIcon.Image = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _checked Then
                Using b As New SolidBrush(Color.White), p As New Pen(Color.FromArgb(190, 210, 220))
                    ' Width - 1 keeps the fill inside the right border line drawn at Width - 1.
                    e.Graphics.FillRectangle(b, 0, 0, Width - 1, Height)
                    ' Left, top and right edges only; the bottom edge is left open.
                    e.Graphics.DrawLines(p, {New Point(0, Height), New Point(0, 0), New Point(Width - 1, 0), New Point(Width - 1, Height)})
                End Using
            End If
        End Sub

        Private Sub Inner_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblTitle.Click, picIcon.Click
            ' Child controls take their own clicks, so without this a click on the label or icon
            ' would never reach the button's Click handlers.
            OnClick(e)
        End Sub
    End Class
End Namespace
