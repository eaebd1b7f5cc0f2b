''' <summary>
''' Shows a confirmation dialog of recording hotkey tips. On load it localizes its text, sizes the
''' form by registration state, and in trial mode shows either the stop/pause hotkey labels or a
''' trial label depending on whether hotkeys are enabled, then beeps. The OK button saves the
''' show-again choice and closes the form.
''' </summary>
Public Class frmRecordingTips
    Private Sub frmRecordingTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '----------------------------------------------------------------
        Me.Text = Lang.commConfirmation
        Me.Icon = My.Resources.logo

        Commform1.Title = Me.Text

        Dim frmSizeOld As New Size(482, 176)
        ' This size is 52 pixels taller than the first, leaving room for the trial-limitations
        ' group box shown only when unregistered.
        Dim frmSizeNew As New Size(482, 228)

        If Reg.Registered Then
            Me.Size = frmSizeOld
            Me.lblTrialVersion.Visible = False
            Me.lblStop.Visible = True
            Me.lblPause.Visible = True
            Me.GroupBoxUnreg.Visible = False

        Else
            Me.Size = frmSizeNew
            Me.GroupBoxUnreg.Visible = True
            Me.lblLimitation.Text = Lang.trialLimitation3
            Me.GroupBoxUnreg.Text = Lang.trialLimitedOfTrialVersion

            ' When hotkeys are disabled, the trial label takes the place of the stop and pause
            ' hotkey labels.
            If Config.HotkeyEnable = True Then

                Me.lblTrialVersion.Visible = False
                Me.lblStop.Visible = True
                Me.lblPause.Visible = True
            Else

                Me.lblTrialVersion.Visible = True
                Me.lblStop.Visible = False
                Me.lblPause.Visible = False
            End If

        End If

        '----------------------------------------------------------------
        Me.cbShowAgain.Text = Lang.commDontShowAgain
        Me.cbShowAgain.ForeColor = Config.ColorDontShowThisAgain
        Me.btnOK.Title = Lang.btnOK
        ' The bracketed tokens in the localized text are replaced by the configured hotkey names.
        Me.lblStop.Text = Lang.recordTipsHotkey_Stop.Replace("[#F7#]", Config.HotkeyStop)
        Me.lblPause.Text = Lang.recordTipsHotkey_Pause.Replace("[#F10#]", Config.HotkeyPause)
        Me.lblTrialVersion.Text = Lang.trialTitle

        '----------------------------------------------------------------
        Beep()
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        ' A checked box stores False, so the tips are skipped next time.
        Config.Recording_ShowHotkeyTips = Not Me.cbShowAgain.Checked
        Me.Close()
    End Sub

End Class
