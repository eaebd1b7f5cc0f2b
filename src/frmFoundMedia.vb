Public Class frmFoundMedia
    ''' <summary>
    ''' sw and sh hold the screen's working-area size, read when the form is created; both slide
    ''' animations place the form against its bottom-right corner.
    ''' </summary>
    Dim sw As Integer = My.Computer.Screen.WorkingArea.Width
    Dim sh As Integer = My.Computer.Screen.WorkingArea.Height

    Public Sub New(ByVal url As String)

        InitializeComponent()

        Try

            ' The prefix check is case-sensitive; the URL keeps its original
            ' case.
            If url.StartsWith("rtmpdump") Then
                url = url.Trim
                url = url.Replace("rtmpdump -r", "").Trim
            End If

            ' This check runs after the rtmpdump branch, so an http address left after stripping
            ' is converted too.
            If url.StartsWith("http") Then
                url = GarvoVia.GarvoVia.getYouTubeWatchUrlFromGetVideoInfoUrl(url)
            End If

            rtbUrl.Text = url

            Me.Left = sw - Me.Width
            ' Top = sh puts the form just below the working area, hidden until Shown slides it up.
            Me.Top = sh
            Me.Text = Lang.downloadFoundMediaFile
            Commform1.Title = Lang.downloadFoundMediaFile
            Me.Icon = My.Resources.Resources.logo

            cbNotShowAgain.Text = Lang.commDontShowAgain


        Catch ex As Exception
            Tools.log(ex.ToString, True)

        End Try
    End Sub
    Private Sub frmFoundMedia_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            Me.Left = sw - Me.Width

            ' The form rises in 10-pixel steps with no delay; if Height isn't a multiple of 10 it
            ' stops short, e.g. sh=1000, Height=155 ends at Top=850, leaving 5 pixels hidden.
            For i As Integer = sh To (sh - Me.Height) Step -10
                Me.Top = i
            Next

            TimerCloseMe.Enabled = True

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub TimerCloseMe_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCloseMe.Tick
        Try
            ' The timer is stopped first so Tick can't fire again while the form slides out.
            TimerCloseMe.Enabled = False

            For i As Integer = (sh - Me.Height) To sh Step 10
                Me.Top = i
            Next

            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbNotShowAgain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNotShowAgain.CheckedChanged
        Try
            ' A ticked box means "don't show", so the setting stores the opposite.
            Config.RecordShowNotice = (Not cbNotShowAgain.Checked)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rtbUrl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbNotShowAgain.MouseEnter, rtbUrl.MouseEnter
        Try
            ' Hovering the URL box or checkbox pauses auto-close, and MouseLeave starts it again.
            TimerCloseMe.Enabled = False
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rtbUrl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbNotShowAgain.MouseLeave, rtbUrl.MouseLeave
        Try
            TimerCloseMe.Enabled = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub


    Private Sub rtbUrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbUrl.Click
        Try
            ' Clicking the URL doesn't close this popup.
            frmMain.ActiveMe()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
