''' <summary>
''' Shows a tip window that fades in, stays visible for a while, then fades out and closes on its
''' own. The load handler starts it fully transparent, removes its shadow, fills in localized
''' captions and starts TimerShow. TimerShow raises the opacity step by step and, once it is fully
''' visible, hands off to TimerClose. TimerClose waits out closeCountDown ticks and then fades the
''' window to closing. Closing restores the shadow and clears the main form's reference to this
''' window.
''' </summary>
Public Class frmFloatTips
    ''' <summary>
    ''' Number of TimerClose ticks the tip stays fully opaque. With 3, the fourth tick begins the
    ''' fade-out.
    ''' </summary>
    Dim closeCountDown As Integer = 3
    Private Sub frmRecordRadioTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo
            ' Starting at zero lets TimerShow fade the window in from invisible.
            Me.Opacity = 0
            Tools.Shadow.CancelShadow(Me.Handle)

            frmMain.ActiveMe()
            cbDontShow.Text = Lang.commDontShowAgain
            btnClose.Text = Lang.btnClose
            lblTitle.Text = Lang.downloadFormat_HowToSetting
            ' Right-aligns the close link inside panel p with a 5-pixel margin.
            btnClose.Left = p.Width - btnClose.Width - 5

            TimerShow.Enabled = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmRecordRadioTips_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Restores the shadow that the load handler removed.
            Tools.Shadow.SetShadow(Me.Handle)
            frmMain.formFloatTips = Nothing
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub TimerShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShow.Tick
        Try
            Dim tmpOpacity As Double = Me.Opacity + Func.OpacityStep
            ' A step can overshoot past 1, so opacity is clamped, and the timers swap only once
            ' the window is fully visible.
            If tmpOpacity >= 1 Then
                Me.Opacity = 1
                TimerShow.Enabled = False
                TimerClose.Enabled = True
            Else
                Me.Opacity = tmpOpacity
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub TimerClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        Try
            If closeCountDown = 0 Then
                ' Once the countdown reaches zero, the interval drops to 1 ms so the fade-out runs
                ' as fast as the timer allows.
                TimerClose.Interval = 1
                Me.Opacity = Me.Opacity - Func.OpacityStep
                ' Stops at or below one step rather than at zero, so the next decrement never goes
                ' below zero.
                If Me.Opacity <= Func.OpacityStep Then
                    TimerClose.Enabled = False
                    Me.Close()
                End If
            Else
                closeCountDown -= 1
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnClose.LinkClicked
        Try
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDontShow.CheckedChanged
        Try
            ' The value is inverted: checking "don't show again" turns the tip setting off.
            Config.VideoFormatShowEnableTips = Not cbDontShow.Checked
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
