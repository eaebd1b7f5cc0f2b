Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports VideoDownloadCapture

''' <summary>
''' The boss key as the Options dialog sets it, pressed on the X display (through the XTEST
''' extension, as a real key press) while the main window is shown and again while it is hidden.
''' </summary>
<Collection("Program")>
Public Class TrayBossKeyTests
    <DllImport("libX11")> Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XKeysymToKeycode(ByVal display As IntPtr, ByVal keysym As IntPtr) As Byte
    End Function
    <DllImport("libX11")> Private Shared Function XFlush(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeKeyEvent(ByVal display As IntPtr, ByVal keycode As UInteger, ByVal isPress As Boolean, ByVal delay As IntPtr) As Integer
    End Function

    ''' <summary>Presses and releases Ctrl+Alt+J (Control_L, Alt_L, j).</summary>
    Private Shared Sub PressCtrlAltJ()
        ' Each press opens its own display connection and closes it after flushing, so no X
        ' connection outlives the call.
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim codes As UInteger() = {&HFFE3, &HFFE9, &H6A}.Select(Function(k) CUInt(XKeysymToKeycode(display, New IntPtr(k)))).ToArray()
        For Each c As UInteger In codes : XTestFakeKeyEvent(display, c, True, IntPtr.Zero) : Next
        ' Keys are released in reverse order (j, then Alt, then Ctrl), as a person lifting the
        ' chord would.
        For Each c As UInteger In codes.Reverse() : XTestFakeKeyEvent(display, c, False, IntPtr.Zero) : Next
        ' XFlush sends the queued fake events to the server before the connection is closed.
        XFlush(display)
        XCloseDisplay(display)
    End Sub

    ''' <summary>
    ''' Runs the message loop every 20 ms until the condition holds or 10 seconds pass, then returns
    ''' the condition's final value, so a late success still counts.
    ''' </summary>
    Private Shared Function PumpUntil(ByVal done As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    <Fact>
    Public Sub BossKeyHidesTheMainWindowAndBringsItBackWhileHidden()
        ProgramFolder.Prepare()
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        ' Sets this timer's ticks ten minutes apart so they do not fire while the test runs.
        main.timerReg.Interval = 600000
        main.Show()
        ' Nothing here means no config file existed, and the Finally block deletes the file the
        ' test created.
        Dim ini As String = If(File.Exists(Config.fileConfig), File.ReadAllText(Config.fileConfig), Nothing)
        Dim old As Object() = {Config.HotkeyEnable, Config.HotkeyBoss}
        ' Polls every 50 ms until a visible Options dialog appears, then stops itself, turns on
        ' the Ctrl+Alt+J boss key and clicks OK.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim w As frmOptions = Application.OpenForms.OfType(Of frmOptions)().FirstOrDefault()
                               If w Is Nothing OrElse Not w.Visible Then Return
                               t.Stop()
                               w.cbHotkeyEnable.Checked = True
                               w.hotkeyBossCtrl.Checked = True
                               w.hotkeyBossAlt.Checked = True
                               w.cmbHotkeyBoss.SelectedItem = "J"
                               w.btnOK.PerformClick()
                           End Sub
        Try
            ' The timer starts before the menu click so it can fill in and confirm the dialog
            ' while the click is still running. The assert right after relies on OK having already
            ' saved the setting.
            t.Start()
            main.OptionsToolStripMenuItem.PerformClick()
            Assert.Equal("Ctrl+Alt+J", Config.HotkeyBoss)
            PumpUntil(Function() main.Opacity = 1)
            Threading.Thread.Sleep(300)

            PressCtrlAltJ()
            ' Hiding must remove both the window and its tray icon.
            Assert.True(PumpUntil(Function() Not main.Visible And Not main.NotifyIcon.Visible), "the boss key did not hide the window")
            PressCtrlAltJ()
            Assert.True(PumpUntil(Function() main.Visible And main.NotifyIcon.Visible And main.Opacity = 1), "the boss key did not bring the hidden window back")
            ' Shown again from the tray menu (ActiveMe) after closing to the tray, one press hides it.
            main.HideMe()
            main.ActiveMe()
            PressCtrlAltJ()
            Assert.True(PumpUntil(Function() Not main.Visible), "the boss key did not hide the window shown from the tray")
            PressCtrlAltJ()
            ' The result is not asserted; this press only returns the window to view.
            PumpUntil(Function() main.Visible And main.Opacity = 1)
        Finally
            t.Dispose()
            ' Restores the hotkey settings held in memory, then the file on disk as it was.
            Config.HotkeyEnable = CBool(old(0)) : Config.HotkeyBoss = CStr(old(1))
            If ini Is Nothing Then File.Delete(Config.fileConfig) Else File.WriteAllText(Config.fileConfig, ini)
        End Try
    End Sub
End Class
