Imports System.Reflection
Imports System.Globalization
Imports VideoDownloadCapture
Imports StreamingVideoRecorder.Zenvitor

''' <summary>
''' The Convert tab as frmMain holds it: adding, converting, merging, stopping, presets, the
''' player and the video editor, on clips ffmpeg makes here.
''' </summary>
<Collection("Program")>
Public Class ConvertTests
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test gets its own temporary folder. Tab
    ''' points the output folder here, and Clip writes its inputs here.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "convtest_" & Guid.NewGuid.ToString("N").Substring(0, 8))

#Region "Helpers"
    ''' <summary>
    ''' Spins the WinForms message loop on the test thread for the given time, so that timers, modal
    ''' dialogs and control events can run while the test waits.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Polls the condition about every 50 ms until it holds or the time runs out. It checks once
    ''' more after the deadline, so a condition met during the last pump still counts as true.
    ''' </summary>
    Private Shared Function PumpUntil(ByVal done As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            If done() Then Return True
            Pump(50)
        End While
        Return done()
    End Function

    Private Shared Sub Click(ByVal c As Windows.Forms.Control)
        ' Calls the protected OnClick through reflection. This raises the control's Click handlers
        ' directly, with no mouse input and no window needing focus.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs action on the first shown form of exactly type T, while a modal loop waits.</summary>
    Private Shared Sub OnDialog(Of T As Windows.Forms.Form)(ByVal action As Action(Of T))
        ' A WinForms timer ticks inside whatever message loop is running, including the modal loop
        ' of ShowDialog. So the action runs while the caller is still blocked in the dialog.
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' OfType also matches subclasses, so the extra exact-type check
                                   ' matters. With T = Form, it picks only a plain Form and not,
                                   ' say, the main window.
                                   Dim f As T = Windows.Forms.Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType Is GetType(T))
                                   If f Is Nothing Then Exit Sub
                                   ' The timer is stopped before the action runs, so a dialog the
                                   ' action leaves open is not handled a second time.
                                   timer.Stop()
                                   action(f)
                               End Sub
        timer.Start()
    End Sub

    Private Shared Function Run(ByVal exe As String, ByVal args As String) As String
        Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            ' Standard error is drained asynchronously while standard output is read to its end.
            ' Otherwise a child that fills the error pipe would block, and the synchronous read
            ' would never finish.
            Dim err As Threading.Tasks.Task(Of String) = p.StandardError.ReadToEndAsync()
            Dim out As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return out.Trim
        End Using
    End Function

    Private Function Clip(ByVal name As String, ByVal seconds As Integer, ByVal size As String) As String
        Directory.CreateDirectory(dir)
        Dim f As String = Path.Combine(dir, name)
        ' The size argument is pasted into the testsrc options, so extra options can ride along.
        ' For example, "160x120:r=30" with 5 seconds gives testsrc=d=5:s=160x120:r=30, a clip with
        ' a different frame rate. -shortest ends the file with the shorter of the picture and the
        ' sine tone.
        Run("ffmpeg", String.Format("-v error -y -f lavfi -i testsrc=d={0}:s={1} -f lavfi -i sine=d={0} -shortest -g 12 -c:v libx264 -preset ultrafast ""{2}""", seconds, size, f))
        Return f
    End Function

    Private Shared Function Duration(ByVal f As String) As Double
        ' ffprobe prints the container duration with a dot as the decimal separator, so the value
        ' is parsed with the invariant culture whatever the machine's locale.
        Return Double.Parse(Run("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & f & """"), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The frame sizes of all decoded pictures, each once.</summary>
    Private Shared Function FrameSize(ByVal f As String) As String
        ' Each decoded frame prints one "WxH" line. The filter drops blank or stray lines, and
        ' Distinct collapses repeats, so "320x240" alone means every frame has that size.
        Dim sizes As String() = Run("ffprobe", "-v error -select_streams v:0 -show_entries frame=width,height -of csv=s=x:p=0 """ & f & """").Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
        Return String.Join(" ", sizes.Where(Function(x) Text.RegularExpressions.Regex.IsMatch(x, "^\d+x\d+$")).Distinct.ToArray)
    End Function

    ''' <summary>The Convert tab of the shown main window, emptied, writing to the test's folder.</summary>
    Private Function Tab() As ctl_VideoConvert
        ' The main form is one shared instance for the whole "Program" collection. This method
        ' resets the state an earlier test may have left, instead of building a new form.
        ProgramFolder.Prepare()
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        ' The timerReg tick is pushed ten minutes out so that it does not fire during a test.
        main.timerReg.Interval = 600000
        If Not main.Visible Then main.Show()
        Pump(200)
        Dim t As ctl_VideoConvert = main.tabConvert
        t.PanelConvertItems.Controls.Clear()
        t.cbMergeToOneFile.Checked = False
        t.txtOutPath.Text = Path.Combine(dir, "out")
        ' These three settings are turned off so that no folder window or confirmation box opens.
        ' Such a box would block the run with nothing to answer it.
        Config.ConvertOpenFolder = False
        Config.ConvertFinishedPrompt = False
        Config.ConvertStopConfirm = False
        Return t
    End Function

    Private Shared Function Items(ByVal t As ctl_VideoConvert) As List(Of ctl_convert_item)
        Return t.PanelConvertItems.Controls.OfType(Of ctl_convert_item).ToList
    End Function

    ''' <summary>Starts a run with the Convert button, passing the trial reminder with Later.</summary>
    ''' <returns>The highest total progress shown during the run.</returns>
    Private Shared Function ConvertAll(ByVal t As ctl_VideoConvert, ByVal format As String, ByVal preset As String) As Single
        ' The profile and preset are chosen through the profile control. The assertion checks that
        ' the name really took, because a mistyped preset would otherwise convert silently with
        ' another one.
        t.ctlProfile.InitSelectedProfileAndPreset(format, preset)
        Assert.Equal(preset, t.cmbProfile.Preset.PresetName)
        ' The handler is armed before the click, because the Convert click shows the reminder
        ' modally and does not return until it is closed.
        OnDialog(Of frmReminder_Detail)(Sub(f) Click(f.btnLater))
        Click(t.btnConvert)
        Dim total As Single = 0
        ' Each repaint of the total bar records its fill level. Keeping the maximum catches a
        ' value the bar only shows briefly, such as 100 just before the run is reset.
        Dim seen As Windows.Forms.InvalidateEventHandler = Sub() total = Math.Max(total, t.progressTotal.BarFillProcent)
        AddHandler t.progressTotal.Invalidated, seen
        Try
            Assert.True(PumpUntil(Function() Not t.isConverting, 120))
        Finally
            ' The handler is removed even when the wait fails, so later tests on the shared form
            ' do not keep updating a dead variable.
            RemoveHandler t.progressTotal.Invalidated, seen
        End Try
        Return total
    End Function
#End Region

#Region "Issue 8: converting, merging, stopping, presets, adding"
    <Fact>
    Public Sub TwoClipsConvertToTrialLengthAndMergeIntoOneFile()
        Dim t As ctl_VideoConvert = Tab()
        Try
            ' The second part also has another frame rate.
            t.Add({Clip("a.mp4", 10, "320x240"), Clip("b.mkv", 5, "160x120:r=30")})
            Assert.Equal(2, Items(t).Count)
            ' One row is selected at a time.
            Items(t)(1).Selected = True
            ' Selecting the first row after the second must clear the second's selection. The
            ' expected array shows only row 0 selected.
            Items(t)(0).Selected = True
            Assert.Equal({True, False}, Items(t).Select(Function(i) i.Selected).ToArray)
            t.cbMergeToOneFile.Checked = True
            ' With the trial reminder passed, each part comes out at about a third of its length.
            ' The 10 s clip is expected near 3 s and the 5 s clip near 1.5 s.
            Dim total As Single = ConvertAll(t, "MP4", "Same as source")

            Dim a As ctl_convert_item = Items(t)(0), b As ctl_convert_item = Items(t)(1)
            Assert.Equal(ConvertStatus.Complete, a.ConvertStatus)
            Assert.Equal(ConvertStatus.Complete, b.ConvertStatus)
            Assert.Equal(100, a.ProcessValue)
            ' The output keeps the source's file name and goes into the output folder set in Tab.
            Assert.Equal(Path.Combine(dir, "out", "a.mp4"), a.OutputFullName)
            Assert.InRange(Duration(a.OutputFullName), 2.8, 3.2)
            Assert.InRange(Duration(b.OutputFullName), 1.3, 1.7)
            Assert.Contains("exit code 0", a.Log.ToString)

            ' Parts of different frame sizes and rates become one file of the summed length, in the first's frame.
            Dim merged As String = Path.Combine(dir, "out", "a_merged.mp4")
            ' Both logs go into the failure message, so a missing merge shows what the converter
            ' reported.
            Assert.True(File.Exists(merged), b.Log.ToString & a.Log.ToString)
            Assert.InRange(Duration(merged), 4.3, 4.8)
            Assert.Equal("320x240", FrameSize(merged))
            Assert.Equal(100.0F, total)
        Finally
            ' Merging is a setting on the shared form, so it is switched back off even when an
            ' assertion fails.
            t.cbMergeToOneFile.Checked = False
        End Try
    End Sub

    <Fact>
    Public Sub StopEndsTheRunningConverter()
        Dim t As ctl_VideoConvert = Tab()
        ' The 60 s clip with an HD preset keeps the third conversion busy long enough to be
        ' stopped while it runs.
        t.Add({Clip("a.mp4", 3, "320x240"), Clip("b.mp4", 3, "320x240"), Clip("long.mp4", 60, "320x240")})
        t.cbMergeToOneFile.Checked = True
        t.ctlProfile.InitSelectedProfileAndPreset("MP4", "HD 1280x720")
        OnDialog(Of frmReminder_Detail)(Sub(f) Click(f.btnLater))
        Click(t.btnConvert)
        ' IgnoreCase lets the private field be found by the name "vc" whatever casing it was
        ' declared with.
        Dim vcField As FieldInfo = GetType(ctl_VideoConvert).GetField("vc", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
        ' Returns the Process stored in the private _process field of the object held in vc, or
        ' Nothing while vc is not set.
        Dim running As Func(Of Process) = Function()
                                              Dim vc As Object = vcField.GetValue(t)
                                              If vc Is Nothing Then Return Nothing
                                              Return CType(vc.GetType.GetField("_process", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(vc), Process)
                                          End Function
        ' The wait is for the second row to be complete and a process to be present, which puts
        ' the run on the long third clip.
        Assert.True(PumpUntil(Function() Items(t)(1).ConvertStatus = ConvertStatus.Complete AndAlso running() IsNot Nothing, 30))
        Dim id As Integer = running().Id

        ' A second press of the same button during a run is the stop action.
        Click(t.btnConvert)
        Assert.True(PumpUntil(Function() Not t.isConverting, 20))
        ' GetProcessById throws ArgumentException when no process with that id is running, so this
        ' proves the converter process was ended and not left behind.
        Assert.Throws(Of ArgumentException)(Sub() Process.GetProcessById(id))
        Assert.Equal(ConvertStatus.Error, Items(t)(2).ConvertStatus)
        ' The parts finished before the stop are not merged afterwards.
        Assert.False(PumpUntil(Function() Directory.GetFiles(Path.Combine(dir, "out"), "*_merged*").Length > 0, 5))
    End Sub

    <Fact>
    Public Sub PresetEditedAndSavedIsReadBack()
        Dim t As ctl_VideoConvert = Tab()
        Dim custom As String = Path.Combine(Config.UserAppDataPath, "custom_presets.xml")
        ' The custom preset file and the chosen preset name are saved first, so the Finally block
        ' can put the user's real settings back.
        Dim saved As String = If(File.Exists(custom), File.ReadAllText(custom), Nothing), savedPreset As String = Config.ConvertPresetName
        Try
            t.ctlProfile.InitSelectedProfileAndPreset("MP4", "Same as source")
            ' A random suffix keeps the new preset from clashing with a name left by an earlier
            ' run.
            Dim name As String = "Test " & Guid.NewGuid.ToString("N").Substring(0, 6)
            OnDialog(Of frmPresetEdit)(Sub(f)
                                           f.txtPresetName.Text = name
                                           ' The frame size is typed with its label. The read-back
                                           ' below expects only "352x288" to be stored.
                                           f.cmbFrameSize.Text = "352x288   (CIF)"
                                           f.cmbVideoBitrate.Text = "800"
                                           Click(f.btnOK)
                                       End Sub)
            ' btnSetting opens frmPresetEdit modally. The OnDialog handler armed above fills it in
            ' and presses OK.
            Click(t.btnSetting)
            Assert.Equal(name, t.cmbProfile.Preset.PresetName)
            ' The preset chosen here is the one the next start picks.
            Assert.Equal(name, Config.ConvertPresetName)

            Converter.Profile.SaveCustomPreset()
            ' A new Profile reads the presets back from disk, so the assertions check what
            ' SaveCustomPreset wrote and not the copy in memory. The bitrate "800" is expected
            ' back as "800k", and the codec is taken from the MP4 format.
            Dim read As Converter.Profile.Preset = New Converter.Profile().ReadProfile().First(Function(p) p.Format = "MP4").Presets.Find(Function(p) p.PresetName = name)
            Assert.NotNull(read)
            Assert.True(read.IsCustom)
            Assert.Equal("352x288", read.Size)
            Assert.Equal("800k", read.VideoBitrate)
            Assert.Equal("libx264", read.VideoCodec)
        Finally
            ' The test presets are also removed from the list in memory, which the other tests
            ' still share.
            Func.ProfileConvert.First(Function(p) p.Format = "MP4").Presets.RemoveAll(Function(p) p.IsCustom AndAlso p.PresetName.StartsWith("Test "))
            If saved Is Nothing Then File.Delete(custom) Else File.WriteAllText(custom, saved)
            Config.ConvertPresetName = savedPreset
        End Try
    End Sub

    ''' <summary>
    ''' Remove asks first; "Don't show this again" with Yes removes the row and turns the question
    ''' off.
    ''' </summary>
    <Fact>
    Public Sub RemoveAsksAndItsDontShowBoxTurnsTheQuestionOff()
        Dim t As ctl_VideoConvert = Tab()
        t.Add({Clip("r1.mp4", 2, "160x120"), Clip("r2.mp4", 2, "160x120")})
        Try
            ' The question is turned on first, so the test does not depend on how a previous run
            ' left it.
            Config.ConvertDeleteConfirm = True
            Items(t)(1).Selected = True
            ' The program's message box is a plain Form.
            OnDialog(Of Windows.Forms.Form)(Sub(box)
                                                ' Single fails the test if the box does not hold
                                                ' exactly one check box.
                                                Dim dontShow As Windows.Forms.CheckBox = box.Controls.OfType(Of Windows.Forms.CheckBox).Single
                                                If dontShow.Visible Then dontShow.Checked = True
                                                ' Setting DialogResult on a modal form closes it and
                                                ' makes ShowDialog return Yes.
                                                box.DialogResult = Windows.Forms.DialogResult.Yes
                                            End Sub)
            Click(t.btnRemove)
            ' Only the selected second row is removed, and the first keeps its place.
            Assert.Equal({"r1.mp4"}, Items(t).Select(Function(i) Path.GetFileName(i.InputFullName)).ToArray)
            Assert.False(Config.ConvertDeleteConfirm)
        Finally
            ' The setting is put back on, because the dialog answer above turned it off for later
            ' tests.
            Config.ConvertDeleteConfirm = True
        End Try
    End Sub

    <Fact>
    Public Sub InvalidAndFilteredFilesAreRefused()
        Dim t As ctl_VideoConvert = Tab()
        Directory.CreateDirectory(dir)
        Dim bad As String = Path.Combine(dir, "bad.mp4")
        ' A file with a media extension but text content must not become a row.
        File.WriteAllText(bad, "not a video")
        Dim good As String = Clip("good.mp4", 2, "160x120")
        Dim text As String = Path.Combine(dir, "notes.txt")
        File.WriteAllText(text, "x")

        t.Add({bad})
        Assert.Empty(Items(t))

        ' A dropped list with a filtered file in front of a media file adds the media file.
        ' Files added together lie one under another.
        Dim good2 As String = Clip("good2.mp4", 2, "160x120"), good3 As String = Clip("good3.mp4", 2, "160x120")
        Dim data As New Windows.Forms.DataObject(Windows.Forms.DataFormats.FileDrop, New String() {text, good, good2, good3})
        Dim drop As New Windows.Forms.DragEventArgs(data, 0, 0, 0, Windows.Forms.DragDropEffects.Link, Windows.Forms.DragDropEffects.Link)
        ' The private drop handler is called with the item panel as sender, as a real drop onto
        ' the list would call it. notes.txt comes first in the list to show that one filtered file
        ' does not stop the rest.
        GetType(ctl_VideoConvert).GetMethod("ListView_Convert_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {t.PanelConvertItems, drop})
        Assert.Equal({good, good2, good3}, Items(t).Select(Function(i) i.InputFullName).ToArray)
        ' The failure message lists every row's Top, so overlapping rows can be seen at once.
        Assert.True(Items(t)(0).Bottom <= Items(t)(1).Top AndAlso Items(t)(1).Bottom <= Items(t)(2).Top, String.Join(",", Items(t).Select(Function(i) i.Top)))
    End Sub
#End Region

#Region "Issue 9: the player and the video editor"
    <Fact>
    Public Sub PlayerPlaysARowWithItsEffectsAndSubtitle()
        Dim t As ctl_VideoConvert = Tab()
        t.Add({Clip("play.mp4", 6, "320x240")})
        Dim item As ctl_convert_item = Items(t)(0)
        Dim srt As String = Path.Combine(dir, "play.srt")
        ' A single cue from 0 to 5 s is enough to make the player load the file.
        File.WriteAllText(srt, "1" & vbLf & "00:00:00,000 --> 00:00:05,000" & vbLf & "Hello" & vbLf)
        item.Effect = New EffectInfo With {.Enabled = True, .Contrast = 20, .Brightness = -10, .Saturation = 30, .AudioDelay = 0.5}
        item.Subtitle = New SubtitleInfo With {.Enabled = True, .SubtitleFile = srt, .Encoding = "1252", .Size = 2.5, .Delay = 1.5, .Pos = 90}
        item.Selected = True
        Try
            Click(t.btnPlay)
            Dim mp As Mplayer = t.MediaPlayer.Mplayer
            ' The built command line is read from the private _arguments field, because the test
            ' can only see it there.
            Dim args As String = CStr(GetType(Mplayer).GetField("_arguments", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mp))
            ' The player's eq2 options are expected as factors of the percentages: contrast 20 as
            ' 1.2, brightness -10 as -0.1, saturation 30 as 1.3. The 0.5 s audio delay should
            ' appear as -delay 0.5, and encoding "1252" as -subcp cp1252.
            Assert.Contains("eq2=1:1.2:-0.1:1.3", args)
            Assert.Contains("-delay 0.5", args)
            Assert.Contains("-sub """ & srt & """ -subcp cp1252", args)
            Assert.Contains("-subfont-text-scale 2.5", args)
            Assert.Contains("-subdelay 1.5", args)
            Assert.Contains("-subpos 90", args)
            ' A nonzero handle shows the player was given a window to draw into.
            Assert.NotEqual(IntPtr.Zero, mp.WindowHandle)
            ' The played time moves.
            Assert.True(PumpUntil(Function() mp.Position >= 1, 15))
            Assert.Equal(Mplayer.MediaStatus.Playing, mp.PlayStatus)

            ' With the subtitle off, the file's own track is off too.
            mp.CreatMplayerArguments(item.MediaInfo, item.Effect, New SubtitleInfo, item.Audio, Nothing, True, 100)
            Assert.Contains("-nosub", CStr(GetType(Mplayer).GetField("_arguments", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mp)))

            ' The second audio stream of an AVI file has the player's id 2 (its stream index).
            Dim avi As String = Path.Combine(dir, "two.avi")
            ' The three inputs are mapped as stream 0 (video) and streams 1 and 2 (two tones). So
            ' the second audio stream has index 2.
            Run("ffmpeg", "-v error -y -f lavfi -i testsrc=d=1:s=160x120 -f lavfi -i sine=d=1 -f lavfi -i sine=d=1:f=880 -map 0 -map 1 -map 2 -c:v mpeg4 -c:a mp3 """ & avi & """")
            ' AudioID 1 selects the second audio stream, which the assertion expects as -aid 2.
            mp.CreatMplayerArguments(New MediaInfoWrapper.MediaInfo(avi), Nothing, Nothing, New AudioInfo With {.AudioID = 1}, Nothing, True, 100)
            Assert.Contains("-aid 2", CStr(GetType(Mplayer).GetField("_arguments", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(mp)))
        Finally
            ' Stopping happens in Finally, so a failed assertion does not leave the player running
            ' for the next test.
            Click(t.btnStop)
        End Try
        Assert.True(t.MediaPlayer.Mplayer.HasExited)
    End Sub

    <Fact>
    Public Sub EditorTrimAndCropReachTheConvertedFileAndCancelChangesNothing()
        Dim t As ctl_VideoConvert = Tab()
        t.Add({Clip("edit.mp4", 10, "320x240")})
        Dim item As ctl_convert_item = Items(t)(0)
        item.Selected = True

        ' Cancel: the row keeps its settings.
        Dim trim As TrimInfo = item.Trim, crop As CropInfo = item.Crop
        Dim restarted As String = Nothing
        OnDialog(Of frmEditVideo)(Sub(f)
                                      ' A new subtitle position restarts the preview with it.
                                      f.cbSubtitle.Checked = True
                                      f.nudSubtitlePos.Value = 30
                                      ' The arguments are read right after the position changes,
                                      ' inside the dialog. "-subpos 30" here proves the preview
                                      ' restarted with the new position at once.
                                      restarted = CStr(GetType(Mplayer).GetField("_arguments", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f.player.Mplayer))
                                      f.cbTrim.Checked = True
                                      ' Times are set on date-time pickers as Today plus seconds.
                                      ' This edit and the one below are meant to be thrown away by
                                      ' Cancel.
                                      f.dtpTrimEndTime.Value = Today.AddSeconds(4)
                                      f.cbCrop.Checked = True
                                      f.nudCropAreaWidth.Value = 100
                                      Click(f.btnCancel)
                                  End Sub)
        Click(t.btnVideoEdit)
        Assert.Contains("-subpos 30", restarted)
        Assert.Same(trim, item.Trim)
        Assert.Same(crop, item.Crop)
        Assert.False(item.Trim.Enabled)
        Assert.False(item.Crop.Enabled)

        ' OK: a 2 s trim and a 160x120 crop reach the converted file.
        OnDialog(Of frmEditVideo)(Sub(f)
                                      f.cbTrim.Checked = True
                                      f.dtpTrimStartTime.Value = Today.AddSeconds(1)
                                      f.dtpTrimEndTime.Value = Today.AddSeconds(3)
                                      f.cbCrop.Checked = True
                                      f.nudCropAreaWidth.Value = 160
                                      f.nudCropAreaHeight.Value = 120
                                      f.nudLeftMargin.Value = 20
                                      f.nudTopMargin.Value = 10
                                      Click(f.btnOK)
                                  End Sub)
        Click(t.btnVideoEdit)
        Assert.True(item.Trim.Enabled)
        ' A picker value of Today plus 1 s and Today plus 3 s is stored as 1.0 and 3.0 seconds.
        Assert.Equal(1.0, item.Trim.StartTime)
        Assert.Equal(3.0, item.Trim.EndTime)
        Assert.True(item.Crop.Enabled)
        Assert.Equal({160, 120, 20, 10}, {item.Crop.Width, item.Crop.Height, item.Crop.Left, item.Crop.Top})

        ConvertAll(t, "MP4", "Same as source")
        Assert.Equal(ConvertStatus.Complete, item.ConvertStatus)
        ' The 1 s to 3 s trim is expected to give about 2 s of output. The crop of 160x120 at 20,
        ' 10 is expected to give 160x120 frames.
        Assert.InRange(Duration(item.OutputFullName), 1.8, 2.2)
        Assert.Equal("160x120", FrameSize(item.OutputFullName))
    End Sub
#End Region
End Class
