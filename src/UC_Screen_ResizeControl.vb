' Draws a selection rectangle that is a user control placed on a form: dragging the centre panel
' PanelMove moves it, and dragging one of eight square edge or corner panels resizes it, clamped
' to the Width and Height of ParentPanel. Each handle has its own Boolean flag that its MouseDown
' sets, its MouseMove checks and its MouseUp clears. While a drag runs, HideSquare leaves only the
' dragged panel visible. On release, ShowSquare restores the handles and Re_Size reports the new
' bounds. ParentPanel must be assigned before any drag, because every clamp reads it.
Imports System.ComponentModel

<DefaultEvent("Re_Size")> _
Public Class UC_Screen_ResizeControl
    ''' <summary>
    ''' Default event, so the designer wires it first; it carries the control's Left, Top, Width and
    ''' Height in the parent's coordinates after moves and resizes, and on every Resize.
    ''' </summary>
    Public Event Re_Size(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer)
    ''' <summary>
    ''' Raised on each mouse move while PanelMove is being dragged, with the already clamped
    ''' location.
    ''' </summary>
    Public Event DebugMouseLocation(ByVal x As Integer, ByVal y As Integer)
    Public Event ParentRefresh()
    Public Event myDoubleClick()
    Public Event myRightMouseClick()
    Public Event ReleaseSelect()

    ''' <summary>
    ''' Setting this resizes every child except PanelMove and places the eight handles at the
    ''' corners and edge midpoints of the current size, so it should be set after the control has
    ''' its size.
    ''' </summary>
    Public Property SquareSize As Size
        Get
            Return Square
        End Get
        Set(ByVal value As Size)
            '方块大小
            Square = value
            For Each pnl As Panel In Controls
                If Not (pnl.Equals(PanelMove)) Then
                    pnl.Size = Square
                End If
            Next
            With Me
                PanelLeftTop.Location = New Point(0, 0) '左上角
                PanelLeftTop.Anchor = AnchorStyles.Left Or AnchorStyles.Top

                ' (W - 2s)/2 + s/2 equals W/2 - s/2, which centres the handle: with W=200 and s=10
                ' this gives 95, so the handle spans 95 to 105 around 100.
                PanelTop.Location = New Point(CInt((.Width - Square.Width * 2) / 2 + Square.Width / 2), 0) '上边中心
                ' With only Top anchored, WinForms keeps the handle horizontally centred when the
                ' control is later resized; the other edge handles use the same single-edge
                ' anchoring.
                PanelTop.Anchor = AnchorStyles.Top

                ' Right and bottom handles are inset 2 pixels from the control's far edges.
                PanelRightTop.Location = New Point(.Width - Square.Width - 2, 0) '右上角
                PanelRightTop.Anchor = AnchorStyles.Top Or AnchorStyles.Right

                PanelRight.Location = New Point(.Width - Square.Width - 2, CInt((.Height - Square.Height * 2) / 2 + Square.Height / 2)) '右边中心
                PanelRight.Anchor = AnchorStyles.Right

                PanelRightDown.Location = New Point(.Width - Square.Width - 2, .Height - Square.Height - 2) '右下角
                PanelRightDown.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right

                PanelDown.Location = New Point(CInt((.Width - Square.Width * 2) / 2 + Square.Width / 2), .Height - Square.Height - 2) '下边中心
                PanelDown.Anchor = AnchorStyles.Bottom

                PanelLeftDonwn.Location = New Point(0, .Height - Square.Height - 2) '左下角
                PanelLeftDonwn.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left

                PanelLeft.Location = New Point(0, CInt((.Height - Square.Height * 2) / 2 + Square.Height / 2)) '左边中心
                PanelLeft.Anchor = AnchorStyles.Left
            End With
        End Set
    End Property

    ''' <summary>
    ''' Colours every handle but leaves PanelMove's own colour unchanged.
    ''' </summary>
    Public Property SquareColor As Color
        Get
            Return Square_Color
        End Get
        Set(ByVal value As Color)
            Square_Color = value
            For Each pnl As Panel In Controls
                If Not (pnl.Equals(PanelMove)) Then
                    pnl.BackColor = value '方块背景色
                End If
            Next
        End Set
    End Property

    Public Property ParentPanel As Form
        Get
            Return _parent
        End Get
        Set(ByVal value As Form)
            _parent = value
        End Set
    End Property

    Dim Square As Size '方块大小
    Dim Square_Color As Color '方块颜色
    Dim _parent As Form
    ''' <summary>
    ''' True only between a left-button MouseDown and MouseUp on PanelMove.
    ''' </summary>
    Dim canMove As Boolean '允许移动
    ''' <summary>
    ''' Cursor position inside PanelMove at the moment the drag started, used as the fixed reference
    ''' for the move deltas.
    ''' </summary>
    Dim mousePos As Point
    Private Sub me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelMove.MouseDown
        ' Only the left button starts a move; every other button, middle included, raises
        ' myRightMouseClick instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            canMove = True

            mousePos = e.Location

            ' Hides the eight handles so that only the centre panel shows while moving.
            HideSquare(PanelMove)

        Else
            RaiseEvent myRightMouseClick()

        End If


    End Sub

    Private Sub me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelMove.MouseUp
        canMove = False

        ' Clamps once more on release, so the control ends inside the parent even if the last
        ' MouseMove left it outside.
        With Me
            If .Left <= 0 Then
                .Left = 0
            End If
            If .Top <= 0 Then
                .Top = 0
            End If
            ' Right and bottom limits use the parent's full Width and Height.
            If .Left + .Width > ParentPanel.Width Then
                .Left = ParentPanel.Width - .Width
            End If

            If .Top + .Height > ParentPanel.Height Then
                .Top = ParentPanel.Height - .Height
            End If

            ShowSquare()
            ' Reports the final position once, after the handles are visible again.
            Raise_Event()
        End With

    End Sub

    Private Sub me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelMove.MouseMove
        If canMove = True Then
            ' e is relative to PanelMove, which moves with the control, so the cursor's offset
            ' from mousePos is how far it moved since the last reposition.
            Dim x As Integer = e.X
            Dim y As Integer = e.Y

            ' Example: mousePos (10,10) and e (15,12) give tempX -5 and tempY -2, so the control
            ' moves 5 right and 2 down.
            Dim tempX As Integer = mousePos.X - x
            Dim tempY As Integer = mousePos.Y - y

            With Me
                Dim newX = .Location.X - tempX
                Dim newY = .Location.Y - tempY
                ' Clamping the left and top edges comes before clamping the right and bottom
                ' edges, so a control wider than the parent ends up with newX equal to parent
                ' width minus control width, which is negative.
                If newX < 0 Then
                    newX = 0
                End If

                If newY < 0 Then
                    newY = 0
                End If
                If (newX + Me.Width) > ParentPanel.Width Then
                    newX = ParentPanel.Width - Me.Width
                End If

                If newY + Me.Height > ParentPanel.Height Then
                    newY = ParentPanel.Height - Me.Height
                End If
                .Location = New Point(newX, newY)
                RaiseEvent DebugMouseLocation(.Location.X, .Location.Y)
            End With
        End If
    End Sub
    ''' <summary>
    ''' The parameter is the panel to keep visible, not a flag; every other child, PanelMove
    ''' included when it is not the one passed, is hidden.
    ''' </summary>
    Private Sub HideSquare(ByVal ShowSquare As Panel)
        For Each pnl As Panel In Controls
            If Not (pnl.Equals(ShowSquare)) Then
                pnl.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes every child visible, PanelMove included, then repaints so the handles are redrawn at
    ''' once.
    ''' </summary>
    Private Sub ShowSquare()
        For Each pnl As Panel In Controls
            pnl.Visible = True

        Next
        Me.Refresh()

    End Sub
    Private Sub Raise_Event()
        RaiseEvent Re_Size(Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub
    ''' <summary>
    ''' Caps only the size at the parent's size; Left and Top are left unchanged.
    ''' </summary>
    Private Sub CorrectWidthHeight()
        With Me
            If .Width > ParentPanel.Width Then
                .Width = ParentPanel.Width
            End If
            If .Height > ParentPanel.Height Then
                .Height = ParentPanel.Height
            End If
        End With
    End Sub
