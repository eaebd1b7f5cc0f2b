' A clickable tile for one Vimeo video quality choice that shows a description and an icon, and
' reports when it becomes selected. VideoFormat fills the label and picture, and Selected sets the
' check mark, cursor and back color and raises SelectedChanged. The mouse handlers on the tile and
' its children make the whole surface respond as one target.
Imports GarvoVia

Public Class ctl_video_quality_item_vimeo

    Event SelectedChanged(sender As ctl_video_quality_item_vimeo, e As EventArgs)
    Private _VideoFormat As VimeoVideoFormat = VimeoVideoFormat.HD720p
    Public Property VideoFormat() As VimeoVideoFormat
        Get
            Return Me._VideoFormat
        End Get
        Set(ByVal value As VimeoVideoFormat)
            Me._VideoFormat = value
            ' Only HD720p and SD change the display. Any other value is stored, but the text and
            ' image stay as they were.
            Select Case Me._VideoFormat
                Case VimeoVideoFormat.HD720p
                    Me.lblDesc.Text = Lang.downloadFormat_dyHD720p
                    Me.picFormat.Image = My.Resources.video_quality_hd
                Case VimeoVideoFormat.SD
                    Me.lblDesc.Text = Lang.downloadFormat_dySD
                    Me.picFormat.Image = My.Resources.video_quality_sd
                Case Else
            End Select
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
            If Me._Selected Then
                Me.Cursor = Cursors.Default
                Me.BackColor = colorDownloadVideoFormat_Selected
            Else
                Me.Cursor = Cursors.Hand
                Me.BackColor = colorDownloadVideoFormat_Normal
            End If
            Me.ResumeLayout()


            ' This fires on every assignment, including False, so listeners that care only about
            ' selection should check Selected. The event arguments are Nothing.
            RaiseEvent SelectedChanged(Me, Nothing)

        End Set
    End Property


    Private Sub me_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, lblDesc.MouseEnter, picSelected.MouseEnter, picFormat.MouseEnter
        If Not Me.Selected Then
            Me.BackColor = colorDownloadVideoFormat_MouseEnter
        End If
    End Sub
    Private Sub me_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, lblDesc.MouseLeave, picSelected.MouseLeave, picSelected.MouseLeave, picFormat.MouseLeave
        If Not Me.Selected Then
            Me.BackColor = colorDownloadVideoFormat_Normal
        End If
    End Sub

    ''' <summary>
    ''' A click only moves the tile from unselected to selected, and clicking a tile that is already
    ''' selected does nothing.
    ''' </summary>
    Private Sub me_Click(sender As Object, e As EventArgs) Handles Me.Click, lblDesc.Click, picSelected.Click, picFormat.Click
        If Not Me.Selected Then
            Me.Selected = True
        End If
    End Sub
End Class
