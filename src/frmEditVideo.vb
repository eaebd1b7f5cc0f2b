Imports System.Xml

Partial Public Class frmEditVideo
    Inherits System.Windows.Forms.Form

#Region "Fields"

    Private Mplayer As Zenvitor.Mplayer
    ''' <summary>
    ''' Nothing when no item is loaded; the handlers that check it skip writing to the setting
    ''' objects.
    ''' </summary>
    Private li As ctl_convert_item
    Private _crop As Zenvitor.CropInfo
    Private _trim As Zenvitor.TrimInfo
    Private _subtitle As Zenvitor.SubtitleInfo
    Private _effect As Zenvitor.EffectInfo
    Private _audio As Zenvitor.AudioInfo
    ''' <summary>
    ''' Set while controls are filled in code; handlers that check it return early, so the settings
    ''' and the player are not touched during setup.
    ''' </summary>
    Private init As Boolean

    Friend WithEvents nudsaturation As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudbrightness As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudcontrast As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBarsaturation As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarbrightness As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarcontrast As System.Windows.Forms.TrackBar
    Friend WithEvents nudSubtitleDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSubtitleSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents player As ctl_player
    Friend WithEvents txtSubtitlePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseSubtitle As System.Windows.Forms.Button
    Friend WithEvents cbCrop As System.Windows.Forms.CheckBox
    Friend WithEvents nudTopMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLeftMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCropAreaHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCropAreaWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbEffect As System.Windows.Forms.CheckBox
    Friend WithEvents cbSubtitle As System.Windows.Forms.CheckBox
    Friend WithEvents PanelEffect As System.Windows.Forms.Panel
    Friend WithEvents PanelSubtitle As System.Windows.Forms.Panel
    Friend WithEvents cbSubtitleBuildIn As System.Windows.Forms.ComboBox
    Friend WithEvents rbSubtitleBuildIn As System.Windows.Forms.RadioButton
    Friend WithEvents rbSubtitlePlugIn As System.Windows.Forms.RadioButton
    Friend WithEvents cbCodePage As System.Windows.Forms.ComboBox
    Friend WithEvents nudSubtitlePos As System.Windows.Forms.NumericUpDown
    Friend WithEvents fontComboBoxSubtitle As System.Windows.Forms.ComboBox
    Friend WithEvents nudAudioDelay As System.Windows.Forms.NumericUpDown

#End Region

