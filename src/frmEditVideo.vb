' A dialog that edits one conversion item's trim, crop, colour effects, audio delay and subtitle
' settings while showing a live preview. New copies the item's settings objects and fills the
' controls with init raised, so the change handlers neither write back nor call the player. After
' that, each handler updates the working copy and then either sends the change to the running
' preview or rebuilds the preview through RestartPlay. The subtitle code page and font also go
' straight into the shared Config, which FormClosing puts back unless OK closed the form; OK hands
' the copies to the item. The trim times are kept in step across the two time pickers, the range
' bar and _trim.
Imports System.Xml

Partial Public Class frmEditVideo
    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' The preview's player, taken from player as the last step of New. While it is Nothing, the
    ''' subtitle box handlers do nothing, so the values set during New are neither sent nor stored.
    ''' </summary>
    Private Mplayer As Zenvitor.Mplayer
    ''' <summary>
    ''' The item under edit, as given to New; its settings objects are replaced only in btnOK_Click.
    ''' </summary>
    Private li As ctl_convert_item
    ''' <summary>
    ''' Working copies made in New, which the handlers edit. RestartPlay builds the preview from
    ''' _effect, _subtitle and _audio, and btnOK_Click hands all five to li.
    ''' </summary>
    Private _crop As Zenvitor.CropInfo
    Private _trim As Zenvitor.TrimInfo
    Private _subtitle As Zenvitor.SubtitleInfo
    Private _effect As Zenvitor.EffectInfo
    Private _audio As Zenvitor.AudioInfo
    ''' <summary>
    ''' True while New fills the controls; handlers that test it return at once. New clears it even
    ''' after an exception.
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

