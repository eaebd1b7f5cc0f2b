Imports System.Reflection
Imports VideoDownloadCapture

''' <summary>
''' "Select window" on the Record tab: the region picker, shown as a modal dialog, finds the
''' program's window under the cursor and the recording takes that window's size.
''' </summary>
<Collection("Program")>
Public Class RecordWindowPickTests
    Private Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub SelectWindowRecordsTheWindowUnderTheCursor()
        ProgramFolder.Prepare()
        Dim folder As String = Path.Combine(Path.GetTempPath, "rec_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        Pump(200)
        Config.Recording_OutputFolder = folder
        Config.Recording_ShowHotkeyTips = False
        Config.Recording_OutputNameType = RecordingFileNameType.Auto
        Dim tab As ctl_ScreenRecord = main.tabRecord
        tab.rbRecordScreen.Checked = True
        tab.cmbRegion.SelectedIndex = 2

        Dim picked As Rectangle
        Dim pick As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler pick.Tick, Sub()
                                  For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
                                      If TypeOf f Is frmPrevewSelectedWindow AndAlso f.Visible Then
                                          pick.Stop()
                                          f.Close()
                                      End If
                                      Dim sel As selectRecordRegion = TryCast(f, selectRecordRegion)
                                      If sel Is Nothing OrElse Not sel.Visible OrElse sel.Enabled Then Continue For
                                      ' The cursor over the middle of the main window, then the hook's move and a click.
                                      Windows.Forms.Cursor.Position = New Point(main.Left + main.Width \ 2, main.Top + main.Height \ 2)
                                      Dim p As Point = Windows.Forms.Cursor.Position
                                      GetType(selectRecordRegion).GetMethod("m_MHook_MHookEvent", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sel, {Nothing, New MHookEventArgs(ButtonStatus.None, p.X, p.Y)})
                                      sel.Enabled = True
                                      GetType(Windows.Forms.Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sel, {New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)})
                                      picked = sel.SelectedImageRect
                                      If picked.IsEmpty Then sel.DialogResult = Windows.Forms.DialogResult.Cancel Else sel.btnOK.PerformClick()
                                  Next
                              End Sub
        pick.Start()
        tab.StartRecording()
        pick.Dispose()
        Assert.False(picked.IsEmpty)
        Assert.True(Rectangle.Intersect(picked, main.Bounds) = picked)
        Assert.Equal(RecordingStatus.Recording, tab.RecStatus)
        Pump(1500)
        tab.StopRecording()
        Dim psi As New ProcessStartInfo("ffprobe", "-v error -show_entries stream=width,height -of csv=p=0 """ & Directory.GetFiles(folder).Single & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using probe As Process = Process.Start(psi)
            Assert.Equal((picked.Width And Not 1) & "," & (picked.Height And Not 1), probe.StandardOutput.ReadToEnd.Trim.Split(ChrW(10))(0).Trim)
        End Using
    End Sub
End Class