#Region "拉伸方块"
    Dim canUP As Boolean '允许上伸缩
    Private Sub PanelTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseDown
        canUP = True

    End Sub

    Private Sub PanelTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseMove
        ' e.Y is relative to PanelTop, which sits at the control's top edge, so negative values
        ' mean the cursor is above the edge.
        If canUP Then
            HideSquare(sender)
            Dim y As Integer = e.Y
            With Me
                ' Once the top edge is at 0, further upward drags are dropped instead of pushing
                ' Top negative.
                If .Top <= 0 And y <= 0 Then
                    .Top = 0
                    y = 0
                End If
                ' At exactly the minimum height, a downward (shrinking) drag is ignored, so Top
                ' does not move while the height cannot shrink.
                If .Height = .MinimumSize.Height And y >= 0 Then Exit Sub '当小于最小范围，不能向上伸缩
                ' Top and Height change by the same amount to keep the bottom edge fixed: Top 100,
                ' Height 200, y -10 gives Top 90, Height 210, bottom still 300.
                .Top += y
                .Height -= y

                If .Height > ParentPanel.Height Then
                    .Height = ParentPanel.Height
                End If

                Raise_Event()
            End With
        End If
    End Sub

    Private Sub PanelTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseUp
        canUP = False
        ' Only this handle's release also runs CorrectWidthHeight before reporting.
        CorrectWidthHeight()
        ShowSquare()
        Raise_Event()
    End Sub

    Dim canLeft As Boolean '允许左伸缩
    Private Sub PanelLeft_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseDown
        canLeft = True
    End Sub

    Private Sub PanelLeft_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseMove
        If canLeft Then
            HideSquare(sender)
            ' e.X is the cursor's offset from PanelLeft's left edge, which is the control's left
            ' edge; negative means dragging outward.
            Dim x As Integer = e.X
            With Me
                If .Left <= 0 And x <= 0 Then
                    .Left = 0
                    x = 0
                End If
                If .Width = .MinimumSize.Width And x >= 0 Then Exit Sub '当小于最小范围，不能继续左伸缩
                ' Left grows by as much as Width shrinks, so the right edge stays where it was.
                .Left += x
                .Width -= x

                If .Width > ParentPanel.Width Then
                    .Width = ParentPanel.Width
                End If

                Raise_Event()

            End With
        End If
    End Sub

    Private Sub PanelLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseUp
        canLeft = False
        ShowSquare()
        Raise_Event()

    End Sub


    Dim canRight As Boolean '允许右伸缩
    Private Sub PanelRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRight.MouseDown

        canRight = True
    End Sub

    Private Sub PanelRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRight.MouseMove
        If canRight Then
            HideSquare(sender)
            Dim x As Integer = e.X
            With Me
                ' ixRight is the largest Left that keeps the right edge inside the parent.
                Dim ixRight As Integer = ParentPanel.Width - Me.Width

                ' If the right edge already reaches or passes the parent's right side and the drag
                ' goes outward, the overshoot is cut back: parent 800, Width 300, Left 520 gives
                ' ixRight 500, so Width becomes 280 and the right edge sits at 800.
                If ixRight <= .Left And x >= 0 Then
                    x = 0
                    .Width -= (.Left - ixRight)
                End If

                ' x is the cursor's offset from the handle's left edge, added straight to Width.
                .Width += x


                If .Width > ParentPanel.Width Then
                    .Width = ParentPanel.Width
                End If
                Raise_Event()

            End With
        End If
    End Sub

    Private Sub PanelRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRight.MouseUp
        canRight = False
        ShowSquare()
        Raise_Event()
    End Sub

    Dim canDown As Boolean '允许下拉伸缩
    Private Sub PanelDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelDown.MouseDown

        canDown = True
    End Sub

    Private Sub PanelDown_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelDown.MouseMove
        If canDown Then
            HideSquare(sender)
            With Me
                Dim y As Integer = e.Y
                ' Same overshoot rule as the right handle, applied to the bottom edge through iyB.
                Dim iyB As Integer = ParentPanel.Height - Me.Height
                If iyB <= .Top And y >= 0 Then
                    y = 0
                    .Height -= (.Top - iyB)
                End If

                .Height += y

                If .Height > ParentPanel.Height Then
                    .Height = ParentPanel.Height
                End If
                Raise_Event()

            End With
        End If
    End Sub

    Private Sub PanelDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelDown.MouseUp
        canDown = False
        ShowSquare()
        Raise_Event()

    End Sub


    Dim canLeftTop As Boolean '允许左上伸缩
    Private Sub PanelLeftTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftTop.MouseDown

        canLeftTop = True
    End Sub

    Private Sub PanelLeftTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftTop.MouseMove
        If canLeftTop Then
            HideSquare(sender)
            Dim x As Integer = e.X
            Dim y As Integer = e.Y
            With Me
                ' Combines the top and left rules; either dimension sitting at its minimum while
                ' shrinking stops the whole move, so neither edge changes.
                If .Top <= 0 And y <= 0 Then
                    .Top = 0
                    y = 0
                End If
                If .Left <= 0 And x <= 0 Then
                    .Left = 0
                    x = 0
                End If
                If .Width = .MinimumSize.Width And x >= 0 Then Exit Sub '当小时最小宽度时，不能继续向左收缩
                If .Height = .MinimumSize.Height And y >= 0 Then Exit Sub
                .Top += y
                .Height -= y
                .Left += x
                .Width -= x

                ' This handle does not raise Re_Size while moving; the new bounds are reported on
                ' MouseUp.
                CorrectWidthHeight()
            End With
        End If
    End Sub

    Private Sub PanelLeftTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftTop.MouseUp
        canLeftTop = False
        ShowSquare()
        Raise_Event()
    End Sub


    Dim canLeftDown As Boolean '允许左下伸缩
    Private Sub PanelLeftDonwn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftDonwn.MouseDown

        canLeftDown = True
    End Sub

    Private Sub PanelLeftDonwn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftDonwn.MouseMove
        If canLeftDown Then
            HideSquare(sender)
            Dim x As Integer = e.X
            Dim y As Integer = e.Y
            With Me
                If .Left <= 0 And x <= 0 Then
                    .Left = 0
                    x = 0
                End If

                ' The bottom edge uses the overshoot rule, and the left edge the zero-floor rule.
                Dim iyB As Integer = ParentPanel.Height - Me.Height
                If iyB <= .Top And y >= 0 Then
                    y = 0
                    .Height -= (.Top - iyB)
                End If
                ' Limits x so that Width never drops below the minimum: Width 100, minimum 40, x
                ' 80 gives x 60, Width 40, Left 60 further right.
                If .Width - x < .MinimumSize.Width Then x = .Width - .MinimumSize.Width
                .Left += x
                .Width -= x
                .Height += y
                CorrectWidthHeight()
            End With
        End If
    End Sub

    Private Sub PanelLeftDonwn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelLeftDonwn.MouseUp
        canLeftDown = False
        ShowSquare()
        Raise_Event()

    End Sub


    Dim canRightTop As Boolean '允许右上伸缩
    Private Sub PanelRightTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightTop.MouseDown

        canRightTop = True
    End Sub

    Private Sub PanelRightTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightTop.MouseMove
        If canRightTop Then
            HideSquare(sender)
            Dim x As Integer = e.X
            Dim y As Integer = e.Y
            With Me
                If .Top <= 0 And y <= 0 Then
                    .Top = 0
                    y = 0
                End If
                ' The top edge follows the top rule and the right edge the overshoot rule; at a
                ' minimum dimension a shrinking drag is ignored.
                Dim ixRight As Integer = ParentPanel.Width - Me.Width
                If ixRight <= .Left And x >= 0 Then
                    x = 0
                    .Width -= (.Left - ixRight)
                End If

                If .Width = .MinimumSize.Width And x >= 0 Then Exit Sub
                If .Height = .MinimumSize.Height And y >= 0 Then Exit Sub
                .Top += y
                .Height -= y
                .Width += x
                CorrectWidthHeight()

            End With
        End If
    End Sub

    Private Sub PanelRightTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightTop.MouseUp
        canRightTop = False
        ShowSquare()

        Raise_Event()
    End Sub


    Dim canRightDown As Boolean '允许右下伸缩
    Private Sub PanelRightDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightDown.MouseDown

        canRightDown = True
    End Sub

    Private Sub PanelRightDown_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightDown.MouseMove
        If canRightDown Then
            Me.HideSquare(sender)
            Dim x As Integer = e.X
            Dim y As Integer = e.Y
            With Me
                ' Both the right and the bottom edge get the overshoot correction before the
                ' deltas are added; there is no minimum-size guard, so shrinking relies on
                ' MinimumSize clamping.
                Dim ixRight As Integer = ParentPanel.Width - Me.Width
                If ixRight <= .Left And x >= 0 Then
                    x = 0
                    .Width -= (.Left - ixRight)
                End If

                Dim iyB As Integer = ParentPanel.Height - Me.Height

                If iyB <= .Top And y >= 0 Then
                    y = 0
                    .Height -= (.Top - iyB)

                End If

                .Height += y
                .Width += x
                CorrectWidthHeight()
                ' The only corner handle that reports bounds on every move.
                Raise_Event()
            End With
        End If
    End Sub

    Private Sub PanelRightDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelRightDown.MouseUp
        canRightDown = False
        ShowSquare()

        Raise_Event()
    End Sub

#End Region

    ''' <summary>
    ''' Keeps PanelMove centred after any size change, whether it comes from a drag or from code:
    ''' Width 300 with PanelMove Width 20 gives Left 140.
    ''' </summary>
    Private Sub UC_ResizeControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        With PanelMove
            .Left = CInt((Me.Width - .Width) / 2)
            .Top = CInt((Me.Height - .Height) / 2)
        End With


        ' Because of this, a resize drag raises Re_Size both here and through Raise_Event.
        RaiseEvent Re_Size(Me.Left, Me.Top, Me.Width, Me.Height)

    End Sub
    Private Function isXP() As Boolean
        ' Reports True when the OS major version is below 6.
        If Environment.OSVersion.Version.Major >= 6 Then
            Return False
        End If
        Return True
    End Function
    Private Sub UC_ResizeControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Older systems get a Fixed3D border; on others the designer's border style stays.
        If isXP() Then
            BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End If


    End Sub

    Private Sub UC_ResizeControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' Only fires for double-clicks on the control's own surface, not on its child panels.
    ''' </summary>
    Private Sub UC_ResizeControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent myDoubleClick()
    End Sub
End Class