#Region "Constructor"

    ''' <summary>
    ''' Subtitle encoding, font name and font file of Config when the editor opened; taken back
    ''' when the editor closes without OK.
    ''' </summary>
    Private _savedConfig As String()
    ''' <summary>
    ''' The end of the section btnPlaySelection plays, in seconds; -1 when no section plays.
    ''' </summary>
    Private _selectionEnd As Double = -1

    ''' <summary>
    ''' Opens the editor on copies of the item's settings: OK writes them to the item, Cancel
    ''' leaves the item as it was.
    ''' </summary>
    Public Sub New(ByVal item As ctl_convert_item)
        InitializeComponent()
        Try
            init = True
            li = item
            _trim = CopyOf(li.Trim)
            _crop = CopyOf(li.Crop)
            _effect = CopyOf(li.Effect)
            _subtitle = CopyOf(li.Subtitle)
            _audio = CopyOf(li.Audio)
            ' Saved before the item's code page is written into Config below.
            _savedConfig = {Config.SubtitleEncoding, Config.SubtitleFontName, Config.SubtitleFontFile}
            Commform1.Title = Lang.btnVideoEdit

            ' Player.Init reads the video size; a crop not set yet becomes the whole picture.
            player.MediaInfo = li.MediaInfo
            player.MediaType = li.MediaFileType
            ' Only a crop with a positive width is handed to the player; after Init, _crop takes
            ' back what the player holds.
            If _crop.Width > 0 Then player.cInfo = _crop
            player.Init()
            _crop = player.cInfo
            lblOrginalSize.Text = String.Format("{0}x{1}", player.VideoWidth, player.VideoHeight)
            ' These maxima bound the crop boxes to the video size, and Ctl_player1_Crop relies on
            ' them.
            nudCropAreaWidth.Maximum = player.VideoWidth
            nudLeftMargin.Maximum = player.VideoWidth
            nudCropAreaHeight.Maximum = player.VideoHeight
            nudTopMargin.Maximum = player.VideoHeight
            cbCrop.Checked = _crop.Enabled
            ' Called directly so the four crop boxes show the crop; their ValueChanged handlers
            ' return while init is True.
            Ctl_player1_Crop(_crop)

            ' At least 1, so a file whose duration reads 0 still gives the bar a range.
            player_trackbar.Max = Math.Max(1, li.DurationSeconds)
            ' Each time box writes both times to _trim, so both are read before the first is set.
            Dim trimStart As Double = _trim.StartTime
            ' An end time of 0 or less means up to the end of the file.
            Dim trimEnd As Double = If(_trim.EndTime > 0, _trim.EndTime, li.DurationSeconds)
            cbTrim.Checked = _trim.Enabled
            ' CheckedChanged fires only when the value changes, so the handler is called directly
            ' to set the panel, the bar range and _trim.Enabled in every case.
            cbTrim_CheckedChanged(cbTrim, EventArgs.Empty)
            dtpTrimStartTime.Value = Date.Today.AddSeconds(trimStart)
            dtpTrimEndTime.Value = Date.Today.AddSeconds(trimEnd)
            ' Called once more so the bar, _trim and the duration label follow even when both
            ' pickers already held these values.
            dtpTrim_ValueChanged(dtpTrimEndTime, EventArgs.Empty)

            cbEffect.Checked = _effect.Enabled
            PanelEffect.Enabled = _effect.Enabled
            ' Clamped to -90..90 before it reaches the bar: a stored Contrast of 120 shows as 90.
            ' Setting the bars raises ValueChanged, but those handlers return while init is True.
            TrackBarcontrast.Value = Math.Max(-90, Math.Min(90, _effect.Contrast))
            TrackBarbrightness.Value = Math.Max(-90, Math.Min(90, _effect.Brightness))
            TrackBarsaturation.Value = Math.Max(-90, Math.Min(90, _effect.Saturation))
            ' The boxes take the clamped bar values, not the stored ones.
            nudcontrast.Value = TrackBarcontrast.Value
            nudbrightness.Value = TrackBarbrightness.Value
            nudsaturation.Value = TrackBarsaturation.Value
            SetNud(nudAudioDelay, _effect.AudioDelay)

            ' Read first because setting either radio button below runs its CheckedChanged
            ' handler. That handler overwrites UseSubtitleID whatever the new Checked state, so
            ' the value is put back afterwards.
            Dim useSubtitleID As Boolean = _subtitle.UseSubtitleID
            cbSubtitle.Checked = _subtitle.Enabled
            PanelSubtitle.Enabled = _subtitle.Enabled
            If li.MediaInfo IsNot Nothing Then
                ' Entries follow the order of MediaInfo.Text, so a list index equals the index
                ' into MediaInfo.Text and is what SubtitleID stores.
                For i As Integer = 0 To li.MediaInfo.TextCount - 1
                    cbSubtitleBuildIn.Items.Add(String.Format("{0}: {1} {2}", i + 1, li.MediaInfo.Text(i).Format, li.MediaInfo.Text(i).Language).Trim)
                Next
            End If
            ' An ID at or past the end of the list leaves nothing selected: ID 2 with two built-in
            ' tracks selects nothing.
            If _subtitle.SubtitleID < cbSubtitleBuildIn.Items.Count Then cbSubtitleBuildIn.SelectedIndex = _subtitle.SubtitleID
            rbSubtitlePlugIn.Checked = Not useSubtitleID
            rbSubtitleBuildIn.Checked = useSubtitleID
            ' Called directly because the Checked setters above fire only on a change; this sets
            ' the enabled state of the path box, the browse button and the track list.
            rbSubtitlePlugIn_CheckedChanged(rbSubtitlePlugIn, EventArgs.Empty)
            rbSubtitleBuildIn_CheckedChanged(rbSubtitleBuildIn, EventArgs.Empty)
            _subtitle.UseSubtitleID = useSubtitleID
            txtSubtitlePath.Text = _subtitle.SubtitleFile
            ' The list selects the code page of Config, so the item's own code page goes there first.
            If _subtitle.Encoding <> "" Then Config.SubtitleEncoding = _subtitle.Encoding
            GetSystemCodePage_And_SetDefaultSubtitleCodePage()
            ' Taken back from Config, which the call above fills with the default code page when
            ' both were empty.
            _subtitle.Encoding = Config.SubtitleEncoding
            ' fc-list is run once and its result kept in Config.AllFonts. When it gives Nothing,
            ' the next editor that opens tries again.
            If Config.AllFonts Is Nothing Then Config.AllFonts = ReadFonts()
            If Config.AllFonts IsNot Nothing Then
                ' Entries are "name#file"; the list shows each name once, sorted, however many
                ' files share it.
                fontComboBoxSubtitle.Items.AddRange(Config.AllFonts.Select(Function(s) s.Split("#"c)(0)).Distinct.OrderBy(Function(s) s).ToArray)
            End If
            ' A name not in the list leaves no selection. The font handler returns while init is
            ' True, so Config keeps its font.
            fontComboBoxSubtitle.SelectedItem = _subtitle.FontName
            ' A size of 0 or less keeps the box's own starting value.
            If _subtitle.Size > 0 Then SetNud(nudSubtitleSize, _subtitle.Size)
            SetNud(nudSubtitleDelay, _subtitle.Delay)
            SetNud(nudSubtitlePos, _subtitle.Pos)

            ' Opens on the page last used for this item, which also decides whether the crop
            ' rectangle shows.
            ShowMenu(li.LastMenuNav)
            Mplayer = player.Mplayer
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
        init = False
    End Sub

    ''' <summary>
    ''' A copy of one of the item's setting objects, so that edits reach the item only through OK.
    ''' </summary>
    Private Shared Function CopyOf(Of T As {Class, New})(ByVal source As T) As T
        Dim copy As New T
        ' A Nothing source gives a new object with default values.
        If source Is Nothing Then Return copy
        ' Copies each public instance property that can be both read and written. A property
        ' holding an object ends up shared with the source; that object is not copied in turn.
        For Each p As Reflection.PropertyInfo In GetType(T).GetProperties
            If p.CanRead AndAlso p.CanWrite Then p.SetValue(copy, p.GetValue(source, Nothing), Nothing)
        Next
        Return copy
    End Function

    Private Shared Sub SetNud(ByVal nud As NumericUpDown, ByVal value As Double)
        ' Clamps into the box's range, since setting Value outside Minimum..Maximum throws: 150 in
        ' a 0..100 box becomes 100.
        nud.Value = Math.Max(nud.Minimum, Math.Min(nud.Maximum, CDec(value)))
    End Sub

    ''' <summary>
    ''' The installed fonts as "name#file", read from fontconfig's fc-list; regular styles come
    ''' first, so a name finds its regular file. Nothing where fc-list is missing.
    ''' </summary>
    Private Shared Function ReadFonts() As String()
        Try
            ' Each output line is family#file#style, using the first family name and the first
            ' style name of each font.
            Dim psi As New ProcessStartInfo("fc-list", "--format ""%{family[0]}#%{file}#%{style[0]}\n""") With {.UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}
            Using p As Process = Process.Start(psi)
                ' Output is read to the end before waiting, so a full output pipe cannot keep
                ' fc-list from exiting.
                Dim lines As String() = p.StandardOutput.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                p.WaitForExit()
                ' Lines whose style is Regular, Book, Roman or Normal get sort key 0 and all
                ' others 1; OrderBy is stable, so fc-list's order holds within each group. The
                ' style is then cut off at the last '#': "Sans#/fonts/sans.ttf#Regular" becomes
                ' "Sans#/fonts/sans.ttf".
                Return lines.OrderBy(Function(s) If(Tools.regGet(s, "#(Regular|Book|Roman|Normal)$") <> "", 0, 1)).Select(Function(s) s.Substring(0, s.LastIndexOf("#"c))).ToArray
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Starts the preview again with the settings edited so far, at the position it had reached.
    ''' The crop is left out, so the whole picture stays visible under the crop rectangle.
    ''' </summary>
    Private Sub RestartPlay()
        Try
            If li Is Nothing OrElse Mplayer Is Nothing Then Return
            ' Read before Init and Play restart the player, so the new preview resumes where the
            ' old one was; at 0 it starts from the beginning.
            Dim pos As Integer = player.PlayedSeconds
            ' A pending section end is dropped so that the restarted playback is not paused by it.
            _selectionEnd = -1
            ' The current volume bar value goes into the arguments, so a restart keeps the volume.
            Mplayer.CreatMplayerArguments(li.MediaInfo, _effect, _subtitle, _audio, Nothing, True, TrackBarVolume.Value)
            player.Init()
            Mplayer.Play()
            If pos > 0 Then Mplayer.SetSeek(pos, 0, True)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmEditVideo_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The first preview starts once the form is shown; New only prepares the player.
        RestartPlay()
    End Sub

    Private Sub frmEditVideo_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The preview is stopped on every close, whatever the result.
            player.Mplayer.Stop()
            ' Code page and font choices are written straight into Config while editing, so unless
            ' OK closed the form the values saved in New are put back.
            If Me.DialogResult <> System.Windows.Forms.DialogResult.OK AndAlso _savedConfig IsNot Nothing Then
                Config.SubtitleEncoding = _savedConfig(0)
                Config.SubtitleFontName = _savedConfig(1)
                Config.SubtitleFontFile = _savedConfig(2)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Handles the player's Crop event and is also called from New; it copies the crop into the
    ''' four boxes.
    ''' </summary>
    Private Sub Ctl_player1_Crop(ByVal CropInfo As Zenvitor.CropInfo) Handles player.Crop
        Try
            If li Is Nothing Then Return
            _crop = CropInfo
            With CropInfo
                ' A width or height beyond the box's maximum is not shown, and the box keeps its
                ' old value.
                If .Width <= nudCropAreaWidth.Maximum Then nudCropAreaWidth.Value = .Width
                If .Height <= nudCropAreaHeight.Maximum Then nudCropAreaHeight.Value = .Height
                ' Left and Top fit: New sets the maxima of the boxes to the video size, and the
                ' player keeps its crop inside the video.
                nudLeftMargin.Value = .Left
                nudTopMargin.Value = .Top
            End With
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btnCropReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetCrop.Click
        player.ResetCrop(True)
    End Sub

    Private Sub cbEffect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbEffect.CheckedChanged
        PanelEffect.Enabled = cbEffect.Checked
        _effect.Enabled = cbEffect.Checked
    End Sub

    ''' <summary>
    ''' Runs on every value change, whether from the user or from btnResetEffect. The value goes to
    ''' the box, to _effect and to the running preview without a restart.
    ''' </summary>
    Private Sub TrackBarcontrast_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBarcontrast.ValueChanged
        If init Then Return
        nudcontrast.Value = TrackBarcontrast.Value
        _effect.Contrast = TrackBarcontrast.Value
        Mplayer.SetImageContrast(TrackBarcontrast.Value)
    End Sub

    ''' <summary>
    ''' Same steps as contrast, for brightness.
    ''' </summary>
    Private Sub TrackBarbrightness_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBarbrightness.ValueChanged
        If init Then Return
        nudbrightness.Value = TrackBarbrightness.Value
        _effect.Brightness = TrackBarbrightness.Value
        Mplayer.SetImageBrightness(TrackBarbrightness.Value)
    End Sub

    ''' <summary>
    ''' Same steps as contrast, for saturation.
    ''' </summary>
    Private Sub TrackBarsaturation_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBarsaturation.ValueChanged
        If init Then Return
        nudsaturation.Value = TrackBarsaturation.Value
        _effect.Saturation = TrackBarsaturation.Value
        Mplayer.SetImageSaturation(TrackBarsaturation.Value)
    End Sub

    Private Sub nudAudioDelay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudAudioDelay.ValueChanged
        ' Same pattern: store the delay in _effect and apply it to the running preview.
        If init Then Return
        _effect.AudioDelay = CDbl(nudAudioDelay.Value)
        Mplayer.SetAudioDelay(CDbl(nudAudioDelay.Value))
    End Sub

    Private Sub btnResetEffect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetEffect.Click

        ' Each assignment raises the ValueChanged handlers above, which store 0 and apply it to
        ' the preview. A control already at 0 raises nothing and needs nothing.
        TrackBarcontrast.Value = 0
        TrackBarbrightness.Value = 0
        TrackBarsaturation.Value = 0

        nudAudioDelay.Value = 0

    End Sub

    Public Sub GetSystemCodePage_And_SetDefaultSubtitleCodePage()
        Try

            Dim xmlDoc As New XmlDocument
            ' The list of code pages comes from an XML document read through Tools.GetResource.
            Using stream As System.IO.Stream = Tools.GetResource("ANSI-Code-Page.xml")
                xmlDoc.Load(stream)
            End Using

            ' Each /root/item gives one list entry, its trimmed text.
            Dim Nodes As XmlNodeList = xmlDoc.SelectNodes("/root/item")
            cbCodePage.BeginUpdate()

            cbCodePage.Items.Clear()
            Dim xIndex As Integer = 0

            ' An empty encoding takes the default first, so the loop below has a code to match.
            If Config.SubtitleEncoding = "" Then
                Config.SubtitleEncoding = Config.default_subtitle_codepage
            End If

            For Each nd As XmlNode In Nodes

                Dim str As String = nd.InnerText.Trim()
                cbCodePage.Items.Add(str)
                ' Entries are matched by prefix and each match overwrites the selection, so the
                ' last entry starting with the code wins; no match leaves nothing selected.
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

    Private Sub cbCodePage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbCodePage.SelectedIndexChanged
        Try
            If init Then Return

            ' The code page is the run of digits regGet finds in the entry's text: "1234 name"
            ' gives "1234".
            Dim codepage As String = Tools.regGet(cbCodePage.Text, "\d+")
            ' Written to Config as well as to _subtitle, so FormClosing undoes it unless OK closes
            ' the form.
            Config.SubtitleEncoding = codepage
            If Not li Is Nothing Then
                _subtitle.Encoding = codepage
            End If
            ' The preview is rebuilt so the subtitles are read with the new code page.
            RestartPlay()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub cbSubtitle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbSubtitle.CheckedChanged
        PanelSubtitle.Enabled = cbSubtitle.Checked
        If Not li Is Nothing Then
            _subtitle.Enabled = cbSubtitle.Checked
        End If
    End Sub



    Private Sub btnBrowseSubtitle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseSubtitle.Click
        Try
            Using ofd As New OpenFileDialog()
                With ofd
                    .Multiselect = False
                    .Filter = (Lang.commSupportedSubtitleFiles & "(*.srt,*.ass)|*.srt;*.ass")
                    If .ShowDialog() = DialogResult.OK Then
                        Dim filename As String = .FileName
                        If Not li Is Nothing Then
                            ' Choosing a file switches the item to the external subtitle file, and
                            ' the preview restarts with it.
                            _subtitle.SubtitleFile = filename
                            _subtitle.UseSubtitleID = False
                        End If
                        txtSubtitlePath.Text = filename
                        RestartPlay()
                    End If
                End With
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub nudSubtitleSize_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudSubtitleSize.ValueChanged

        ' Does nothing while Mplayer is Nothing, which holds throughout New. Afterwards the size
        ' reaches the preview only while its process runs, but it is stored either way.
        If Not Mplayer Is Nothing Then
            If Not Mplayer.HasExited Then
                Mplayer.SubtitleSize(CDbl(nudSubtitleSize.Value))
            End If
            If Not li Is Nothing Then
                _subtitle.Size = CDbl(nudSubtitleSize.Value)
            End If

        End If
    End Sub

    Private Sub nudSubtitleDelay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudSubtitleDelay.ValueChanged
        ' Same as the size box: a live update while the process runs, and stored once Mplayer
        ' exists.
        If Not Mplayer Is Nothing Then
            If Not Mplayer.HasExited Then
                Mplayer.SubtitleDelay(CDbl(nudSubtitleDelay.Value))
            End If
            If Not li Is Nothing Then
                _subtitle.Delay = CDbl(nudSubtitleDelay.Value)
            End If
        End If
    End Sub

    Private Sub nudSubtitlePos_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudSubtitlePos.ValueChanged
        If Not Mplayer Is Nothing Then
            ' The position is stored before the running check. While the preview runs, it is
            ' applied and the preview is also restarted.
            _subtitle.Pos = CInt(nudSubtitlePos.Value)
            If Not Mplayer.HasExited Then
                Mplayer.SubtitlePosition(CInt(nudSubtitlePos.Value))
                If Not li Is Nothing Then
                    RestartPlay()
                End If
            End If
        End If
    End Sub

    Private Sub cbSubtitleBuildIn_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbSubtitleBuildIn.SelectedIndexChanged
        Try
            If init Then Return

            If Not Mplayer Is Nothing Then
                ' The list index is passed as the track number; it follows the MediaInfo.Text
                ' order built in New.
                Mplayer.SetSubtitleID(cbSubtitleBuildIn.SelectedIndex)

                If Not li Is Nothing Then
                    ' Choosing a track switches the item to the built-in subtitle.
                    _subtitle.UseSubtitleID = True
                    _subtitle.SubtitleID = cbSubtitleBuildIn.SelectedIndex
                End If
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rbSubtitlePlugIn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbSubtitlePlugIn.CheckedChanged
        Try
            ' The enabled states follow Checked, but UseSubtitleID is set to False on both
            ' checking and unchecking.
            txtSubtitlePath.Enabled = rbSubtitlePlugIn.Checked
            btnBrowseSubtitle.Enabled = rbSubtitlePlugIn.Checked

            If Not li Is Nothing Then
                _subtitle.UseSubtitleID = False
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub rbSubtitleBuildIn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbSubtitleBuildIn.CheckedChanged
        ' As with the plug-in button, UseSubtitleID is set to True on both checking and
        ' unchecking.
        cbSubtitleBuildIn.Enabled = rbSubtitleBuildIn.Checked

        If Not li Is Nothing Then
            _subtitle.UseSubtitleID = True
        End If
    End Sub

    Private Sub fontComboBoxSubtitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fontComboBoxSubtitle.SelectedIndexChanged
        Try
            If init Then Return

            ' Names are compared exactly, and the first AllFonts entry with the name gives the
            ' font file.
            Dim sValue As String = fontComboBoxSubtitle.Text.Trim()
            If Not Config.AllFonts Is Nothing Then
                For Each s As String In Config.AllFonts
                    Dim arr As String() = s.Split("#"C)
                    Dim fontname As String = arr(0)
                    Dim fontfile As String = arr(1)

                    If sValue = fontname Then

                        If Not li Is Nothing Then _subtitle.FontName = fontname
                        If Not li Is Nothing Then _subtitle.FontPath = fontfile

                        ' Config takes the font too, so FormClosing undoes it unless OK closes the
                        ' form.
                        Config.SubtitleFontFile = fontfile
                        Config.SubtitleFontName = fontname

                        RestartPlay()
                        Return
                    End If
                Next
            End If

            ' With no entry of that name, a warning shows only when subtitles are on; _subtitle
            ' and Config keep the previous font.
            If Not li Is Nothing Then
                If _subtitle.Enabled Then
                    Interaction.MsgBox(Lang.commInvalidFontName.Replace("[#FontName#]", sValue), MsgBoxStyle.Critical, App.Name)
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Opens a separate player with the settings stored on the item, not the copies edited
            ' here.
            Dim frm As New frmPlayer
            With frm
                .Init(li.InputFullName, li.Effect, li.Subtitle, li.Audio, li.Crop)
                .Show()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.MyClick
        Try
            ' The crop check box is read only here, so its state reaches _crop at OK.
            _crop.Enabled = cbCrop.Checked
            With li
                .Trim = _trim
                .Crop = _crop
                .Effect = _effect
                .Subtitle = _subtitle
                .Audio = _audio
                .ShowAudioAndSubtitle()
            End With
            ' DialogResult is set before Close so that FormClosing keeps the Config changes.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MyClick
        Try
            ' Any result other than OK makes FormClosing restore Config.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llCodePageHelp_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llCodePageHelp.LinkClicked
        Try
            Tools.OpenWebsite("http://msdn.microsoft.com/en-us/library/dd317756.aspx")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub llDownloadVideoEditor_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llDownloadVideoEditor.LinkClicked
        Try
            Tools.OpenWebsite(App.urlVideoEditor)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