#Region "Private Methods"

    Private Sub Ctl_player1_Crop(ByVal CropInfo As Zenvitor.CropInfo)
        Try
            ' Without an item the crop from the player is ignored and _crop keeps its value.
            If li Is Nothing Then Return
            _crop = CropInfo
            With CropInfo
                ' Setting a NumericUpDown above Maximum throws, so width and height are copied
                ' only when they fit; otherwise the box keeps its old value.
                If .Width <= nudCropAreaWidth.Maximum Then nudCropAreaWidth.Value = .Width
                If .Height <= nudCropAreaHeight.Maximum Then nudCropAreaHeight.Value = .Height
                ' Left and Top are not range-checked; an out-of-range value throws, the empty
                ' Catch ends the update, and _crop has already been replaced.
                nudLeftMargin.Value = .Left
                nudTopMargin.Value = .Top
            End With
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btnCropReset_Click(ByVal sender As Object, ByVal e As EventArgs)
        player.ResetCrop(True)
    End Sub

    Private Sub cbEffect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PanelEffect.Enabled = cbEffect.Checked
        _effect.Enabled = cbEffect.Checked
    End Sub

    Private Sub TrackBarcontrast_Scroll(ByVal sender As Object, ByVal e As EventArgs)
        If init Then Return
        nudcontrast.Value = TrackBarcontrast.Value
        _effect.Contrast = TrackBarcontrast.Value
        Mplayer.SetImageContrast(TrackBarcontrast.Value)
    End Sub

    Private Sub TrackBarbrightness_Scroll(ByVal sender As Object, ByVal e As EventArgs)
        If init Then Return
        nudbrightness.Value = TrackBarbrightness.Value
        _effect.Brightness = TrackBarbrightness.Value
        Mplayer.SetImageBrightness(TrackBarbrightness.Value)
    End Sub

    Private Sub TrackBarsaturation_Scroll(ByVal sender As Object, ByVal e As EventArgs)
        If init Then Return
        nudsaturation.Value = TrackBarsaturation.Value
        _effect.Saturation = TrackBarsaturation.Value
        Mplayer.SetImageSaturation(TrackBarsaturation.Value)
    End Sub

    Private Sub nudAudioDelay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If init Then Return
        _effect.AudioDelay = CDbl(nudAudioDelay.Value)
        Mplayer.SetAudioDelay(CDbl(nudAudioDelay.Value))
    End Sub

    Private Sub btnResetEffect_Click(ByVal sender As Object, ByVal e As EventArgs)

        TrackBarcontrast.Value = 0
        TrackBarbrightness.Value = 0
        TrackBarsaturation.Value = 0

        ' This raises ValueChanged, which updates _effect and the player unless init is set.
        nudAudioDelay.Value = 0

    End Sub

    Public Sub GetSystemCodePage_And_SetDefaultSubtitleCodePage()
        Try

            Dim xmlDoc As New XmlDocument
            Dim stream As System.IO.Stream = Tools.GetResource("ANSI-Code-Page.xml")
            xmlDoc.Load(stream)

            Dim Nodes As XmlNodeList = xmlDoc.SelectNodes("/root/item")
            cbCodePage.BeginUpdate()

            cbCodePage.Items.Clear()
            Dim xIndex As Integer = 0

            ' An empty stored encoding falls back to the default before the list is matched
            ' against it.
            If Config.SubtitleEncoding = "" Then
                Config.SubtitleEncoding = Config.default_subtitle_codepage
            End If

            For Each nd As XmlNode In Nodes

                Dim str As String = nd.InnerText.Trim()
                cbCodePage.Items.Add(str)
                ' This is a prefix match that keeps overwriting the selection, so the last
                ' matching entry wins; a stored "125" matching both "1250…" and "1251…" selects
                ' the second. Setting SelectedIndex raises SelectedIndexChanged, which writes
                ' Config and restarts playback unless init is set.
                If str.StartsWith(Config.SubtitleEncoding) Then
                    cbCodePage.SelectedIndex = xIndex
                End If
                xIndex += 1
            Next
            cbCodePage.EndUpdate()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbCodePage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If init Then Return

            ' The code page number is taken from the item text with the pattern \d+, so only the
            ' digits are stored.
            Dim codepage As String = Tools.regGet(cbCodePage.Text, "\d+")
            Config.SubtitleEncoding = codepage
            If Not li Is Nothing Then
                _subtitle.Encoding = codepage
            End If
            ' The player is restarted so the new encoding is applied to the subtitle file.
            RestartPlay()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbSubtitle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PanelSubtitle.Enabled = cbSubtitle.Checked
        If Not li Is Nothing Then
            _subtitle.Enabled = cbSubtitle.Checked
        End If
    End Sub



    Private Sub btnBrowseSubtitle_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim ofd As New OpenFileDialog()
            With ofd
                .Multiselect = False
                .Filter = (Lang.commSupportedSubtitleFiles & "(*.srt,*.ass)|*.srt;*.ass")
                If .ShowDialog() = DialogResult.OK Then
                    Dim filename As String = .FileName
                    If Not li Is Nothing Then
                        _subtitle.SubtitleFile = filename
                        _subtitle.UseSubtitleID = False
                    End If
                    txtSubtitlePath.Text = filename
                    RestartPlay()
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub nudSubtitleSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The item setting is updated only while a player object exists; the live player is
        ' changed only if it is still running.
        If Not Mplayer Is Nothing Then
            If Not Mplayer.HasExited Then
                ' CInt rounds a Decimal to the nearest even integer, so a size of 2.5 reaches the
                ' player as 2 while _subtitle.Size stores 2.5.
                Mplayer.SubtitleSize(CInt(nudSubtitleSize.Value))
            End If
            If Not li Is Nothing Then
                _subtitle.Size = CDbl(nudSubtitleSize.Value)
            End If

        End If
    End Sub

    Private Sub nudSubtitleDelay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not Mplayer Is Nothing Then
            If Not Mplayer.HasExited Then
                Mplayer.SubtitleDelay(CInt(nudSubtitleDelay.Value))
            End If
            If Not li Is Nothing Then
                _subtitle.Delay = CInt(nudSubtitleDelay.Value)
            End If
        End If
    End Sub

    Private Sub nudSubtitlePos_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not Mplayer Is Nothing Then
            If Not Mplayer.HasExited Then
                Mplayer.SubtitlePosition(CInt(nudSubtitlePos.Value))
                If Not li Is Nothing Then
                    RestartPlay()
                End If
            End If
            _subtitle.Pos = CInt(nudSubtitlePos.Value)
        End If
    End Sub

    Private Sub cbSubtitleBuildIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If init Then Return

            If Not Mplayer Is Nothing Then
                ' The list position is passed as the track ID, so the list order must match the
                ' player's track numbering, and -1 is passed when nothing is selected.
                Mplayer.SetSubtitleID(cbSubtitleBuildIn.SelectedIndex)

                If Not li Is Nothing Then
                    _subtitle.UseSubtitleID = True
                    _subtitle.SubtitleID = cbSubtitleBuildIn.SelectedIndex
                End If
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rbSubtitlePlugIn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            txtSubtitlePath.Enabled = rbSubtitlePlugIn.Checked
            btnBrowseSubtitle.Enabled = rbSubtitlePlugIn.Checked

            If Not li Is Nothing Then
                _subtitle.UseSubtitleID = False
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rbSubtitleBuildIn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        cbSubtitleBuildIn.Enabled = rbSubtitleBuildIn.Checked

        If Not li Is Nothing Then
            _subtitle.UseSubtitleID = True
        End If
    End Sub

    Private Sub fontComboBoxSubtitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If init Then Return

            Dim sValue As String = fontComboBoxSubtitle.Text.Trim()
            If Not Config.AllFonts Is Nothing Then
                For Each s As String In Config.AllFonts
                    ' Each entry must have the form "name#file"; without a '#' arr(1) throws and
                    ' the Catch logs it.
                    Dim arr As String() = s.Split("#"C)
                    Dim fontname As String = arr(0)
                    Dim fontfile As String = arr(1)

                    If sValue = fontname Then

                        If Not li Is Nothing Then _subtitle.FontName = fontname
                        If Not li Is Nothing Then _subtitle.FontPath = fontfile

                        Config.SubtitleFontFile = fontfile
                        Config.SubtitleFontName = fontname

                        RestartPlay()
                        ' Return skips the invalid-font message below.
                        Return
                    End If
                Next
            End If

            If Not li Is Nothing Then
                ' The invalid-font message is shown only when subtitles are enabled for the item.
                If _subtitle.Enabled Then
                    MsgBox(Lang.commInvalidFontName.Replace("[#FontName#]", sValue), MsgBoxStyle.Critical, App.Name)
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim frm As New frmPlayer
            With frm
                ' The preview is built from the item's stored settings, not from the values edited
                ' in this dialog that have not been confirmed yet. With no item, li is Nothing and
                ' the exception is logged.
                .Init(li.InputFullName, li.Effect, li.Subtitle, li.Audio, li.Crop)
                .Show()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The crop checkbox is read only here, when the dialog is confirmed.
            _crop.Enabled = cbCrop.Checked
            With ListItem
                .Trim = _trim
                .Crop = _crop
                .Effect = _effect
                .Subtitle = _subtitle
                .Audio = _audio
            End With
            ' Setting DialogResult lets a ShowDialog caller tell OK from Cancel.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llCodePageHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            Tools.OpenWebsite("http://msdn.microsoft.com/en-us/library/dd317756.aspx")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub llDownloadVideoEditor_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            Tools.OpenWebsite(App.urlVideoEditor)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

#End Region

End Class
