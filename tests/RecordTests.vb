Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' The Record tab as frmMain joins it, recording this machine's X display through ffmpeg.
''' </summary>
<Collection("Program")>
Public Class RecordTests
    ''' <summary>
    ''' Pump keeps the UI thread handling messages for the given time, in 10 ms sleeps, so timers
    ''' and recorder events run while a test waits. Thread.Sleep alone would hold them up.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function Probe(ByVal file As String, ByVal entries As String) As String
        ' With csv=p=0, ffprobe prints the chosen entries separated by commas, without a section
        ' name. For stream=width,height on a 640x480 video it prints 640,480.
        Dim psi As New ProcessStartInfo("ffprobe", "-v error -show_entries " & entries & " -of csv=p=0 """ & file & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            Dim output As String = p.StandardOutput.ReadToEnd.Trim
            p.WaitForExit()
            ' Only the first line is returned, so a file with several streams reports the first
            ' one.
            Return output.Split(ChrW(10))(0).Trim
        End Using
    End Function

    Private Shared Function OpenTab(ByVal folder As String) As frmMain
        ProgramFolder.Prepare()
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        ' The wait lets the shown window handle its start-up messages before the settings below
        ' are assigned.
        Pump(200)
        Config.Recording_OutputFolder = folder
        Config.Recording_ShowHotkeyTips = False
        Config.Recording_OutputNameType = RecordingFileNameType.Auto
        Return main
    End Function

    Private Shared Function NewFolder() As String
        ' The GUID in N format gives 32 hex digits without hyphens. Each test thus gets an empty
        ' folder of its own, and Single can find its file.
        Dim folder As String = Path.Combine(Path.GetTempPath, "rec_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Full screen, then a 320x240 custom area chosen in the region picker (which covers the
    ''' screen, so its picture lies over what it shows), started, paused,
    ''' resumed and stopped from the tray menu, whose texts follow RecStatus.
    ''' </summary>
    <Fact>
    Public Sub ScreenRecordingsHaveTheSizeOfTheirRegion()
        Dim folder As String = NewFolder()
        Dim main As frmMain = OpenTab(folder)
        Dim tab As ctl_ScreenRecord = main.tabRecord
        tab.rbRecordScreen.Checked = True
        tab.cmbRegion.SelectedIndex = 0
        tab.StartRecording()
        Assert.Equal(RecordingStatus.Recording, tab.RecStatus)
        Pump(2000)
        tab.StopRecording()
        Assert.Equal(RecordingStatus.Stopped, tab.RecStatus)
        ' Single fails unless exactly one file was written.
        Dim full As String = Directory.GetFiles(folder).Single
        Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
        ' And Not 1 clears the lowest bit, rounding each side down to an even number. A 1366x768
        ' screen is expected as 1366,768, and a 1365-pixel width as 1364.
        Assert.Equal((screen.Width And Not 1) & "," & (screen.Height And Not 1), Probe(full, "stream=width,height"))

        tab.cmbRegion.SelectedIndex = 1
        Dim pickerBounds As Rectangle
        ' The picker is modal, so this timer finds it while the tray item's click blocks.
        Dim pick As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler pick.Tick, Sub()
                                  For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
                                      Dim sel As selectRecordRegion = TryCast(f, selectRecordRegion)
                                      If sel Is Nothing OrElse Not sel.Visible Then Continue For
                                      ' The timer stops at once so that later ticks do not answer
                                      ' the picker a second time.
                                      pick.Stop()
                                      pickerBounds = sel.Bounds
                                      sel.MoveSelectedRegionTo(New Size(320, 240), New Point(40, 30))
                                      ' PerformClick raises Click only on a button that can be
                                      ' selected, which needs its form to be enabled.
                                      sel.Enabled = True
                                      sel.btnOK.PerformClick()
                                  Next
                              End Sub
        pick.Start()
        ' The click returns only after the picker has closed.
        main.menuTrayStartRecording.PerformClick()
        pick.Dispose()
        Assert.Equal(screen, pickerBounds)
        Assert.Equal(RecordingStatus.Recording, tab.RecStatus)
        Assert.NotNull(main.frmSelect)
        Pump(1500)
        ' A click on the same tray item while recording pauses the recording.
        main.menuTrayStartRecording.PerformClick()
        Assert.Equal(RecordingStatus.Paused, tab.RecStatus)
        ' The paused label covers only its own corner of the area.
        Assert.InRange(main.frmSelect.Width, main.frmSelect.lblPause.Right, 100)
        ' The texts are checked while the menu is open: Resume replaces Start, and Stop stays
        ' enabled during the pause.
        main.menuTray.Show(0, 0)
        Assert.Equal(Lang.btnResume, main.menuTrayStartRecording.Text)
        Assert.True(main.menuTrayStopRecording.Enabled)
        main.menuTray.Close()
        Pump(500)
        main.menuTrayStartRecording.PerformClick()
        Assert.Equal(RecordingStatus.Recording, tab.RecStatus)
        Pump(1500)
        main.menuTrayStopRecording.PerformClick()
        Assert.Equal(RecordingStatus.Stopped, tab.RecStatus)
        Assert.Null(main.frmSelect)
        ' The region file is the one that differs from the full-screen file.
        Dim region As String = Directory.GetFiles(folder).Single(Function(f) f <> full)
        Assert.Equal("320,240", Probe(region, "stream=width,height"))
        Assert.Equal(2, tab.lvRecordedFiles.Items.Count)
    End Sub

    ''' <summary>
    ''' Sound only, with a pause: the parts join into one mp3 as long as the recording ran, and the
    ''' listed file goes to the Convert tab.
    ''' </summary>
    <Fact>
    Public Sub SoundRecordingLastsAsLongAsItRanAndGoesToConvert()
        Dim folder As String = NewFolder()
        Dim main As frmMain = OpenTab(folder)
        Dim tab As ctl_ScreenRecord = main.tabRecord
        tab.rbRecordAudio.Checked = True
        ' Index 2 of the audio input list is chosen here. Finally restores screen mode and index 0
        ' because every test in the collection shares the main window.
        tab.cmbAudioInput.SelectedIndex = 2
        Try
            tab.StartRecording()
            Pump(1500)
            tab.PauseRecording()
            Pump(700)
            tab.ResumeRecording()
            Pump(1500)
            tab.StopRecording()
        Finally
            tab.rbRecordScreen.Checked = True
            tab.cmbAudioInput.SelectedIndex = 0
        End Try
        Dim sound As String = Directory.GetFiles(folder).Single
        Assert.EndsWith(".mp3", sound)
        ' The two 1500 ms runs make about 3 s of sound, and the range leaves slack for starting
        ' and stopping. InvariantCulture parses the dot that ffprobe prints as the decimal
        ' separator.
        Assert.InRange(Double.Parse(Probe(sound, "format=duration"), Globalization.CultureInfo.InvariantCulture), 2.5, 3.8)

        ' With silence dropped, a recording that heard no sound (none plays here) leaves no file.
        Config.Recording_AudioDiscardSilence = True
        tab.rbRecordAudio.Checked = True
        Try
            tab.StartRecording()
            Pump(1000)
            tab.StopRecording()
        Finally
            tab.rbRecordScreen.Checked = True
            Config.Recording_AudioDiscardSilence = False
        End Try
        ' Only the mp3 from the first run remains.
        Assert.Equal({sound}, Directory.GetFiles(folder))

        tab.lvRecordedFiles.Items(0).Selected = True
        ' Play opens the program's player on the file.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.btnPlay, {EventArgs.Empty})
        ' Single fails if the player did not open or opened twice.
        Dim player As frmPlayer = Windows.Forms.Application.OpenForms.OfType(Of frmPlayer).Single
        Assert.Equal(Path.GetFileName(sound), player.Text)
        player.Close()
        ' OnClick is protected in Control, so reflection calls it to raise Click directly.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tab.btnAddToConvert, {EventArgs.Empty})
        ' Pumping gives the switch to the Convert tab time to finish before its visibility is
        ' checked.
        Pump(1500)
        Assert.True(main.tabConvert.Visible)
        ' Going back to the Download tab leaves the shared window the way the other tests expect
        ' it.
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.btn_tabDownload, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' "Select window": the picker, shown as a modal dialog, finds the program's window under the
    ''' cursor and the recording takes that window's size.
    ''' </summary>
    <Fact>
    Public Sub SelectWindowRecordsTheWindowUnderTheCursor()
        Dim folder As String = NewFolder()
        Dim main As frmMain = OpenTab(folder)
        Dim tab As ctl_ScreenRecord = main.tabRecord
        ' The Record tab is brought to the front so that its file list is what lies under the
        ' cursor.
        main.ChangeTab(StreamingVideoRecorder.Tab.Record)
        tab.rbRecordScreen.Checked = True
        tab.cmbRegion.SelectedIndex = 2

        Dim picked As Rectangle
        Dim pick As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler pick.Tick, Sub()
                                  For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
                                      ' A visible preview window stops the polling and is closed.
                                      If TypeOf f Is frmPrevewSelectedWindow AndAlso f.Visible Then
                                          pick.Stop()
                                          f.Close()
                                      End If
                                      Dim sel As selectRecordRegion = TryCast(f, selectRecordRegion)
                                      ' Only a picker that is still disabled is handled. It is
                                      ' enabled below, so later ticks skip it.
                                      If sel Is Nothing OrElse Not sel.Visible OrElse sel.Enabled Then Continue For
                                      ' The cursor over the tab's file list (the hidden Download tab lies under it), then the hook's move and a click.
                                      Windows.Forms.Cursor.Position = tab.lvRecordedFiles.PointToScreen(New Point(tab.lvRecordedFiles.Width \ 2, tab.lvRecordedFiles.Height \ 2))
                                      ' The position is read back as the system took it, rather
                                      ' than computed again.
                                      Dim p As Point = Windows.Forms.Cursor.Position
                                      ' The hook handler is private, so reflection calls it with a
                                      ' move (ButtonStatus.None) at the cursor, as the mouse hook
                                      ' would send it.
                                      GetType(selectRecordRegion).GetMethod("m_MHook_MHookEvent", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sel, {Nothing, New MHookEventArgs(ButtonStatus.None, p.X, p.Y)})
                                      sel.Enabled = True
                                      ' OnMouseUp with the left button stands for the click that
                                      ' ends the pick.
                                      GetType(Windows.Forms.Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sel, {New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)})
                                      picked = sel.SelectedImageRect
                                      ' An empty rectangle cancels the dialog, so StartRecording
                                      ' returns and the assert below fails instead of the test
                                      ' hanging.
                                      If picked.IsEmpty Then sel.DialogResult = Windows.Forms.DialogResult.Cancel Else sel.btnOK.PerformClick()
                                  Next
                              End Sub
        pick.Start()
        tab.StartRecording()
        pick.Dispose()
        Assert.False(picked.IsEmpty)
        ' The picked area must equal the file list's bounds in screen coordinates.
        Assert.Equal(tab.RectangleToScreen(tab.lvRecordedFiles.Bounds), picked)
        Assert.Equal(RecordingStatus.Recording, tab.RecStatus)
        Pump(1500)
        tab.StopRecording()
        ' Odd sides are rounded down to even, so a 451x233 area is expected as 450,232.
        Assert.Equal((picked.Width And Not 1) & "," & (picked.Height And Not 1), Probe(Directory.GetFiles(folder).Single, "stream=width,height"))
    End Sub
End Class