#End Region

#Region "Menu, trim, crop size and player bar"

    ''' <summary>
    ''' A new array on each read, in the order of the LastMenu values and of the tabs of
    ''' TabControlActions.
    ''' </summary>
    Private ReadOnly Property Menus As ctl_options_menu()
        Get
            Return {Ctl_options_menu_Trim, Ctl_options_menu_Crop, Ctl_options_menu_Effect, Ctl_options_menu_Subtitle}
        End Get
    End Property

    ''' <summary>
    ''' Shows the page of menu; the pages are in the order of LastMenu. The crop rectangle is
    ''' shown and dragged on the crop page only.
    ''' </summary>
    Private Sub ShowMenu(ByVal menu As LastMenu)
        For i As Integer = 0 To Menus.Length - 1
            Menus(i).Selected = (i = menu)
        Next
        TabControlActions.SelectedIndex = menu
        player.ShowCrop = (menu = LastMenu.Crop)
    End Sub

    Private Sub Ctl_options_menu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ctl_options_menu_Trim.Click, Ctl_options_menu_Crop.Click, Ctl_options_menu_Effect.Click, Ctl_options_menu_Subtitle.Click
        ' The position of the clicked menu in Menus is its LastMenu value: the crop menu at index
        ' 1 opens page 1.
        ShowMenu(CType(Array.IndexOf(Menus, sender), LastMenu))
    End Sub

    Private Sub cbTrim_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbTrim.CheckedChanged
        PanelTrim.Enabled = cbTrim.Checked
        player_trackbar.EnableRange = cbTrim.Checked
        _trim.Enabled = cbTrim.Checked
    End Sub

    ''' <summary>
    ''' The trim bar takes the two times (it keeps them inside the file and in order) and _trim
    ''' takes them from the bar.
    ''' </summary>
    Private Sub dtpTrim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtpTrimStartTime.ValueChanged, dtpTrimEndTime.ValueChanged
        Try
            ' Times are the seconds since midnight of each picker value, rounded to whole seconds:
            ' 00:01:30 gives 90.
            player_trackbar.SelectedRangeMin = CInt(dtpTrimStartTime.Value.TimeOfDay.TotalSeconds)
            player_trackbar.SelectedRangeMax = CInt(dtpTrimEndTime.Value.TimeOfDay.TotalSeconds)
            _trim.StartTime = player_trackbar.SelectedRangeMin
            _trim.EndTime = player_trackbar.SelectedRangeMax
            ' For a start of 90 and an end of 300, the label shows a length of 210 seconds.
            lblTrimDuration.Text = Tools.FormatTimeFromSecondsToHHMMSS(_trim.EndTime - _trim.StartTime)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub player_trackbar_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles player_trackbar.MouseUp
        ' After a drag on the bar, the pickers take its range. Their ValueChanged then runs
        ' dtpTrim_ValueChanged, which stores the range in _trim.
        dtpTrimStartTime.Value = Date.Today.AddSeconds(player_trackbar.SelectedRangeMin)
        dtpTrimEndTime.Value = Date.Today.AddSeconds(player_trackbar.SelectedRangeMax)
    End Sub

    Private Sub btnResetTrim_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResetTrim.Click
        ' Trims back to the whole file; each assignment updates the bar and _trim through
        ' dtpTrim_ValueChanged.
        dtpTrimStartTime.Value = Date.Today
        dtpTrimEndTime.Value = Date.Today.AddSeconds(li.DurationSeconds)
    End Sub

    Private Sub btnPlaySelection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlaySelection.Click
        ' RestartPlay clears _selectionEnd, so the end is set only after it; player_ShowPlayedTime
        ' then pauses there.
        RestartPlay()
        Mplayer.SetSeek(CInt(_trim.StartTime), 0, True)
        _selectionEnd = _trim.EndTime
    End Sub

    Private Sub nudCrop_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudCropAreaWidth.ValueChanged, nudCropAreaHeight.ValueChanged, nudLeftMargin.ValueChanged, nudTopMargin.ValueChanged
        If init OrElse li Is Nothing Then Return
        ' Only the field of the box that changed is written: Ctl_player1_Crop fills the boxes one
        ' by one from the same object.
        If sender Is nudCropAreaWidth Then _crop.Width = CInt(nudCropAreaWidth.Value)
        If sender Is nudCropAreaHeight Then _crop.Height = CInt(nudCropAreaHeight.Value)
        If sender Is nudLeftMargin Then _crop.Left = CInt(nudLeftMargin.Value)
        If sender Is nudTopMargin Then _crop.Top = CInt(nudTopMargin.Value)
        player.cInfo = _crop
        player.Refresh()
    End Sub

    Private Sub player_ShowPlayedTime(ByVal sender As ctl_player, ByVal time_sec As Integer, ByVal time_str As String) Handles player.ShowPlayedTime
        Try
            ' The bar's position follows the time the player reports.
            player_trackbar.Value = time_sec
            lblPlayedTime.Text = String.Format("{0} / {1}", time_str, Tools.FormatTimeFromSecondsToHHMMSS(li.DurationSeconds))
            ' A section played with btnPlaySelection pauses at its end.
            If _selectionEnd >= 0 AndAlso time_sec >= _selectionEnd Then
                _selectionEnd = -1
                Mplayer.Pause()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnStartPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartPlay.Click
        ' A stopped preview is started afresh with the current settings; in any other state the
        ' button calls Pause.
        If Mplayer.PlayStatus = Zenvitor.Mplayer.MediaStatus.Stopped Then
            RestartPlay()
        Else
            Mplayer.Pause()
        End If
    End Sub

    Private Sub btnStopPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStopPlay.Click
        Mplayer.Stop()
        ' Reset to 0 so that the next RestartPlay starts from the beginning instead of seeking.
        player.PlayedSeconds = 0
    End Sub

    Private Sub cbKeepAspect_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbKeepAspect.CheckedChanged
        player.KeepAspect = cbKeepAspect.Checked
    End Sub

#End Region

End Class
