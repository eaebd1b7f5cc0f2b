' Shows and edits the mouse settings used during recording. On Load, Init copies the Config values
' into the controls. OK calls Save to write the controls back into Config and then closes; Cancel
' closes without writing anything. Colors are kept in Config as unsigned integers and turned into
' Color values for the picture boxes and back again. An oval inside a panel previews the hot-spot
' size and color. Every handler catches and logs its own exceptions rather than passing them on.
Imports System.Windows.Forms
Imports System.Drawing
Public Class frmOptions_Cursor
    ''' <summary>
    ''' Sets all captions first and only then calls the Lang layout and alignment helpers, so those
    ''' helpers work on the translated label text.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Try
            Text = Lang.optMouseTitle
            Commform1.Title = Lang.optMouseTitle
            cbAnimateMouseButton.Text = Lang.optMouseAnimateMouseButtons
            cbAnimateMouseClicks.Text = Lang.optMouseAnimateMouseClicks
            lblLeftClickAnimationColor.Text = Lang.optMouseLeftClickColor & Func.Colon
            lblRightClickAnimationColor.Text = Lang.optMouseRightClickColor & Func.Colon
            lblAnimationDuration.Text = Lang.optMouseAnimationDuration & Func.Colon
            cbMouseHotSpot.Text = Lang.optMouseShowHotSpot
            lblMouseHotSpotColor.Text = Lang.optMouseHotSpotColor & Func.Colon
            lblMouseHotSpotRadius.Text = Lang.optMouseHotSpotSize & Func.Colon

            Lang.Layout(lblLeftClickAnimationColor, picLeftClickColor, Nothing, Nothing, Nothing, Nothing)
            Lang.Layout(lblRightClickAnimationColor, picRightClickColor, Nothing, Nothing, Nothing, Nothing)
            ' Runs after both color rows have been laid out, so the two color boxes are lined up
            ' against each other's final positions.
            Lang.Align2Left(picLeftClickColor, picRightClickColor, Nothing, Nothing)
            Lang.Layout(lblAnimationDuration, nudAnimationDuration, Nothing, Nothing, Nothing, Nothing)
            Lang.Layout(lblMouseHotSpotColor, picHotSpotColor, Nothing, Nothing, Nothing, Nothing)
            Lang.Layout(lblMouseHotSpotRadius, lblHotSpotSize, Nothing, Nothing, Nothing, Nothing)
            btnCancel.Title = Lang.btnCancel
            btnOK.Title = Lang.btnOK
            Lang.Align2Right(CommMain1, btnCancel, btnOK, Nothing, Nothing, Nothing)
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
    Private Sub DrawEllipse()
        Try
            Dim hotSpotSize As Integer = TrackBarMouseHotSpotSize.Value
            ' Centres the oval in the panel. For example, a panel 40 wide and a value of 10 give
            ' (40-10)/2 = 15, so the oval sits at (15,15) and is 10 by 10. CInt rounds halves to
            ' even, so a width of 41 gives 15.5, which becomes 16.
            Dim x_y As Integer = CInt((PanelHotSpotSize.Width - hotSpotSize) / 2)
            OvalShapeHotSpotSize.Location = New Point(x_y, x_y)
            OvalShapeHotSpotSize.Size = New Size(hotSpotSize, hotSpotSize)
            lblHotSpotSize.Text = CStr(hotSpotSize)
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
    Private Sub Init()
        Try
            '更新语言
            ChangeLanguageText()
            '初始化 
            cbAnimateMouseButton.Checked = Config.Recording_Mouse_Animate_Button
            cbAnimateMouseClicks.Checked = Config.Recording_Mouse_Animate_Click
            ' If the stored value falls outside the control's Minimum and Maximum, the control
            ' throws. The Catch then logs the error, and the rest of Init is skipped.
            nudAnimationDuration.Value = Config.Recording_Mouse_Animate_Duration
            cbMouseHotSpot.Checked = Config.Recording_Mouse_HotSpot
            TrackBarMouseHotSpotSize.Value = Config.Recording_Mouse_HotSpot_Radius
            ' Called directly because setting Value in code does not raise the Scroll event, so
            ' the preview would otherwise not match the stored radius.
            DrawEllipse()
            picLeftClickColor.BackColor = UInteger2Color(Config.Recording_Mouse_Left_Color)
            picRightClickColor.BackColor = UInteger2Color(Config.Recording_Mouse_Right_Color)
            picHotSpotColor.BackColor = UInteger2Color(Config.Recording_Mouse_Hotspot_Color)
            ' The preview fill takes the color already shown in the box, so the two start out
            ' identical.
            OvalShapeHotSpotSize.FillColor = picHotSpotColor.BackColor
            ' Set explicitly because CheckedChanged does not fire when Checked keeps its designer
            ' value, and then the panel state would not match the checkbox.
            PanelMouseAnimateClick.Enabled = cbAnimateMouseClicks.Checked
            PanelMouseHotspot.Enabled = cbMouseHotSpot.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
    Private Sub Save()
        Try
            '保存Config
            Config.Recording_Mouse_Animate_Button = cbAnimateMouseButton.Checked
            Config.Recording_Mouse_Animate_Click = cbAnimateMouseClicks.Checked
            ' The Decimal from the spinner is narrowed to an unsigned integer for storage.
            Config.Recording_Mouse_Animate_Duration = CUInt(nudAnimationDuration.Value)
            Config.Recording_Mouse_HotSpot = cbMouseHotSpot.Checked
            Config.Recording_Mouse_Left_Color = Color2UInteger(picLeftClickColor.BackColor)
            Config.Recording_Mouse_Right_Color = Color2UInteger(picRightClickColor.BackColor)
            Config.Recording_Mouse_Hotspot_Color = Color2UInteger(picHotSpotColor.BackColor)
            Config.Recording_Mouse_HotSpot_Radius = TrackBarMouseHotSpotSize.Value
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
    Private Sub btnCancel_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Try
            Me.Close()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub


    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            '保存修改
            Save()
            Me.Close()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmOptions_Cursor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Icon = My.Resources.logo
            Init()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all three color boxes. The sender tells which box was clicked, and the
    ''' picked color is written back to that same box.
    ''' </summary>
    Private Sub picColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHotSpotColor.Click, picRightClickColor.Click, picLeftClickColor.Click
        Try
            Dim newColor As Color = GetColor(CType(sender, PictureBox).BackColor)
            CType(sender, PictureBox).BackColor = newColor
            ' Only the hot-spot color has a preview, so only this box also updates the oval.
            If sender Is picHotSpotColor Then
                OvalShapeHotSpotSize.FillColor = newColor
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbAnimateMouseClicks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAnimateMouseClicks.CheckedChanged
        Try
            PanelMouseAnimateClick.Enabled = cbAnimateMouseClicks.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbMouseHotSpot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMouseHotSpot.CheckedChanged
        Try
            PanelMouseHotspot.Enabled = cbMouseHotSpot.Checked
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Raised when the user moves the slider; it redraws the preview and the size label.
    ''' </summary>
    Private Sub TrackBarMouseHotSpotSize_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarMouseHotSpotSize.Scroll
        Try
            DrawEllipse()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
End Class
