Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' The iTunes window as the Tools menu opens it, with the stand-in library in a folder of the
''' test, and the audio editor.
''' </summary>
<Collection("Program")>
Public Class ITunesAndAudioEditorTests
    ''' <summary>
    ''' Unlike the pump in the convert tests, this one stops as soon as done returns True. It does
    ''' not check again at the deadline, so callers test the outcome themselves.
    ''' </summary>
    Private Shared Sub Pump(ByVal milliseconds As Integer, Optional ByVal done As Func(Of Boolean) = Nothing)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until AndAlso (done Is Nothing OrElse Not done())
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Sub Click(ByVal c As Windows.Forms.Control)
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function MakeMedia(ByVal folder As String, ByVal name As String, ByVal args As String) As String
        Dim file As String = Path.Combine(folder, name)
        ' The caller's arguments go between the fixed options and the quoted output file. Only the
        ' exit is waited for, and the output is not read.
        Dim psi As New ProcessStartInfo("ffmpeg", "-loglevel error -y " & args & " """ & file & """") With {.UseShellExecute = False}
        Process.Start(psi).WaitForExit()
        Return file
    End Function

    Private Shared Function Seconds(ByVal file As String) As Double
        ' MediaInfo reports the play time in milliseconds. Val gives 0 for an empty or non-numeric
        ' value, so a file it cannot read shows up as 0 seconds.
        Return Val(New MediaInfoWrapper.MediaInfo(file).General(0).PlayTime) / 1000
    End Function

    ''' <summary>
    ''' Opens the iTunes window from the main window's Tools menu, with the library and the
    ''' converted files in folders of the test, adds the files and presses Start; the trial
    ''' reminder is answered with Evaluate once its countdown ends. busyCheck runs right after
    ''' the batch has started. Returns the window after the batch.
    ''' </summary>
    Private Shared Function RunBatch(ByVal folder As String, ByVal files As String(), Optional ByVal busyCheck As Action(Of frmiTunes) = Nothing, Optional ByVal wait As Integer = 60000) As frmiTunes
        ProgramFolder.Prepare()
        ' The music folder is pointed into the test folder through XDG_MUSIC_DIR, and the
        ' assertions look for the library folder under it. Clearing iTunesApp makes the next use
        ' set up the library again with this folder.
        Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", Path.Combine(folder, "Music"))
        iTunes.TransferiTunes.iTunesApp = Nothing
        Config.ConvertPath = Path.Combine(folder, "Convert")

        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        ' The window opens through the main window's menu, and frmiTunes is then the default
        ' instance that menu showed.
        main.AddToITunesToolStripMenuItem.PerformClick()
        Dim frm As frmiTunes = StreamingVideoRecorder.My.MyProject.Forms.frmiTunes
        Pump(300)
        For Each f As String In files
            frm.AddFiles(f)
        Next

        ' The reminder's Evaluate button stays disabled during its countdown. The timer keeps
        ' polling the open forms until the button is enabled, clicks it once and stops.
        Dim answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                        Dim reminder As frmReminder_Trial = TryCast(f, frmReminder_Trial)
                                        If reminder IsNot Nothing AndAlso reminder.btnEvaluate.Enabled Then
                                            answer.Stop()
                                            Click(reminder.btnEvaluate)
                                            Exit For
                                        End If
                                    Next
                                End Sub
        answer.Start()
        ' The Start click does not return while the reminder is shown modally. The timer above
        ' answers it from inside that loop.
        Click(frm.btnStart)
        answer.Dispose()
        ' busyCheck runs as soon as the Start click returns, while the batch is still running.
        If busyCheck IsNot Nothing Then busyCheck(frm)
        ' The batch counts as over when the Start button shows its start caption again and every
        ' row is Complete or Error. The 200 ms pump afterwards lets the final label updates paint.
        Pump(wait, Function() frm.btnStart.Title = Lang.btnStart AndAlso frm.ListviewConvert.Items.Cast(Of ctl_itunes_item).All(Function(i) i.Status = iTunesStatus.Complete OrElse i.Status = iTunesStatus.Error))
        Pump(200)
        Return frm
    End Function

    Private Shared Sub Finish(ByVal folder As String, ByVal convertPath As String)
        ' ToArray copies the open forms first, because closing a form changes OpenForms while it
        ' is being looped over.
        For Each frm As frmiTunes In Windows.Forms.Application.OpenForms.OfType(Of frmiTunes).ToArray
            frm.Close()
        Next
        Environment.SetEnvironmentVariable("XDG_MUSIC_DIR", Nothing)
        iTunes.TransferiTunes.iTunesApp = Nothing
        Config.ConvertPath = convertPath
        ' The folder is deleted last, after the window is closed, the environment variable is
        ' cleared and the saved convert path is restored.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub MP3IsConvertedAndMP4GoesInAsItIs()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr itunes " & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim convertPath As String = Config.ConvertPath
        Try
            ' The 4.4 s tone is not a whole number of seconds. The assertion on its length below
            ' shows it is kept whole, not rounded.
            Dim mp3 As String = MakeMedia(folder, "song.mp3", "-f lavfi -i sine=duration=4.4")
            Dim mp4 As String = MakeMedia(folder, "clip.mp4", "-f lavfi -i testsrc=duration=2:size=160x120:rate=10 -f lavfi -i sine=duration=2 -c:v libx264 -pix_fmt yuv420p -c:a aac -shortest")
            Dim frm As frmiTunes = RunBatch(folder, {mp3, mp4})

            Dim items As ctl_itunes_item() = frm.ListviewConvert.Items.Cast(Of ctl_itunes_item).ToArray
            Assert.All(items, Sub(i) Assert.Equal(iTunesStatus.Complete, i.Status))
            ' The MP3 is converted to an MP4 of the same name in the convert folder. The MP4 keeps
            ' its own path as output, because it is used without converting.
            Assert.Equal(Path.Combine(folder, "Convert", "song.mp4"), items(0).OutputFullName)
            Assert.Equal(mp4, items(1).OutputFullName)
            Assert.Equal(100, items(0).ProgressBar.Value)
            Assert.Equal(String.Format("{0}:  {1}", Lang.iTunesTracksCount, 2), frm.lblTrackCounts.Text)

            Dim library As String = Path.Combine(folder, "Music", "iTunes Library")
            Dim converted As New MediaInfoWrapper.MediaInfo(Path.Combine(library, "song.mp4"))
            Assert.Equal("MPEG-4", converted.General(0).Format)
            Assert.Equal("AAC", converted.Audio(0).Format)
            ' A clip under a minute is converted whole, not cut to its rounded length.
            Assert.InRange(Seconds(Path.Combine(library, "song.mp4")), 4.3, 4.6)
            ' A byte-for-byte match shows the MP4 was copied into the library unchanged.
            Assert.Equal(File.ReadAllBytes(mp4), File.ReadAllBytes(Path.Combine(library, "clip.mp4")))
        Finally
            Finish(folder, convertPath)
        End Try
    End Sub

    <Fact>
    Public Sub LongClipIsCutToAThirdForTheTrialAndTheWindowIsBusyMeanwhile()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr itunes " & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim convertPath As String = Config.ConvertPath
        Try
            ' A 90 s tone is expected to come out at about 30 s in the library, a third of its
            ' length, because the trial is not registered.
            Dim wav As String = MakeMedia(folder, "long.wav", "-f lavfi -i sine=duration=90 -ar 8000 -ac 1")
            Dim frm As frmiTunes = RunBatch(folder, {wav}, Sub(f)
                                              ' The protected OnOpening raises the context menu's
                                              ' Opening event without showing the menu. The items
                                              ' it disables during a batch can then be checked.
                                              GetType(Windows.Forms.ContextMenuStrip).GetMethod("OnOpening", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.ContextMenuStrip_Convert, {New ComponentModel.CancelEventArgs})
                                              Assert.False(f.AddFilesToolStripMenuItem.Enabled)
                                              Assert.False(f.ClearToolStripMenuItem.Enabled)
                                          End Sub)

            ' Reg.Registered must be False, because the trial cut is what this test expects.
            Assert.False(Reg.Registered)
            Assert.Equal(iTunesStatus.Complete, CType(frm.ListviewConvert.Items(0), ctl_itunes_item).Status)
            Assert.InRange(Seconds(Path.Combine(folder, "Music", "iTunes Library", "long.mp4")), 29.9, 30.2)
        Finally
            Finish(folder, convertPath)
        End Try
    End Sub

    <Fact>
    Public Sub StoppedBatchAddsNothingToTheLibrary()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr itunes " & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim convertPath As String = Config.ConvertPath
        Try
            ' A 90 s 720p clip with no audio keeps the converter busy long enough to be stopped
            ' partway.
            Dim avi As String = MakeMedia(folder, "long.avi", "-f lavfi -i testsrc=duration=90:size=1280x720:rate=25")
            Dim frm As frmiTunes = RunBatch(folder, {avi}, Sub(f)
                                                               ' Stopped while the converter writes its output.
                                                               Pump(30000, Function() File.Exists(Path.Combine(folder, "Convert", "long.mp4")))
                                                               ' Pressing Start during a batch stops it. The 5000
                                                               ' ms passed to RunBatch limits the wait that
                                                               ' follows.
                                                               Click(f.btnStart)
                                                           End Sub, 5000)

            ' The stopped row goes back to waiting, and the track count stays at 0, so nothing
            ' reached the library.
            Assert.Equal(iTunesStatus.Waitting, CType(frm.ListviewConvert.Items(0), ctl_itunes_item).Status)
            Assert.Equal(String.Format("{0}:  {1}", Lang.iTunesTracksCount, 0), frm.lblTrackCounts.Text)
        Finally
            Finish(folder, convertPath)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingTwoSecondsOfASixSecondSoundExportsFourSeconds()
        ProgramFolder.Prepare()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr audio " & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim wav As String = MakeMedia(folder, "tone.wav", "-f lavfi -i sine=duration=6 -ar 44100 -ac 2")
            Using editor As New frmEditAudio(wav)
                editor.Show()
                Pump(200)
                ' The duration label is read before the edit, so the 4 s that follows can be
                ' traced to the deletion: 6 s minus the 1 s to 3 s span.
                Assert.Equal(String.Format("{0}: 00:00:06", Lang.commDuration), editor.lblDuration.Text)
                editor.nudBegin.Value = 1
                editor.nudEnd.Value = 3
                Click(editor.btnDeleteSelection)
                Assert.Equal(String.Format("{0}: 00:00:04", Lang.commDuration), editor.lblDuration.Text)
                editor.cbFrequencies.SelectedItem = "22050"

                Dim output As String = Path.Combine(folder, "out.wav")
                ' Export returns 0 on success. The stereo channels are expected to be kept while
                ' the rate changes to the chosen 22050.
                Assert.Equal(0, editor.Export(output))
                Dim mi As New MediaInfoWrapper.MediaInfo(output)
                Assert.InRange(Seconds(output), 3.99, 4.01)
                Assert.Equal("22050", mi.Audio(0).SamplingRate)
                Assert.Equal("2", mi.Audio(0).Channels)
                editor.Close()
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub EditsAcrossCutPiecesAndSelectionOnlyExportKeepTheRightSound()
        ProgramFolder.Prepare()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr audio " & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            ' One second of 200 Hz, two of 800 Hz, three of 200 Hz: deleting 1 s to 3 s leaves the
            ' low tone only.
            Dim wav As String = MakeMedia(folder, "tones.wav", "-f lavfi -i sine=f=200:d=1 -f lavfi -i sine=f=800:d=2 -f lavfi -i sine=f=200:d=3 -filter_complex concat=n=3:v=0:a=1 -ar 8000")
            Using editor As New frmEditAudio(wav)
                editor.Show()
                Pump(200)
                editor.nudBegin.Value = 1
                editor.nudEnd.Value = 3
                Click(editor.btnDeleteSelection)
                ' 0.5 s to 2.5 s of what is left spans the cut: 0.5 s before it, 1.5 s after.
                editor.nudBegin.Value = 0.5D
                editor.nudEnd.Value = 2.5D
                ' Reducing to the 0.5 s to 2.5 s selection leaves a 2 s sound, and the selection
                ' is reset to 0 to 2 over the new whole.
                Click(editor.btnReduceToSelection)
                Assert.Equal(0D, editor.nudBegin.Value)
                Assert.Equal(2D, editor.nudEnd.Value)

                ' Only the last second of the selection, mono and 8 bits.
                editor.nudBegin.Value = 1
                editor.rbSelection.Checked = True
                editor.rbMono.Checked = True
                editor.cbBits.SelectedItem = "8"
                Dim output As String = Path.Combine(folder, "part.wav")
                Assert.Equal(0, editor.Export(output))
                Dim mi As New MediaInfoWrapper.MediaInfo(output)
                Assert.InRange(Seconds(output), 0.99, 1.01)
                Assert.Equal("1", mi.Audio(0).Channels)
                Assert.Equal("8", mi.Audio(0).Get("BitDepth"))

                ' No 800 Hz tone is left: its volume over the export is that of silence.
                Dim psi As New ProcessStartInfo("ffmpeg", "-hide_banner -i """ & output & """ -af highpass=f=600,highpass=f=600,volumedetect -f null -") With {.UseShellExecute = False, .RedirectStandardError = True}
                Dim p As Process = Process.Start(psi)
                Dim report As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                ' If no max_volume line is found, Val gives 0. That is above -30, so the test
                ' fails and shows the report.
                Dim peak As Double = Val(Text.RegularExpressions.Regex.Match(report, "max_volume: (-?[\d.]+)").Groups(1).Value)
                Assert.True(peak < -30, report)
                editor.Close()
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class
