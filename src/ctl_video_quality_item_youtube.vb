' Shows one YouTube download format as a selectable row: a format image, a description label, and
' radio buttons for that format's resolutions, lined up right to left so they end at the selection
' marker. Setting VideoFormat sets the image and label, then rebuilds the buttons from one of the
' resolution arrays. VideoResolution and the buttons' CheckedChanged handler keep the stored text
' and the checked button in step. Setting Selected repaints the row and raises SelectedChanged,
' and clicking any part of an unselected row sets it.
Imports GarvoVia

Public Class ctl_video_quality_item_youtube
    Public Event SelectedChanged(sender As ctl_video_quality_item_youtube, e As EventArgs)

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub AlignRight(item1 As Control, item2 As Control)
        ' Puts item2's right edge on item1's left edge, so the two sit side by side with no gap.
        item2.Left = item1.Left - item2.Width
    End Sub

    ''' <summary>
    ''' Finds a button by the "RadioButton" + index name that addCheckBox gives it, and returns
    ''' Nothing when no control has that name.
    ''' </summary>
    Private Function getCheckboxByID(id As Integer) As RadioButton
        Dim targetName As String = "RadioButton" + id.ToString()
        For Each item As Control In Controls
            If item.Name = targetName Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the newly checked button acts; storing its text goes through the VideoResolution
    ''' setter, which finds this same button by its text and checks it again.
    ''' </summary>
    Private Sub VideoResolution_CheckedChanged(sender As RadioButton, e As EventArgs)
        If sender.Checked Then
            For Each cb As Control In Me.Controls
                If cb.Name.Contains("ctl_checkbox") Then
                    If cb IsNot sender Then
                        DirectCast(cb, RadioButton).Checked = False
                    End If
                End If
            Next
            VideoResolution = sender.Text
        End If
    End Sub

    ''' <summary>
    ''' Buttons are first added in array order and then placed from the right: the last one ends at
    ''' picSelected.Left, and each earlier one ends where the next one starts. For example, with
    ''' picSelected.Left = 300, button 1 at 50 wide and button 0 at 60 wide, button 1 starts at 250
    ''' and button 0 at 190, so the array reads left to right on screen.
    ''' </summary>
    Private Sub addCheckBox(resolutions As String())
        SuspendLayout()

        Dim cb As RadioButton
        For i As Integer = 0 To resolutions.Length - 1
            cb = New RadioButton
            With cb
                .Text = resolutions(i)
                .Name = "RadioButton" + i.ToString
                .AutoSize = True
                .AutoEllipsis = True
                Dim g As Graphics = CreateGraphics()
                Dim textSize As SizeF = g.MeasureString(.Name, Me.Font)
                g.Dispose()
                .Anchor = AnchorStyles.Right
                .Top = (Height - .Height) / 2
                .Width = textSize.Width - 20
                AddHandler .CheckedChanged, AddressOf VideoResolution_CheckedChanged
                AddHandler .MouseEnter, AddressOf me_MouseEnter
                AddHandler .MouseLeave, AddressOf me_MouseLeave
                AddHandler .Click, AddressOf me_Click
            End With
            Me.Controls.Add(cb)
        Next

        ' Every array this control passes in has at least one entry; with an empty array,
        ' getCheckboxByID(-1) would return Nothing here.
        AlignRight(Me.picSelected, getCheckboxByID(resolutions.Length - 1))
        For i As Integer = resolutions.Length - 1 To 1 Step -1
            AlignRight(getCheckboxByID(i), getCheckboxByID(i - 1))
        Next

        ResumeLayout()
    End Sub

    Private Sub AddVideoResolutionOptions(format As YouTubeVideoFormat)
        SuspendLayout()
        ' Goes from the last index down so that removing a control does not shift the indexes
        ' still to be visited.
        For i As Integer = Controls.Count - 1 To 0 Step -1
            Dim item As Control = Controls(i)
            If item.Name.Contains("RadioButton") Then
                Controls.Remove(item)
                item.Dispose()
            End If
        Next

        Select Case format
            Case YouTubeVideoFormat.MP4HD
                addCheckBox(videoResolutionHD)
            Case YouTubeVideoFormat.MP4
            Case YouTubeVideoFormat.WebM
                addCheckBox(videoResolutionWEBM)
            Case YouTubeVideoFormat.FLV
                addCheckBox(videoResolutionFLV)
            Case YouTubeVideoFormat._3GP
                addCheckBox(videoResolution3GP)
            Case YouTubeVideoFormat._3D
                addCheckBox(videoResolution3D)
            Case YouTubeVideoFormat._4K
                addCheckBox(videoResolution4K)
        End Select
        ' Centres the label vertically in the row after the buttons are rebuilt.
        lblFormatDesc.Top = (Height - lblFormatDesc.Height) / 2
        ResumeLayout()
    End Sub


    ''' <summary>
    ''' Each array lists the resolution texts for one format, in the left-to-right order the buttons
    ''' appear.
    ''' </summary>
    Dim videoResolution4K As String() = {"4K"}
    Dim videoResolutionHD As String() = {"1080P", "720P"}
    Dim videoResolutionWEBM As String() = {"1080P", "720P", "480P", "360P"}
    Dim videoResolutionFLV As String() = {"480P", "360P", "270P", "240P"}
    Dim videoResolution3GP As String() = {"240P", "144P"}
    Dim videoResolution3D As String() = {"720P", "520P", "360P", "240P"}
    Dim _VideoResolution As String = ""
    Property VideoResolution() As String
        Get
            Return _VideoResolution
        End Get
        Set(value As String)
            _VideoResolution = value
            Dim find As Boolean = False
            If _VideoResolution <> "" Then
                For Each item As Control In Controls
                    If item.Name.Contains("RadioButton") Then
                        If DirectCast(item, RadioButton).Text = _VideoResolution Then
                            DirectCast(item, RadioButton).Checked = True
                            find = True
                        End If
                    End If
                Next
            End If

            If Not find Then
                ' This loop only tests whether any resolution button exists, so a row with no
                ' buttons keeps the unmatched value.
                For Each item As Control In Controls
                    If item.Name.Contains("RadioButton") Then
                        getCheckboxByID(0).Checked = True
                        _VideoResolution = getCheckboxByID(0).Text
                        Exit For
                    End If
                Next
            End If

        End Set
    End Property

    Dim _VideoFormat As YouTubeVideoFormat = YouTubeVideoFormat.MP4
    Property VideoFormat() As YouTubeVideoFormat
        Get
            Return _VideoFormat
        End Get
        Set(ByVal value As YouTubeVideoFormat)
            _VideoFormat = value

            With picFormat
                Select Case _VideoFormat
                    Case YouTubeVideoFormat.MP4HD
                        .Image = My.Resources.video_quality_hd
                        lblFormatDesc.Text = Lang.downloadFormat_ytHD
                    Case YouTubeVideoFormat.MP4
                        .Image = My.Resources.video_quality_mp4
                        lblFormatDesc.Text = Lang.downloadFormat_ytMP4
                    Case YouTubeVideoFormat.WebM
                        .Image = My.Resources.video_quality_webm
                        lblFormatDesc.Text = Lang.downloadFormat_ytWebM
                    Case YouTubeVideoFormat.FLV
                        .Image = My.Resources.video_quality_flv
                        lblFormatDesc.Text = Lang.downloadFormat_ytFLV
                    Case YouTubeVideoFormat._3GP
                        .Image = My.Resources.video_quality_3gp
                        lblFormatDesc.Text = Lang.downloadFormat_yt3GP
                    Case YouTubeVideoFormat._3D
                        .Image = My.Resources.video_quality_3d
                        lblFormatDesc.Text = Lang.downloadFormat_yt3D
                    Case YouTubeVideoFormat._4K
                        .Image = My.Resources.video_quality_4k
                        lblFormatDesc.Text = Lang.downloadFormat_yt4K
                End Select
                AddVideoResolutionOptions(_VideoFormat)
            End With
        End Set
    End Property


    Dim _Selected As Boolean = False
    Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            _Selected = value
            Me.picSelected.Visible = _Selected
            SuspendLayout()

            If _Selected Then
                Cursor = Cursors.Default
                BackColor = Func.colorDownloadVideoFormat_Selected
            Else
                Cursor = Cursors.Hand
                BackColor = Func.colorDownloadVideoFormat_Normal
            End If
            For Each item As Control In Me.Controls
                item.BackColor = BackColor
            Next

            ' Setting an empty resolution to itself runs the setter's fallback, which checks the
            ' first button.
            If VideoResolution = "" Then
                VideoResolution = VideoResolution
            End If
            ResumeLayout()
            RaiseEvent SelectedChanged(Me, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Hover colouring applies only to an unselected row; a selected row keeps the colour the
    ''' Selected setter gave it.
    ''' </summary>
    Private Sub me_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, lblFormatDesc.MouseEnter, picFormat.MouseEnter, picSelected.MouseEnter
        If Not Selected Then
            BackColor = Func.colorDownloadVideoFormat_MouseEnter
            For Each item As Control In Me.Controls
                item.BackColor = BackColor
            Next
        End If
    End Sub

    Private Sub me_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave, lblFormatDesc.MouseLeave, picFormat.MouseLeave, picSelected.MouseLeave
        If Not Selected Then
            BackColor = Func.colorDownloadVideoFormat_Normal
            For Each item As Control In Me.Controls
                item.BackColor = BackColor
            Next
        End If
    End Sub

    ''' <summary>
    ''' A click can only select the row, never unselect it. The resolution buttons are wired to this
    ''' handler too, so picking a resolution also selects the row.
    ''' </summary>
    Private Sub me_Click(sender As Object, e As EventArgs) Handles MyBase.Click, lblFormatDesc.Click, picFormat.Click, picSelected.Click
        If Not Selected Then
            Selected = True
        End If
    End Sub

End Class
