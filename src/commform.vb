Imports System.ComponentModel

''' <summary>
''' The frame of the program's borderless windows: a title bar with the window's title and its
''' buttons, and a border. It fills the form behind the other controls; dragging the title bar
''' moves the form, the close button closes it (as Cancel on a dialog), and the grip in the
''' lower-right corner resizes it.
''' </summary>
Public Class commform
    Inherits UserControl

    ''' <summary>
    ''' Raised after the maximise button or a title-bar double-click toggles the window state, and
    ''' on every mouse move while the grip is being dragged; minimising does not raise it.
    ''' </summary>
    Public Event ResizeWindow()

    ''' <summary>
    ''' Height of the painted title bar; a left press above this line that hits no button starts a
    ''' window move.
    ''' </summary>
    Private Const TitleHeight As Integer = 30
    Private Const ButtonSize As Integer = 22
    Private Const GripSize As Integer = 14
    Private _title As String = ""
    ''' <summary>
    ''' Holds two meanings: while moving, the press point inside this control; while resizing, the
    ''' distance from the press point to the form's right and bottom edges.
    ''' </summary>
    Private mouseOffset As Point
    ''' <summary>
    ''' Both drag flags are set only in OnMouseDown and cleared together on any mouse-up, so at most
    ''' one drag runs at a time.
    ''' </summary>
    Private isMoving As Boolean = False
    Private isResizing As Boolean = False

    ''' <summary>
    ''' The window this frame moves, resizes and closes; every mouse handler does nothing while it
    ''' is Nothing.
    ''' </summary>
    Public Property Form As Form
    Public Property CanClose As Boolean = True
    Public Property formDisposed As Boolean = False
    Public Property ShowHelpButton As Boolean = False
    Public Property ShowMaxButton As Boolean = False
    Public Property ShowMinButton As Boolean = False
    Public Property ShowResizeButton As Boolean = False

    Public Property Title As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
            ' Repaints so the new title shows at once.
            Invalidate()
        End Set
    End Property

    Public Sub New()
        ' UserPaint with double buffering draws the whole frame in OnPaint without flicker;
        ' ResizeRedraw repaints on every size change, so the buttons anchored to the right edge
        ' follow the width.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        BackColor = Color.White
        ForeColor = Color.FromArgb(45, 134, 162)
    End Sub

    Private ReadOnly Property CloseRect As Rectangle
        Get
            ' For a width of 400 the close box is at x = 400 - 22 - 6 = 372 and y = (30 - 22) \ 2
            ' = 4, centred in the 30-pixel bar.
            Return New Rectangle(Width - ButtonSize - 6, (TitleHeight - ButtonSize) \ 2, ButtonSize, ButtonSize)
        End Get
    End Property
    Private ReadOnly Property MaxRect As Rectangle
        Get
            ' Sits 2 pixels left of the close box: 372 - 22 - 2 = 348 for a width of 400.
            Return New Rectangle(CloseRect.Left - ButtonSize - 2, CloseRect.Top, ButtonSize, ButtonSize)
        End Get
    End Property
    Private ReadOnly Property MinRect As Rectangle
        Get
            ' Moves next to the close box when there is no maximise button: x = 348 - 24 = 324
            ' with it, 348 without it, for a width of 400.
            Return New Rectangle(If(ShowMaxButton, MaxRect.Left, CloseRect.Left) - ButtonSize - 2, CloseRect.Top, ButtonSize, ButtonSize)
        End Get
    End Property
    Private ReadOnly Property GripRect As Rectangle
        Get
            Return New Rectangle(Width - GripSize, Height - GripSize, GripSize, GripSize)
        End Get
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Using bar As New SolidBrush(Color.FromArgb(237, 246, 250)), border As New Pen(Color.FromArgb(140, 190, 210)), fore As New Pen(ForeColor, 2), bold As New Font(Font, FontStyle.Bold)
            g.FillRectangle(bar, 0, 0, Width, TitleHeight)
            g.DrawLine(border, 0, TitleHeight, Width, TitleHeight)
            g.DrawRectangle(border, 0, 0, Width - 1, Height - 1)
            ' The title rectangle stops 100 pixels short of the right edge so the text stays clear
            ' of the buttons; a longer title ends in an ellipsis.
            TextRenderer.DrawText(g, _title, bold, New Rectangle(10, 0, Width - 100, TitleHeight), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If CanClose Then
                Dim r As Rectangle = CloseRect
                ' Shrinks the 22-pixel box by 6 on each side, leaving a 10-pixel square for the
                ' cross.
                r.Inflate(-6, -6)
                g.DrawLine(fore, r.Left, r.Top, r.Right, r.Bottom)
                g.DrawLine(fore, r.Left, r.Bottom, r.Right, r.Top)
            End If
            If ShowMaxButton Then
                Dim r As Rectangle = MaxRect
                r.Inflate(-6, -6)
                g.DrawRectangle(fore, r)
            End If
            If ShowMinButton Then
                Dim r As Rectangle = MinRect
                g.DrawLine(fore, r.Left + 6, r.Bottom - 7, r.Right - 6, r.Bottom - 7)
            End If
            If ShowResizeButton Then
                ' i takes 4, 8 and 12, giving three diagonal strokes in the grip corner.
                For i As Integer = 4 To GripSize - 2 Step 4
                    g.DrawLine(border, Width - i, Height - 2, Width - 2, Height - i)
                Next
            End If
        End Using
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Form Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
        ' The ElseIf chain sets the priority: close, maximise, minimise, grip, then the title bar;
        ' a press below the bar that hits none of these does nothing.
        If CanClose AndAlso CloseRect.Contains(e.Location) Then
            If Form.Modal Then
                ' Setting DialogResult closes a modal form and makes ShowDialog return Cancel.
                Form.DialogResult = DialogResult.Cancel
            Else
                Form.Close()
            End If
        ElseIf ShowMaxButton AndAlso MaxRect.Contains(e.Location) Then
            Form.WindowState = If(Form.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            RaiseEvent ResizeWindow()
        ElseIf ShowMinButton AndAlso MinRect.Contains(e.Location) Then
            Form.WindowState = FormWindowState.Minimized
        ElseIf ShowResizeButton AndAlso GripRect.Contains(e.Location) Then
            isResizing = True
            ' Example: a 600x400 form pressed at (590, 390) stores (10, 10); a later move to (700,
            ' 450) makes the form 710x460.
            mouseOffset = New Point(Form.Width - e.X, Form.Height - e.Y)
        ElseIf e.Y < TitleHeight Then
            isMoving = True
            mouseOffset = e.Location
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Form Is Nothing Then Return
        If isMoving Then
            Dim p As Point = Control.MousePosition
            ' Subtracting the press offset and this control's position in the form keeps the
            ' grabbed point under the cursor; the mouse at screen (500, 300) after a press at (40,
            ' 10) with the control at (0, 0) puts the form at (460, 290).
            p.Offset(-mouseOffset.X - Left, -mouseOffset.Y - Top)
            Form.Location = p
        ElseIf isResizing Then
            ' Each side is held to at least the form's MinimumSize.
            Form.Size = New Size(Math.Max(Form.MinimumSize.Width, e.X + mouseOffset.X), Math.Max(Form.MinimumSize.Height, e.Y + mouseOffset.Y))
            RaiseEvent ResizeWindow()
        Else
            ' The cursor shape changes only while no drag is running, and shows the diagonal arrow
            ' only over a shown grip.
            Cursor = If(ShowResizeButton AndAlso GripRect.Contains(e.Location), Cursors.SizeNWSE, Cursors.Default)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        isMoving = False
        isResizing = False
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        ' A double-click in the title bar toggles maximise only when the maximise button is shown.
        If Form IsNot Nothing AndAlso ShowMaxButton AndAlso e.Y < TitleHeight Then
            Form.WindowState = If(Form.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            RaiseEvent ResizeWindow()
        End If
    End Sub
End Class
