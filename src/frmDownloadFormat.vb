' Lets the user pick a preferred download format for YouTube, Dailymotion, Vimeo, Youku and Vevo,
' with one tab per site. The constructor opens the tab for the requested site and restores the
' saved window size. Load fills each tab's items from Config and wires their SelectedChanged
' events, so that at most one item per tab stays selected. OK writes the selections, the YouTube
' resolutions and the confirm flag back to Config, while Cancel writes none of them. FormClosing
' stores the size and location in either case.
Imports GarvoVia

Public Class frmDownloadFormat

    Public Sub New(ByVal website As VideoFormatWebsites)
        Try
            InitializeComponent()
            ' The tab index is the enum's integer value, so the tab order must match the
            ' VideoFormatWebsites order. Handles clauses are wired inside InitializeComponent, so
            ' a real index change here already raises SelectedIndexChanged and sets the site logo.
            tabControl.SelectedIndex = CInt(website)

            If Not (Config.SizeDownloadFormat.IsEmpty) Then
                ' The saved size is applied only when both dimensions are strictly larger than
                ' MinimumSize. For example, with a minimum of 400x300, a saved 500x300 is ignored
                ' because its height is not greater, and the designer size is kept.
                If Config.SizeDownloadFormat.Width > Me.MinimumSize.Width AndAlso Config.SizeDownloadFormat.Height > Me.MinimumSize.Height _
                    Then Me.Size = Config.SizeDownloadFormat
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs from Load, so the title, captions and checkbox text are refreshed from Lang each time
    ''' the form is shown.
    ''' </summary>
    Private Sub ChangeLanguageText()
        Try
            Me.Icon = My.Resources.Resources.logo
            Me.Text = App.Name
            Me.Commform1.Title = Me.Text
            Me.lblDesc.Text = Lang.downloadFormat_Title

            Me.btnOK.Title = Lang.btnOK
            Me.btnCancel.Title = Lang.btnCancel
            Me.ckDontShowAgain.Text = Lang.commDontShowAgain
            Lang.Align2Right(Me.CommMain1, Me.btnCancel, Me.btnOK, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmDownloadFormat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on OK, Cancel or the close box alike. The constructor reads this size back the next
        ' time the form opens. Location is stored but not read back here, because Load centres the
        ' form on its owner instead.
        Config.SizeDownloadFormat = Me.Size
        Config.LocationDownloadFormat = Me.Location
    End Sub

    Private Sub frmDownloadFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.TopMost = True
            Me.ChangeLanguageText()
            ' The checkbox is the inverse of VideoFormatConfirm, and btnOK_MyClick writes the
            ' inverse back.
            Me.ckDontShowAgain.Checked = Not Config.VideoFormatConfirm

            ' The cast is strict: every child of the tab must be this item type, or the exception
            ' skips the rest of Load.
            For Each ctl_youtube As ctl_video_quality_item_youtube In Me.tabYouTube.Controls
                ' The handler is attached before Selected is set below. If setting Selected raises
                ' SelectedChanged, the preselected item then clears its siblings through the same
                ' path as a click.
                AddHandler ctl_youtube.SelectedChanged, AddressOf YouTube_FormatItemSelectedChanged

                Select Case ctl_youtube.VideoFormat
                    Case YouTubeVideoFormat.MP4_HD
                        ctl_youtube.VideoResolution = Config.YouTubeHDResolution
                    ' MP4 and WebM_HD have empty branches, so no stored resolution is pushed into
                    ' those items.
                    Case YouTubeVideoFormat.MP4
                    Case YouTubeVideoFormat.WEBM
                        ctl_youtube.VideoResolution = Config.YouTubeWEBMResolution
                    Case YouTubeVideoFormat.FLV
                        ctl_youtube.VideoResolution = Config.YouTubeFLVResolution
                    Case YouTubeVideoFormat.MP4_3G
                        ctl_youtube.VideoResolution = Config.YouTube3GPResolution
                    Case YouTubeVideoFormat.MP4_3D
                        ctl_youtube.VideoResolution = Config.YouTube3DResolution
                    Case YouTubeVideoFormat.WebM_HD
                        'NOT NEED
                End Select

                If ctl_youtube.VideoFormat = Config.YouTubeVideoFormat Then
                    ctl_youtube.Selected = True
                End If
            Next

            For Each ctl_dailymotion As ctl_video_quality_item_dailymotion In Me.tabDailymotion.Controls
                AddHandler ctl_dailymotion.SelectedChanged, AddressOf Dailymotion_FormatItemSelectedChanged
                If ctl_dailymotion.VideoFormat = Config.DailymotionVideoFormat Then
                    ctl_dailymotion.Selected = True
                End If
            Next

            For Each ctl_vimeo As ctl_video_quality_item_vimeo In Me.tabVimeo.Controls
                AddHandler ctl_vimeo.SelectedChanged, AddressOf Vimeo_FormatItemSelectedChanged
                If ctl_vimeo.VideoFormat = Config.VimeoVideoFormat Then
                    ctl_vimeo.Selected = True
                End If
            Next

            ' The Youku and Vevo tabs reuse the Vimeo item type, and their handlers cast to it as
            ' well.
            For Each ctl_youku As ctl_video_quality_item_vimeo In Me.tabYouKu.Controls
                AddHandler ctl_youku.SelectedChanged, AddressOf YouKu_FormatItemSelectedChanged

                If ctl_youku.VideoFormat = Config.YoukuVideoFormat Then
                    ctl_youku.Selected = True
                End If
            Next

            For Each ctl_vevo As ctl_video_quality_item_vimeo In Me.tabVevo.Controls
                AddHandler ctl_vevo.SelectedChanged, AddressOf Vevo_FormatItemSelectedChanged

                If ctl_vevo.VideoFormat = Config.VevoVideoFormat Then
                    ctl_vevo.Selected = True
                End If
            Next
            If Me.Owner IsNot Nothing Then
                ' "/" yields a Double that is rounded to Integer on assignment. For example, with
                ' an owner Left of 100 and Width of 800 and a form Width of 301, (800-301)/2 =
                ' 249.5 rounds to 250, so Left becomes 350. If the form is wider than the owner,
                ' the offset is negative.
                Me.Left = Me.Owner.Left + ((Me.Owner.Width - Me.Width) / 2)
                Me.Top = Me.Owner.Top + ((Me.Owner.Height - Me.Height) / 2)
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub YouTube_FormatItemSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Late-bound access through Object. Only a newly selected item triggers the sweep.
            ' Clearing the siblings may raise their own events, but those see Selected = False and
            ' stop, so there is no recursion. Deselecting the sole selected item leaves the tab
            ' with nothing selected.
            If sender.Selected Then
                For Each ctl_youtube As ctl_video_quality_item_youtube In Me.tabYouTube.Controls
                    If ctl_youtube IsNot sender Then ctl_youtube.Selected = False
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Dailymotion_FormatItemSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same single-selection rule as the YouTube handler, applied to the Dailymotion tab.
            If sender.Selected Then
                For Each item As ctl_video_quality_item_dailymotion In Me.tabDailymotion.Controls
                    If item IsNot sender Then item.Selected = False
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Vimeo_FormatItemSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same single-selection rule, applied to the Vimeo tab.
            If sender.Selected Then
                For Each item As ctl_video_quality_item_vimeo In Me.tabVimeo.Controls
                    If item IsNot sender Then item.Selected = False
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub YouKu_FormatItemSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same rule for the Youku tab, whose items use the Vimeo item type.
            If sender.Selected Then
                For Each item As ctl_video_quality_item_vimeo In Me.tabYouKu.Controls
                    If item IsNot sender Then item.Selected = False
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Vevo_FormatItemSelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same rule for the Vevo tab, whose items also use the Vimeo item type.
            If sender.Selected Then
                For Each item As ctl_video_quality_item_vimeo In Me.tabVevo.Controls
                    If item IsNot sender Then item.Selected = False
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnCancel_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Try
            ' Setting DialogResult closes the dialog without touching the format settings.
            ' FormClosing still saves the size and location.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            ' Resolutions are saved from every YouTube item, whether or not it is selected. The
            ' format itself comes only from the selected item.
            For Each ctl_youtube As ctl_video_quality_item_youtube In Me.tabYouTube.Controls
                Select Case ctl_youtube.VideoFormat
                    Case YouTubeVideoFormat.MP4_HD
                        Config.YouTubeHDResolution = ctl_youtube.VideoResolution
                    Case YouTubeVideoFormat.MP4
                    Case YouTubeVideoFormat.WEBM
                        Config.YouTubeWEBMResolution = ctl_youtube.VideoResolution
                    Case YouTubeVideoFormat.FLV
                        Config.YouTubeFLVResolution = ctl_youtube.VideoResolution
                    Case YouTubeVideoFormat.MP4_3G
                        Config.YouTube3GPResolution = ctl_youtube.VideoResolution
                    Case YouTubeVideoFormat.MP4_3D
                        Config.YouTube3DResolution = ctl_youtube.VideoResolution
                    Case YouTubeVideoFormat.WebM_HD
                        'NOT NEED
                End Select

                ' If no item is selected, Config keeps its previous format. If several were
                ' selected, the last one in Controls order wins.
                If ctl_youtube.Selected Then Config.YouTubeVideoFormat = ctl_youtube.VideoFormat
            Next

            For Each ctl_dailymotion As ctl_video_quality_item_dailymotion In Me.tabDailymotion.Controls
                ' The same rule applies to each site below: only a selected item overwrites the
                ' stored format.
                If ctl_dailymotion.Selected Then Config.DailymotionVideoFormat = ctl_dailymotion.VideoFormat
            Next

            For Each ctl_vimeo As ctl_video_quality_item_vimeo In Me.tabVimeo.Controls
                If ctl_vimeo.Selected Then Config.VimeoVideoFormat = ctl_vimeo.VideoFormat
            Next

            For Each ctl_youku As ctl_video_quality_item_vimeo In Me.tabYouKu.Controls
                If ctl_youku.Selected Then Config.YoukuVideoFormat = ctl_youku.VideoFormat
            Next

            For Each ctl_vevo As ctl_video_quality_item_vimeo In Me.tabVevo.Controls
                If ctl_vevo.Selected Then Config.VevoVideoFormat = ctl_vevo.VideoFormat
            Next
            Config.VideoFormatConfirm = Not Me.ckDontShowAgain.Checked
            ' This is set last, so an exception above leaves the dialog open, and any Config
            ' values already written stay changed.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControl.SelectedIndexChanged
        Try
            ' SelectedIndex is compared directly with the enum values. An index with no matching
            ' case leaves the current logo in place.
            Select Case Me.tabControl.SelectedIndex
                Case VideoFormatWebsites.YouTube
                    Me.picWebsiteLogo.Image = My.Resources.Resources.youtube_logo
                Case VideoFormatWebsites.Dailymotion
                    Me.picWebsiteLogo.Image = My.Resources.Resources.dailymotion_logo
                Case VideoFormatWebsites.Vimeo
                    Me.picWebsiteLogo.Image = My.Resources.Resources.vimeo_logo
                Case VideoFormatWebsites.Youku
                    Me.picWebsiteLogo.Image = My.Resources.Resources.youku_logo
                Case VideoFormatWebsites.Vevo
                    Me.picWebsiteLogo.Image = My.Resources.Resources.vevo_logo
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

End Class
