''' <summary>
''' Lets the user choose a rectangle on screen and returns it in SelectionRect before the form
''' closes. A left press starts a box, and dragging stretches it. The box can also be set from the
''' width and height number boxes or from a preset size in the combo box. Each move or resize of the
''' box calls ShowSelectionAreaLabel, which places the info panel above the box, places the buttons
''' below it and copies the box size into the number boxes. OK, double-click and the resize
''' control's events accept the box. A right click, Esc or Cancel stores an empty Rectangle instead.
''' </summary>
Public Class frmScreenSelect
    ''' <summary>
    ''' Set to True in Load and back to False in FormClosing, so outside code can tell whether the
    ''' form is open.
    ''' </summary>
    Property isShowed As Boolean = False
    ''' <summary>
    ''' True only between a left mouse-down on the form and the next mouse-up; MouseMove resizes the
    ''' box only while it is set.
    ''' </summary>
    Private canSelection As Boolean = False
    Private start_point As Point
    Private now_point As Point
    Private end_point As Point
    Private rect As UC_Screen_ResizeControl = Nothing
    Private canChangeSizeByNumericUpDown As Boolean = True
    ''' <summary>
    ''' Read once when the form is created; Load uses these to drop presets that do not fit on the
    ''' screen.
    ''' </summary>
    Private ScreenWidth As Int32 = My.Computer.Screen.Bounds.Width
    Private ScreenHeight As Int32 = My.Computer.Screen.Bounds.Height

    ''' <summary>
    ''' Holds the accepted box's location and size, or an empty Rectangle when the selection is
    ''' cancelled.
    ''' </summary>
    Property SelectionRect As New Rectangle


    ''' <summary>
    ''' Takes the text matched by the WIDTHxHEIGHT pattern and splits it on "x", so "HD 1280x720"
    ''' gives 1280 by 720.
    ''' </summary>
    Private Function getSize(ByVal resolutions As String) As Size


        If resolutions <> "" Then
            Dim f1 As String = Tools.regGet(resolutions, "\d+x\d+").Trim
            If f1 <> "" Then
                Dim resolutionSplit As String() = f1.Split("x"c)
                Return New Size(CInt(resolutionSplit(0)), CInt(resolutionSplit(1)))
            End If
        End If

        ' Empty input, or text without a WIDTHxHEIGHT token, falls back to 640 by 480.
        Return New Size(640, 480)

    End Function

    Private Sub frmScreenSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            isShowed = True

            Me.DoubleBuffered = True
            ' The form starts fully transparent, and the Shown handler raises it to 0.9.
            Me.Opacity = 0
            rect = Me.UC_ResizeControl1

            Dim BoundSize As Rectangle = My.Computer.Screen.Bounds()
            Me.nudWidth.Maximum = BoundSize.Width
            Me.nudHeight.Maximum = BoundSize.Height
            ' The number boxes are seeded from the control's current MinimumSize, which is read
            ' before the 70x70 minimum is set below.
            Me.nudWidth.Value = Me.rect.MinimumSize.Width
            Me.nudHeight.Value = Me.rect.MinimumSize.Height


            With Me.cmbSize
                .BeginUpdate()
                .Items.Clear()
                For Each Item As String In Config.StandardRegion
                    Dim d1 As Size = getSize(Item)

                    ' Only presets that fit in both dimensions are listed; for example, 1920x1080
                    ' is dropped on a 1366x768 screen.
                    If d1.Width <= Me.ScreenWidth And d1.Height <= Me.ScreenHeight Then
                        .Items.Add(Item)
                    End If

                Next
                ' Setting index 0 raises SelectedIndexChanged, which sizes the box to the first
                ' preset. The reset below then overrides that size. If no preset fits, this line
                ' throws and the Catch skips the rest of the setup.
                .SelectedIndex = 0
                .EndUpdate()

            End With


            ' The box stays hidden with zero size, and both panels stay hidden, until the first
            ' left press.
            With rect
                .Visible = False
                .Location = New Point(1, 1)
                .Size = New Size(0, 0)
                .MinimumSize = New Size(70, 70)
            End With
            Me.PanelAreaInfo.Visible = False
            Me.PanelButton.Visible = False

        Catch ee As Exception
            Tools.log(ee.ToString, True)
        End Try
    End Sub

    Private Sub frmScreenSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        isShowed = False
    End Sub

    Private Sub frmScreenSelect_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.Opacity = 90 / 100
    End Sub

    Private Sub frmScreenSelect_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                canSelection = True
                ' Each left press throws away the previous box and starts a new zero-size box at
                ' the press point.
                rect.Size = New Size(0, 0)
                start_point = e.Location
                rect.Location = start_point
                rect.Visible = True
                PanelAreaInfo.Visible = True
                PanelButton.Visible = True
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub frmScreenSelect_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If canSelection Then
            now_point = e.Location
            ' The box spans from start_point to the mouse. Dragging left or up moves its
            ' location so that it covers the area that was dragged.
            rect.Location = New Point(Math.Min(now_point.X, start_point.X), Math.Min(now_point.Y, start_point.Y))
            ' For example, a start of (100,100) and a mouse at (40,160) give location (40,100) and
            ' size 60x60.
            rect.Size = New Size(Math.Abs(now_point.X - start_point.X), Math.Abs(now_point.Y - start_point.Y))
        End If
    End Sub

    Private Sub frmScreenSelect_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Releasing any button ends dragging; releasing the right button also cancels and closes.
        canSelection = False
        If e.Button = Windows.Forms.MouseButtons.Right Then
            SelectionRect = New Rectangle
            Close()
        End If
    End Sub

    ''' <summary>
    ''' The info panel goes just above the box's top-left corner, and the button panel goes just
    ''' below the box, aligned to its right edge.
    ''' </summary>
    Private Sub ShowSelectionAreaLabel()
        Try
            Dim gap As Integer = 1

            If rect IsNot Nothing Then

                With PanelAreaInfo
                    .Visible = True
                    Dim Y1 As Int32 = rect.Top - (.Height + gap)
                    ' When there is no room above the box, the panel moves inside the top of the
                    ' box. For example, a 30-pixel panel with the box top at 20 gives -11, which
                    ' becomes 21.
                    If Y1 <= 0 Then Y1 = rect.Top + gap
                    .Location = New Point(rect.Left + gap, Y1)
                    ' Shows the box as "left:top WxH", for example "10:20 300x200".
                    Me.cmbSize.Text = String.Format("{0}:{1} {2}x{3}", rect.Left, rect.Top, rect.Width, rect.Height)
                    Me.canChangeSizeByNumericUpDown = False
                    Me.nudWidth.Value = rect.Width
                    Me.nudHeight.Value = rect.Height
                    Me.canChangeSizeByNumericUpDown = True
                End With

                With PanelButton
                    .Visible = True
                    Dim Y1 As Int32 = rect.Top + rect.Height + gap
                    Dim testHeight As Int32 = Y1 + .Height
                    ' If the buttons would reach the bottom of the screen, they move inside the
                    ' box so their bottom lines up with the box's bottom edge.
                    If testHeight >= My.Computer.Screen.Bounds.Height Then
                        Y1 = rect.Top + rect.Height - .Height
                    End If

                    ' Subtracting the panel width lines up the panel's right edge with the box's
                    ' right edge.
                    .Location = New Point(rect.Left + (rect.Width - .Width), Y1)
                End With

            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub UC_ResizeControl1_Move(sender As Object, e As System.EventArgs) Handles UC_ResizeControl1.Move
        canChangeSizeByNumericUpDown = False
        ShowSelectionAreaLabel()
        canChangeSizeByNumericUpDown = True
    End Sub

    Private Sub UC_ResizeControl1_Re_Size(Left As Int32, Top As Int32, Width As Int32, Height As Int32) Handles UC_ResizeControl1.Re_Size
        ShowSelectionAreaLabel()
    End Sub

    Private Sub UC_ResizeControl1_myDoubleClick() Handles UC_ResizeControl1.myDoubleClick
        ' Accepting stores the box as it stands, even if it still has zero size.
        SelectionRect = New Rectangle(rect.Location, rect.Size)
        Me.Close()
    End Sub
    Dim count As Int64 = 0
    Private bHandled As Boolean = False
    Private Sub TimerNote_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerNote.Tick
        ' The note label switches between yellow and lime on every tick.
        If count Mod 2 = 1 Then
            lblNote.ForeColor = Color.Yellow
        Else
            lblNote.ForeColor = Color.Lime
        End If
        count += 1
    End Sub

    Private Sub frmScreenSelect_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the note label centred horizontally whenever the form resizes.
        lblNote.Left = CInt((Me.Width - lblNote.Width) / 2)
    End Sub

    Private Sub UC_ResizeControl1_myRightMouseClick() Handles UC_ResizeControl1.myRightMouseClick
        SelectionRect = New Rectangle
        Me.Close()
    End Sub

    Private Sub lblAreaInfo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        SelectionRect = New Rectangle(rect.Location, rect.Size)
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SelectionRect = New Rectangle(rect.Location, rect.Size)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        SelectionRect = New Rectangle
        Me.Close()
    End Sub

    Private Sub cmbSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSize.SelectedIndexChanged

        Try

            ' The box moves left or up just enough for the preset to fit on screen. For example,
            ' on a 1920-wide screen with left at 1500, a 640-wide preset moves left to 1280.
            Dim BoundSize As Size = getSize(Me.cmbSize.Text)

            ' A preset larger than the screen in either dimension leaves the box unchanged.
            If BoundSize.Width <= My.Computer.Screen.Bounds.Width And _
               BoundSize.Height <= My.Computer.Screen.Bounds.Height Then


                If BoundSize.Width + Me.rect.Left > My.Computer.Screen.Bounds.Width Then
                    Me.rect.Left = My.Computer.Screen.Bounds.Width - BoundSize.Width
                End If

                If BoundSize.Height + Me.rect.Top > My.Computer.Screen.Bounds.Height Then
                    Me.rect.Top = My.Computer.Screen.Bounds.Height - BoundSize.Height
                End If

                Me.rect.Size = New Size(BoundSize.Width, BoundSize.Height)

            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub nudWidth_ValueChanged(sender As Object, e As EventArgs) Handles nudWidth.ValueChanged
        Try
            If rect IsNot Nothing Then

                Dim tempValue As Int32 = Convert.ToInt32(Me.nudWidth.Value)
                ' As with presets, the box shifts left when the new width would pass the screen's
                ' right edge.
                If tempValue + rect.Left > My.Computer.Screen.Bounds.Width Then
                    rect.Left = My.Computer.Screen.Bounds.Width - tempValue
                End If

                rect.Width = tempValue
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub nudHeight_ValueChanged(sender As Object, e As EventArgs) Handles nudHeight.ValueChanged
        Try
            If rect IsNot Nothing Then

                Dim tempValue As Int32 = Convert.ToInt32(Me.nudHeight.Value)
                ' The box shifts up when the new height would pass the screen's bottom edge.
                If tempValue + rect.Top > My.Computer.Screen.Bounds.Height Then
                    rect.Top = My.Computer.Screen.Bounds.Height - tempValue
                End If

                rect.Height = tempValue
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub TimerOpacity_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerOpacity.Tick
        ' Each tick adds 0.1 to the opacity; once it reaches 0.9, the timer stops and holds the
        ' opacity at 0.9.
        Dim dTemp As Double = Me.Opacity + 0.1
        If dTemp >= 90 / 100 Then
            Me.TimerOpacity.Enabled = False
            Me.Opacity = 90 / 100
        Else
            Me.Opacity = dTemp
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Try
            Select Case keyData
                ' Esc cancels the same way as the Cancel button: it stores an empty Rectangle and
                ' closes.
                Case Keys.Escape
                    SelectionRect = New Rectangle
                    Me.Close()
            End Select
        Catch
        End Try
    End Function

End Class
