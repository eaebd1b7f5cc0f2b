''' <summary>
''' Counts down from ten on each Timer1 tick and shows the remaining count in the label. When the
''' count reaches zero, or when Shutdown is clicked, it stops the timer, hides itself and calls
''' frmMain.ExitApplication(True). Cancel closes the form, and closing always stops the timer so no
''' later tick can trigger the exit.
''' </summary>
Public Class frmShutdownTips
    ''' <summary>
    ''' Ticks left before the exit.
    ''' </summary>
    Dim shutdown_count As Int16 = 10
  
    Private Sub frmRecordingStartTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo
            Me.Text = Lang.commConfirmation
            Commform1.Title = Me.Text
            btnCancel.Title = Lang.btnCancel
            btnShutdown.Title = Lang.btnShutDown
            Lang.Align2Right(CommMain1, btnCancel, btnShutdown, Nothing, Nothing, Nothing)
            ' Reset on each load so a reused form restarts from ten.
            shutdown_count = 10
            Beep()
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Sub frmRecordingStartTips_Closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        Try
            Timer1.Enabled = False
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Decrementing before the test shows 9 down to 1, so the tenth tick exits.
            shutdown_count -= 1
            If shutdown_count = 0 Then
                Timer1.Enabled = False
                Hide()
                frmMain.ExitApplication(True)
            Else
                ' The [#10#] placeholder becomes the remaining count, for example 7.
                lblContent.Text = Lang.commShutdownTips.Replace("[#10#]", CStr(CInt(shutdown_count)))
            End If
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Try
            Me.Close()
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Sub btnShutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShutdown.MyClick
        Try
            ' Stopped first so a pending tick cannot call ExitApplication a second time.
            Timer1.Enabled = False
            Me.Hide()
            frmMain.ExitApplication(True)
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub
End Class
