Imports System.Windows.Forms
Imports VideoDownloadCapture

''' <summary>
''' The Options dialog, the Language, Help and Share menus, through the main window as the program
''' builds it. Modal windows are answered from a timer while they are open.
''' </summary>
<Collection("Program")>
Public Class OptionsMenuTests
    ''' <summary>
    ''' Opens the program's main window once per call and returns it, so each test starts from the
    ''' same window. Setting timerReg to 600000 ms (ten minutes) keeps its tick from arriving during
    ''' a test that lasts seconds. DoEvents lets the messages queued by Show run before the caller
    ''' touches the window.
    ''' </summary>
    Private Shared Function ShowMain() As frmMain
        ProgramFolder.Prepare()
        Dim main As frmMain = StreamingVideoRecorder.My.MyProject.Forms.frmMain
        main.timerReg.Interval = 600000
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Runs open, which shows modal windows, and hands each window that becomes visible once to
    ''' answer, outside the timer's tick so that answer may open further modal windows. A window
    ''' still open after 20 seconds is closed, so a fault fails the test instead of hanging it.
    ''' </summary>
    Private Shared Sub Answer(ByVal open As Action, ByVal answer As Action(Of Form))
        ' Forms already answered stay in seen, because HashSet.Add returns False for a repeat, so
        ' each window is handed to answer only once.
        Dim seen As New HashSet(Of Form)
        Dim until As Date = Now.AddSeconds(20)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' After the 20-second limit, every visible answered window
                                   ' other than the main one is closed, which ends its modal loop
                                   ' so open can return.
                                   If Now > until Then seen.Where(Function(f) TypeOf f IsNot frmMain AndAlso f.Visible).ToList().ForEach(Sub(f) f.Close())
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' BeginInvoke posts answer to the message queue, so it runs
                                       ' after this tick returns; a modal loop that answer opens
                                       ' keeps pumping the timer's ticks.
                                       If f.Visible AndAlso seen.Add(f) Then f.BeginInvoke(answer, f)
                                   Next
                               End Sub
            t.Start()
            ' open blocks inside the modal window's loop, and the timer's ticks are delivered by
            ' that loop while it waits.
            open()
        End Using
    End Sub

    <Fact>
    Public Sub OptionsOkSavesForTheNextStartAndCancelKeepsTheOld()
        Dim main As frmMain = ShowMain()
        ' Nothing means no settings file existed, so the Finally block deletes the one this test
        ' writes instead of restoring text.
        Dim ini As String = If(File.Exists(Config.fileConfig), File.ReadAllText(Config.fileConfig), Nothing)
        Dim old As Object() = {Config.DownloadPath, Config.DownloadAutoStart, Config.HotkeyStart}
        Dim folder As String = Path.Combine(Path.GetTempPath(), "svr-options-test")
        Try
            Answer(Sub() main.OptionsToolStripMenuItem.PerformClick(),
                   Sub(f)
                       If TypeOf f IsNot frmOptions Then Return
                       Dim w As frmOptions = DirectCast(f, frmOptions)
                       w.txtDownloadPath.Text = folder
                       ' Flipping the current value guarantees a change whatever was stored
                       ' before.
                       w.cb_DownloadAuto.Checked = Not Config.DownloadAutoStart
                       w.hotkeyStartCtrl.Checked = True
                       w.hotkeyStartAlt.Checked = False
                       w.cmbHotkeyStart.SelectedItem = "F8"
                       w.btnOK.PerformClick()
                   End Sub)
            ' The in-memory values are reset, with DownloadAutoStart set back to its old value, so
            ' the asserts below can pass only if Read takes the flipped values from the file.
            Config.DownloadPath = "" : Config.DownloadAutoStart = CBool(old(1)) : Config.HotkeyStart = ""
            Config.Read()
            Assert.Equal(folder, Config.DownloadPath)
            Assert.Equal(Not CBool(old(1)), Config.DownloadAutoStart)
            ' Ctrl checked, Alt unchecked and key F8 combine to "Ctrl+F8".
            Assert.Equal("Ctrl+F8", Config.HotkeyStart)

            Answer(Sub() main.OptionsToolStripMenuItem.PerformClick(),
                   Sub(f)
                       If TypeOf f IsNot frmOptions Then Return
                       Dim w As frmOptions = DirectCast(f, frmOptions)
                       w.txtDownloadPath.Text = Path.GetTempPath()
                       w.cb_DownloadAuto.Checked = CBool(old(1))
                       ' A sound test started and stopped again ends the capture it started.
                       w.TabControl1.SelectedTab = w.TabPageScreenRecording
                       w.btnTestDeviceSound.PerformClick()
                       w.btnTestDeviceSound.PerformClick()
                       w.btnCancel.PerformClick()
                   End Sub)
            ' The second pass changed fields and then cancelled, so the values from the first pass
            ' must still hold.
            Assert.Equal(folder, Config.DownloadPath)
            Assert.Equal(Not CBool(old(1)), Config.DownloadAutoStart)
            ' "CoreAudio: st" matches both start and stop lines. The last such line must be a
            ' stop, and Last throws if the log has none.
            Dim coreAudio As String() = File.ReadAllLines(Config.filelog).Where(Function(l) l.Contains("CoreAudio: st")).ToArray
            Assert.EndsWith("CoreAudio: stop", coreAudio.Last)
        Finally
            ' In-memory settings are restored even when an assertion fails.
            Config.DownloadPath = CStr(old(0)) : Config.DownloadAutoStart = CBool(old(1)) : Config.HotkeyStart = CStr(old(2))
            If ini Is Nothing Then File.Delete(Config.fileConfig) Else File.WriteAllText(Config.fileConfig, ini)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageMenuListsEachLanguageFileAndSwitchesTheTexts()
        Dim main As frmMain = ShowMain()
        Dim dir As String = Path.Combine(Application.StartupPath, "Lang")
        Dim second As String = Path.Combine(dir, "Testish.xml")
        ' Copies English.xml under the name Testish and changes the File text to "Datei", so the
        ' switch shows in the File menu's caption.
        File.WriteAllText(second, File.ReadAllText(Path.Combine(dir, "English.xml")).Replace("LangName=""English""", "LangName=""Testish""").Replace(" File=""File""", " File=""Datei"""))
        Try
            ' The menu is cleared before InitLanguage rebuilds it from the Lang folder; Single
            ' below fails if any name appears more than once or not at all.
            main.LanguageToolStripMenuItem.DropDownItems.Clear()
            main.InitLanguage()
            Dim items As List(Of ToolStripMenuItem) = main.LanguageToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().ToList()
            Dim testish As ToolStripMenuItem = items.Single(Function(i) i.Text = "Testish")
            testish.PerformClick()
            Assert.Equal("Datei", main.FileToolStripMenuItem.Text)
            Assert.Equal("Testish", Config.Language)
            Assert.True(testish.Checked)
            ' English is found by its Tag rather than its Text.
            items.Single(Function(i) CStr(i.Tag) = "English").PerformClick()
            Assert.Equal("File", main.FileToolStripMenuItem.Text)
            Assert.Equal("English", Config.Language)
        Finally
            ' The added file, the setting, the texts and the menu are all put back so later tests
            ' see English only.
            File.Delete(second)
            Config.Language = "English"
            Lang.ChangeLanguage("English")
            main.LanguageToolStripMenuItem.DropDownItems.Clear()
            main.InitLanguage()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationRefusesABadEmailAndAWrongCode()
        Dim main As frmMain = ShowMain()
        Dim messages As New List(Of String)
        Answer(Sub() main.EnterLicenseCodeToolStripMenuItem.PerformClick(),
               Sub(f)
                   ' Both attempts run in one dialog: a malformed email first, then a well-formed
                   ' email with a wrong code.
                   If TypeOf f Is frmReg Then
                       Dim w As frmReg = DirectCast(f, frmReg)
                       w.txtEmail.Text = "no-email" : w.txtLicense.Text = "1"
                       w.btnRegister.PerformClick()
                       w.txtEmail.Text = "user@example.com" : w.txtLicense.Text = "123456789012345678901234567890"
                       w.btnRegister.PerformClick()
                       w.btnOK.PerformClick()
                   ElseIf f.GetType() Is GetType(Form) Then
                       messages.Add(f.Controls.OfType(Of Label)().First().Text)
                       f.Close()
                   End If
               End Sub)
        ' The messages must come in order, with the placeholders substituted as the program fills
        ' them.
        Assert.Equal({Lang.regInvalidEmail.Replace("[#NewLine#]", vbCrLf), Lang.regInvalidLicense.Replace("[#AppName#]", App.Name)}, messages)
        Assert.False(Reg.Registered)
    End Sub

    <Fact>
    Public Sub ShareLinksCarryTheTextAndTheAddress()
        Dim main As frmMain = ShowMain()
        Dim bin As String = Path.Combine(Path.GetTempPath(), "svr-xdg-open")
        Dim record As String = Path.Combine(bin, "opened.txt")
        Directory.CreateDirectory(bin)
        ' The record is removed so the count of opened addresses starts from zero.
        File.Delete(record)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & record & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Dim items As List(Of ToolStripItem) = main.ShareToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().ToList()
            Assert.NotEmpty(items)
            For Each item As ToolStripItem In items
                item.PerformClick()
            Next
            Dim until As Date = Now.AddSeconds(10)
            ' Waits up to 10 seconds for one line per menu item, since the launches may finish
            ' after PerformClick returns.
            While (Not File.Exists(record) OrElse File.ReadAllLines(record).Length < items.Count) AndAlso Now < until
                Threading.Thread.Sleep(50)
            End While
            Dim opened As String() = File.ReadAllLines(record)
            Assert.Equal(items.Count, opened.Length)
            ' Every opened address carries the escaped website, and at least one carries the
            ' escaped share text.
            Assert.All(opened, Sub(a) Assert.Contains(Uri.EscapeDataString(App.Website), a))
            Assert.Contains(opened, Function(a) a.Contains(Uri.EscapeDataString(App.ShareText)))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub
End Class
