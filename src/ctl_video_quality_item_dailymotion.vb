' A clickable tile for one Dailymotion video quality choice that shows a description, a resolution
' label and an icon, and reports when it becomes selected. Assigning VideoFormat fills the labels
' and picture, while Selected sets the check mark, cursor and back color and raises
' SelectedChanged. The mouse and click handlers are wired to the tile and to each child control,
' so the whole surface acts as one target. A click only turns the selection on, so any other tiles
' have to be cleared by code that sets their Selected to False.
Imports GarvoVia

Public Class ctl_video_quality_item_dailymotion

    Event SelectedChanged(sender As ctl_video_quality_item_dailymotion, e As EventArgs)
    ''' <summary>
    ''' The HD720p default does not run the setter, so the labels and picture keep their designer
    ''' content until VideoFormat is assigned.
    ''' </summary>
    Private _VideoFormat As DailymotionVideoFormat = DailymotionVideoFormat.HD720p
    Public Property VideoFormat() As DailymotionVideoFormat
        Get
            Return Me._VideoFormat
        End Get
        Set(ByVal value As DailymotionVideoFormat)
            Me._VideoFormat = value
            ' For example, HQ shows the HQ description, "480P" and the hq icon. A value not listed
            ' here is stored, but the previous text and image stay in place.
            Select Case Me._VideoFormat
                Case DailymotionVideoFormat.HD1080p
                    Me.lblDesc.Text = Lang.downloadFormat_dyHD1080p
                    Me.lblResolution.Text = "1080P"
                    Me.picFormat.Image = My.Resources.video_quality_hd
                Case DailymotionVideoFormat.HD720p
                    Me.lblDesc.Text = Lang.downloadFormat_dyHD720p
                    Me.lblResolution.Text = "720P"
                    Me.picFormat.Image = My.Resources.video_quality_hd
                Case DailymotionVideoFormat.HQ
                    Me.lblDesc.Text = Lang.downloadFormat_dyHQ
                    Me.lblResolution.Text = "480P"
                    Me.picFormat.Image = My.Resources.video_quality_hq
                Case DailymotionVideoFormat.SD
                    Me.lblDesc.Text = Lang.downloadFormat_dySD
                    Me.lblResolution.Text = "380P"
                    Me.picFormat.Image = My.Resources.video_quality_sd
                Case DailymotionVideoFormat.LD
                    Me.lblDesc.Text = Lang.downloadFormat_dyLD
                    Me.lblResolution.Text = "240P"
                    Me.picFormat.Image = My.Resources.video_quality_ld
                Case Else
            End Select

            ' This runs after both labels have their new text, so the layout is computed from the
            ' current strings.
            Lang.Layout(Me.lblDesc, Me.lblResolution, Nothing, Nothing, Nothing, Nothing)
        End Set
    End Property


    Private _Selected As Boolean = False
    Public Property Selected() As Boolean
        Get
            Return Me._Selected
        End Get
        Set(ByVal value As Boolean)
            Me._Selected = value
            Me.picSelected.Visible = Me._Selected


            Me.SuspendLayout()
            ' A selected tile gets the default cursor and an unselected one gets the hand, so only
            ' tiles that can still be chosen look clickable.
            If Me._Selected Then
                Me.Cursor = Cursors.Default
                Me.BackColor = colorDownloadVideoFormat_Selected
            Else
                Me.Cursor = Cursors.Hand
                Me.BackColor = colorDownloadVideoFormat_Normal
            End If
            Me.ResumeLayout()


            ' This is raised on every assignment, including False and unchanged values, and it
            ' passes Nothing as the event arguments.
            RaiseEvent SelectedChanged(Me, Nothing)

        End Set
    End Property


    ''' <summary>
    ''' The hover color applies only to unselected tiles, so it never overwrites the selected color.
    ''' </summary>
    Private Sub me_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, lblDesc.MouseEnter, lblResolution.MouseEnter, picSelected.MouseEnter, picFormat.MouseEnter
        If Not Me.Selected Then
            Me.BackColor = colorDownloadVideoFormat_MouseEnter
        End If
    End Sub
    Private Sub me_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, lblDesc.MouseLeave, lblResolution.MouseLeave, picSelected.MouseLeave, picSelected.MouseLeave, picFormat.MouseLeave
        If Not Me.Selected Then
            Me.BackColor = colorDownloadVideoFormat_Normal
        End If
    End Sub

    Private Sub me_Click(sender As Object, e As EventArgs) Handles Me.Click, lblDesc.Click, lblResolution.Click, picSelected.Click, picFormat.Click
        If Not Me.Selected Then
            Me.Selected = True
        End If
    End Sub
End Class
