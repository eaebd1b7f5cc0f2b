' Main window of the recorder application. It hosts the download, convert and screen-record tab
' controls, switches between them, and routes menu, tray-menu and global-hotkey commands to them.
' At startup frmMain_Load keeps the form invisible and calls Init, which reads the configuration,
' sets up registration, audio devices and the tabs; frmMain_Shown then starts the registration
' timer and the fade-in timer and registers hotkeys. The fields maximized and hided track window
' state across ActiveMe, HideMe, the boss key and close handling. Closing either hides the window
' to the tray or runs ExitApplication, which saves state and ends the process.
Imports StreamingVideoRecorder
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports System.Xml
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports ZenvitorCoreAudio

Namespace Global.VideoDownloadCapture
Public Class frmMain
    ''' <summary>
    ''' Reapplies every visible string from Lang. frmMain_Load hooks it to Lang.onLanguageChanged
    ''' before Init runs. SuspendLayout and ResumeLayout wrap the updates so the form is laid out
    ''' once rather than after each text change.
    ''' </summary>
    Public Sub ChangeLanguageText()
        Try
            Me.SuspendLayout()
            Me.lblAppName.Text = App.Name
            Me.Text = App.Name
            NotifyIcon.Text = App.Name

            FileToolStripMenuItem.Text = Lang.menuFile
            menuDownloadAddBatchURLs.Text = Lang.menuAddBatchUrls & "..."
            menuConvertAddFiles.Text = Lang.menuAddFiles & "..."
            AudioEditorToolStripMenuItem.Text = Lang.commAudioEditor & "..."
            AdvancedVideoRecorderToolStripMenuItem.Text = Lang.downloadAdvancedRecorder & "..."
            ExitToolStripMenuItem.Text = Lang.menuExit
            LanguageToolStripMenuItem.Text = Lang.menuLanguage
            HelpToolStripMenuItem.Text = Lang.menuHelp
            EnterLicenseCodeToolStripMenuItem.Text = Lang.menuEnterLicense
            UpdateToolStripMenuItem.Text = Lang.menuCheckUpdates
            SupportToolStripMenuItem.Text = Lang.menuOnlineSupport
            ' The forum caption comes from the shared common-language table keyed by
            ' Config.AppLanguage, not from a Lang property like the other captions.
            ForumToolStripMenuItem.Text = Zenvitor.CommUtilities.Lang.GetCommonLang("OnlineForum", Config.AppLanguage)
            AboutToolStripMenuItem.Text = Lang.menuAbout
            ShowLogToolStripMenuItem.Text = Lang.btnViewLogs & "..."

            SuggestNewVideositeToolStripMenuItem.Text = Lang.menuNewWebsite
            ToolsToolStripMenuItem.Text = Lang.menuTools
            OptionsToolStripMenuItem.Text = Lang.menuOptions & "..."
            AddToITunesToolStripMenuItem.Text = Lang.btnAddToiTunes & "..."

            ' Right-aligns the menu strip against the minimize button: its left edge is
            ' btnMin.Left minus the summed widths of the five top-level menus, minus a 20-pixel
            ' gap. For example, btnMin.Left 900 with menus totalling 300 wide puts the strip at
            ' 580. The widths are read after the new captions are set, so a longer translation
            ' moves the strip left.
            menuMain.Left = (btnMin.Left) - (HelpToolStripMenuItem.Width + LanguageToolStripMenuItem.Width + FileToolStripMenuItem.Width + ToolsToolStripMenuItem.Width + ShareToolStripMenuItem.Width) - 20

            'tray menu
            menuTrayOptions.Text = Lang.menuOptions & "..."
            menuTrayAbout.Text = Lang.menuAbout & "..."
            menuTrayExit.Text = Lang.menuExit

            'top main
            btn_tabDownload.Title = Lang.btnDownload
            btn_tabConvert.Title = Lang.btnConvert
            btn_tabRecord.Title = Lang.btnScreenRecord
            ' The three tab buttons are passed to Lang.Layout after their titles change; the three
            ' Nothing arguments fill unused slots.
            Lang.Layout(btn_tabDownload, btn_tabRecord, btn_tabConvert, Nothing, Nothing, Nothing)

            'Align
            btnOptions.Text = Lang.menuOptions
            btnReg.Text = Lang.btnRegister
            ' Placement runs as a chain from right to left. btnReg is aligned to the container's
            ' right side first, then each neighbour takes its Left from the control placed just
            ' before it: picReg 2 px to its left, btnOptions 5 px further left, picSetting 2 px
            ' further left. Reordering these lines would place controls against stale positions.
            Lang.Align2Right(PanelContainer, btnReg, Nothing, Nothing, Nothing, Nothing)
            picReg.Left = btnReg.Left - picReg.Width - 2
            btnOptions.Left = picReg.Left - btnOptions.Width - 5
            picSetting.Left = btnOptions.Left - picSetting.Width - 2

            'child
            tabDownload.ChangeLanguageText()
            tabConvert.ChangeLanguageText()
            tabRecord.ChangeLanguageText()

            ' The Share menu is rebuilt so its entries follow the current language.
            LoadShareTo()

            Me.ResumeLayout()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public isScreenRecording As Boolean = False
    Public frmSelect As frmSelection

    ''' <summary>
    ''' Stays Nothing until OpenAdvancedRecorder first creates the browser window; after that the
    ''' same instance is reused.
    ''' </summary>
    Public frmBrowser As frmWebbrowser = Nothing

#Region " Form Move Code "
    ''' <summary>
    ''' ReleaseCapture and SendMessage are used only by btnResize_MouseDown to hand a resize over to
    ''' the Windows size loop.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32" () As Boolean
    Public Declare Function SendMessage Lib "user32" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean

    ''' <summary>
    ''' SetWindowLong is used by NoneBorder to replace the window style bits.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetWindowLong", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function GetWindowLong(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal nIndex As Integer) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetWindowLong", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Public Shared Function SetWindowLong(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Called through the instance CreateMutex, with App.Name as the mutex name.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="CreateMutex", SetLastError:=True)>
    Public Shared Function CreateMutex(ByVal lpMutexAttributes As IntPtr, ByVal bInitiaOwner As Boolean, ByVal lpName As String) As Integer
    End Function

    Const WM_SYSCOMMAND As Integer = &H112
    ''' <summary>
    ''' Shared by the resize and drag handlers with different meanings. For a resize it is the
    ''' distance from the cursor to the form's bottom-right corner. For a drag it is the grab point
    ''' relative to the form's top-left corner. Each MouseDown overwrites it.
    ''' </summary>
    Private mouse_offset As Point

    ''' <summary>
    ''' Set on MouseDown over the title-bar areas and cleared on MouseUp. MouseMove moves the form
    ''' only while it is set.
    ''' </summary>
    Private ismove As Boolean = False
    ''' <summary>
    ''' Makes the tray balloon in HideMe appear only the first time the window is hidden in a run.
    ''' </summary>
    Private showedTips As Boolean = False
    ''' <summary>
    ''' Set by ChangeTab and read by frmMain_MouseWheel to pick the tab that receives wheel input.
    ''' </summary>
    Public currentTab As Tab = Tab.Download

#Region " Form Move "
    Private Sub btnResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResize.MouseDown
        ' Off Windows there is no system size loop (the message ends as a close): btnResize_MouseMove
        ' sizes the form, keeping the grab point's distance to its bottom-right corner.
        mouse_offset = New Point(Me.Width - MousePosition.X, Me.Height - MousePosition.Y)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return
        ReleaseCapture()
        ' &HF008 is SC_SIZE (&HF000) plus 8, the bottom-right sizing edge. ReleaseCapture must
        ' come first so that the system size loop can take the mouse from the button.
        SendMessage(Me.Handle, WM_SYSCOMMAND, &HF008&, 0)
    End Sub
    Private Sub btnResize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResize.MouseMove
        ' Applies the offset from MouseDown and clamps to MinimumSize. Example: Width 800 and a
        ' press at screen X 890 give an offset of -90, so moving the cursor to 990 gives a width
        ' of 900, the same 100-pixel change.
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Size = New Size(Math.Max(MinimumSize.Width, MousePosition.X + mouse_offset.X), Math.Max(MinimumSize.Height, MousePosition.Y + mouse_offset.Y))
    End Sub
#End Region

#Region " Form Move v2 "
    ''' <summary>
    ''' Converts the click point from the sender's coordinates to form coordinates. PanelTop_Main
    ''' gets PanelTop_Top's height added, matching a panel that sits directly below it. lblAppName
    ''' gets its own Left and Top added. PanelTop and PanelTop_Top are treated as starting at the
    ''' form's top-left corner.
    ''' </summary>
    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseDown, PanelTop_Main.MouseDown, lblAppName.MouseDown, PanelTop_Top.MouseDown
        ismove = True

        If sender Is PanelTop_Main Then
            mouse_offset = New Point(e.X, e.Y + PanelTop_Top.Height)

        ElseIf sender Is lblAppName Then
            mouse_offset = New Point(e.X + lblAppName.Left, e.Y + lblAppName.Top)

        Else
            mouse_offset = New Point(e.X, e.Y)

        End If
    End Sub
    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseUp, PanelTop_Main.MouseUp, lblAppName.MouseUp, PanelTop_Top.MouseUp
        ismove = False
    End Sub
    Private Sub frmMain_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelTop.MouseMove, PanelTop_Main.MouseMove, lblAppName.MouseMove, PanelTop_Top.MouseMove
        Try
            If ismove = True Then
                ' Either mouse button drags the window.
                If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Sender is typed Object, so FindForm and MousePosition are late-bound calls.
                    ' MousePosition is in screen coordinates. Example: a grab at (50,10) with the
                    ' cursor at (600,300) moves the form to (550,290).
                    Dim temp As Point = Sender.findform.MousePosition
                    temp.Offset(-mouse_offset.X, -mouse_offset.Y)
                    Sender.findform.Location = temp
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Index -16 is GWL_STYLE. The style is rebuilt from zero with only WS_SYSMENU and
    ''' WS_MINIMIZEBOX, so every other style bit, including caption and sizing frame, is cleared.
    ''' </summary>
    Private Sub NoneBorder()
        Dim WS_SYSMENU As Integer = &H80000
        Dim WS_MINIMIZEBOX As Integer = &H20000
        Dim thisWindowsStyle As Integer = 0
        SetWindowLong(New System.Runtime.InteropServices.HandleRef(Me, Me.Handle), -16, thisWindowsStyle Or WS_SYSMENU Or WS_MINIMIZEBOX)
    End Sub
#End Region

    ''' <summary>
    ''' Brings the window back from the tray, from minimized, or from behind other windows.
    ''' WindowState is restored from the maximized flag rather than left as it was, so a window
    ''' minimized while maximized comes back maximized.
    ''' </summary>
    Public Sub ActiveMe()
        MyBase.Show()
        hided = False
        If maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Hides the window to the tray. hided is set so that the boss key and the tray handlers know
    ''' the window is hidden.
    ''' </summary>
    Public Sub HideMe()
        Me.Hide()
        If Not showedTips Then
            NotifyIcon.ShowBalloonTip(1000, App.Name, Lang.commShowMainWindow, ToolTipIcon.Info)
            showedTips = True
        End If
        hided = True
    End Sub

    ''' <summary>
    ''' Argument types select the shared kernel32 declaration rather than this method. Failures are
    ''' swallowed. The returned handle is neither stored nor closed, so the named mutex stays open
    ''' until the process ends. Init calls this after frmMain_Load has already run the
    ''' SingleInstance check.
    ''' </summary>
    Public Sub CreateMutex()
        Try
            CreateMutex(IntPtr.Zero, True, App.Name)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub InitLanguage()
        Try
            ' Each .xml file in the Lang folder becomes a menu item. Its file name is the language
            ' code kept in Tag, and its display name comes from the LangName attribute of the
            ' /Zenvitor root. A file that fails to load, or that lacks that root or attribute, is
            ' logged and skipped.
            Dim files As String() = Directory.GetFiles(Application.StartupPath & "\Lang")
            For Each f As String In files
                ' The extension is lower-cased, so ".XML" also matches.
                If Path.GetExtension(f).ToLower() = ".xml" Then
                    Try
                        Dim item As New ToolStripMenuItem
                        With item
                            .ImageScaling = ToolStripItemImageScaling.None
                            Dim langCode As String = Path.GetFileNameWithoutExtension(f)
                            Dim doc As New XmlDocument
                            ' With no resolver, external DTDs and entities are not fetched while
                            ' the file loads.
                            doc.XmlResolver = Nothing
                            doc.Load(f)
                            Dim root As XmlNode = doc.SelectSingleNode("/Zenvitor")
                            Dim langName As String = root.Attributes("LangName").Value.Trim()
                            ' The icon is looked up in Config.dirLanguage, not in the
                            ' StartupPath\Lang folder being scanned, with the same base name as
                            ' the XML file.
                            Dim iconFile As String = Config.dirLanguage & "\" & Path.GetFileNameWithoutExtension(f) & ".png"
                            ' Image.FromFile keeps the .png file locked for as long as the image
                            ' is alive.
                            If File.Exists(iconFile) Then .Image = Image.FromFile(iconFile)
                            .Text = langName
                            .Tag = langCode
                            ' Only the item whose code equals the saved Config.Language starts
                            ' checked.
                            If Config.Language = .Tag Then .Checked = True
                            AddHandler .Click, AddressOf LanguageItemClick
                        End With
                        LanguageToolStripMenuItem.DropDownItems.Add(item)
                    Catch ex As Exception
                        Tools.log(ex.Message, True)
                    End Try
                End If
            Next
            ' Runs once the menu is built, so captions follow the saved language even when no file
            ' matched it.
            Lang.ChangeLanguage(Config.Language)
        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when the clicked item is already the current language. The language is applied
    ''' first, then the check marks, and Config.Language is written last. If ChangeLanguage throws,
    ''' the checks and the saved setting stay as they were.
    ''' </summary>
    Private Sub LanguageItemClick(ByVal sender As ToolStripMenuItem, ByVal e As EventArgs)
        Try
            If Config.Language <> sender.Tag Then
                Lang.ChangeLanguage(sender.Tag.Trim())
                ' Every drop-down entry is cast to ToolStripMenuItem. InitLanguage adds only menu
                ' items.
                For Each item As ToolStripMenuItem In LanguageToolStripMenuItem.DropDownItems
                    If item Is sender Then
                        item.Checked = True
                    Else
                        item.Checked = False
                    End If
                Next
                Config.Language = sender.Tag
            End If
        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub

#Region " Form Event "
    ''' <summary>
    ''' Mirror of WindowState kept by frmMain_SizeChanged. It drives the max/restore icons and lets
    ''' ActiveMe restore the right state after minimizing or hiding.
    ''' </summary>
    Private maximized As Boolean = False
    ''' <summary>
    ''' While set, frmMain_Move keeps this tip window pinned to the download tab's format button.
    ''' </summary>
    Public Property formFloatTips As frmFloatTips = Nothing
    Private isAutoUpdate As Boolean = False

    Private Sub PanelTop_Top_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelTop_Top.DoubleClick
        change_window_state()
    End Sub
    Private Sub btnMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMax.Click
        change_window_state()
    End Sub
    ''' <summary>
    ''' Hover images: suffix 1 is idle, 2 is hover, 3 is pressed. The restore or max set is chosen
    ''' from the maximized flag.
    ''' </summary>
    Private Sub btnMax_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMax.MouseEnter
        If maximized Then
            btnMax.Image = My.Resources.restore2
        Else
            btnMax.Image = My.Resources.max2
        End If
    End Sub
    Private Sub btnMax_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMax.MouseLeave
        If maximized Then
            btnMax.Image = My.Resources.restore1
        Else
            btnMax.Image = My.Resources.max1
        End If
    End Sub
    Private Sub btnMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Goes through Close so that frmMain_Closing decides between hiding to the tray and exiting.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' MouseUp returns the idle image even if the pointer is still over the button; MouseEnter
    ''' shows the hover image again on the next entry.
    ''' </summary>
    Private Sub btnMin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMin.MouseDown
        btnMin.Image = My.Resources.min3
    End Sub
    Private Sub btnMin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMin.MouseEnter
        btnMin.Image = My.Resources.min2
    End Sub
    Private Sub btnMin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMin.MouseLeave
        btnMin.Image = My.Resources.min1
    End Sub
    Private Sub btnMin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMin.MouseUp
        btnMin.Image = My.Resources.min1
    End Sub
    Private Sub btnClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseDown
        btnClose.Image = My.Resources.close3
    End Sub
    Private Sub btnClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.Image = My.Resources.close2
    End Sub
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = My.Resources.close1
    End Sub
    Private Sub btnClose_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseUp
        btnClose.Image = My.Resources.close1
    End Sub

    Private Sub tabDownload_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tabDownload.Click
        ChangeTab(Tab.Download)
    End Sub
    Private Sub tabConvert_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_tabConvert.Click
        ChangeTab(Tab.Convert)
    End Sub
    Private Sub btn_tabRecord_Click(sender As Object, e As EventArgs) Handles btn_tabRecord.Click
        ChangeTab(Tab.Record)
    End Sub
    ''' <summary>
    ''' Shows exactly one of the three tab controls and checks its button. The File-menu extras are
    ''' hidden first and then shown only for the tab that owns one: batch URLs for Download and add
    ''' files for Convert. Record shows neither, and the separator is hidden with them.
    ''' </summary>
    Public Sub ChangeTab(ByVal tab As Tab)
        currentTab = tab

        menuFileSeparator.Visible = False
        menuDownloadAddBatchURLs.Visible = False
        menuConvertAddFiles.Visible = False

        Select Case tab
            Case Tab.Convert
                tabRecord.Visible = False
                tabDownload.Visible = False
                tabConvert.Visible = True
                btn_tabConvert.Checked = True
                btn_tabDownload.Checked = False
                btn_tabRecord.Checked = False

                menuFileSeparator.Visible = True
                menuConvertAddFiles.Visible = True
                'disable add files while converting
                menuConvertAddFiles.Enabled = Not tabConvert.isConverting

            Case Tab.Download
                tabDownload.Visible = True
                tabConvert.Visible = False
                tabRecord.Visible = False
                btn_tabConvert.Checked = False
                btn_tabDownload.Checked = True
                btn_tabRecord.Checked = False

                menuFileSeparator.Visible = True
                menuDownloadAddBatchURLs.Visible = True

            Case Tab.Record
                tabDownload.Visible = False
                tabConvert.Visible = False
                tabRecord.Visible = True
                btn_tabConvert.Checked = False
                btn_tabDownload.Checked = False
                btn_tabRecord.Checked = True

        End Select
    End Sub
    ''' <summary>
    ''' The tray menu is relabelled from RecStatus each time it opens. One item serves as Start,
    ''' Resume or Pause. Stop is enabled only while recording or paused. A status outside these
    ''' three cases leaves the items as they were last set.
    ''' </summary>
    Private Sub menuTray_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles menuTray.Opening
        With tabRecord
            menuTrayStopRecording.Text = Lang.btnStopRecording
            Select Case .RecStatus
                Case RecordingStatus.Stopped
                    menuTrayStartRecording.Text = Lang.btnStartRecording
                    menuTrayStartRecording.Image = My.Resources.recording_start
                    menuTrayStopRecording.Enabled = False
                Case RecordingStatus.Paused
                    menuTrayStartRecording.Text = Lang.btnResume
                    menuTrayStartRecording.Image = My.Resources.recording_resume
                    menuTrayStopRecording.Enabled = True
                Case RecordingStatus.Recording
                    menuTrayStartRecording.Text = Lang.btnPause
                    menuTrayStartRecording.Image = My.Resources.recording_pause
                    menuTrayStopRecording.Enabled = True
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Matches the label set in menuTray_Opening: Stopped or Paused calls the start handler (which
    ''' resumes when paused), and Recording pauses.
    ''' </summary>
    Private Sub menuTrayStartRecording_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuTrayStartRecording.Click
        With tabRecord
            Select Case .RecStatus
                Case RecordingStatus.Stopped, RecordingStatus.Paused
                    HotkeyStartRecording()
                Case RecordingStatus.Recording
                    HotkeyPauseRecording()
            End Select
        End With
    End Sub
    Private Sub menuTrayStopRecording_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTrayStopRecording.Click
        HotkeyStopRecording()
    End Sub
    Private Sub menuTrayOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTrayOptions.Click
        ' The window is shown first because frmOptions is opened with this form as its owner.
        ActiveMe()
        llSettings_LinkClicked()
    End Sub
    Private Sub menuTrayAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTrayAbout.Click
        ActiveMe()
        frmAbout.ShowDialog()
    End Sub
    Private Sub menuTrayExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTrayExit.Click
        ExitApplication()
    End Sub

    ''' <summary>
    ''' True while the window is hidden to the tray by HideMe or the boss key. Do_Something uses it
    ''' to toggle, and ActiveMe clears it.
    ''' </summary>
    Private hided As Boolean = False
    ''' <summary>
    ''' A double-click on the tray icon or a click on its balloon brings the window back.
    ''' </summary>
    Private Sub NotifyIcon_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon.MouseDoubleClick, NotifyIcon.BalloonTipClicked
        hided = False
        ActiveMe()
    End Sub
    ''' <summary>
    ''' One-shot: the timer disables itself first so that a modal dialog is not re-entered on the
    ''' next tick. An unregistered copy shows the trial reminder. When it closes with DaysLeft at 0
    ''' and still no registration, the application exits. Registered copies skip the dialog but
    ''' still start the usage report and a silent update check.
    ''' </summary>
    Private Sub Timer_Reg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerReg.Tick
        Try
            timerReg.Enabled = False
            If Reg.Registered = False Then
                Dim windowReg As New frmReminder_Trial(False)
                With windowReg
                    .Owner = Me
                    .ShowDialog()
                    ActiveMe()
                    If Reg.DaysLeft = 0 Then
                        If Reg.Registered = False Then
                            ExitApplication()
                        End If
                    Else
                        ActiveMe()
                    End If
                End With
            End If

            Func.myReport.StartReport(True, Reg.UserEmail)
            CheckForUpdates(False)
        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub
#End Region

#Region " Registering the Global Hotkey "
    ''' <summary>
    ''' Maps each registered hotkey's random id to its key string, so that hotkeyUnregisterAll can
    ''' release the hotkeys by id.
    ''' </summary>
    Private _allHotkeys As Dictionary(Of UInteger, String)
    ''' <summary>
    ''' Delegate used with Invoke so that a worker thread can run Do_Something on the UI thread.
    ''' </summary>
    Private DoSomething As delegateDoSomething = New delegateDoSomething(AddressOf Do_Something)

    ''' <summary>
    ''' Each configured key string is converted to a Keys value and given a random id from
    ''' Tools.getRandRange(1000, 9000). It is registered only if the hotkey manager reports it
    ''' available. The dictionary is replaced on every call, so earlier ids are lost unless
    ''' hotkeyUnregisterAll ran first, as llSettings_LinkClicked does.
    ''' </summary>
    Private Sub hotkeyRegisterAll()
        Try
            If Config.HotkeyEnable Then
                Dim converter As New KeysConverter
                Dim Msg As String = ""

                _allHotkeys = New Dictionary(Of UInteger, String)
                For Each k As String In Config.allHotkeys
                    Dim key As Keys = converter.ConvertFromString(k)
                    Dim id As UInteger = Tools.getRandRange(1000, 9000)
                    Dim h As New Hotkey(id, key)
                    Tools.log("hotkeyID: " & id & " " & k, True)
                    If Hotkey.hotkeyManager.IsAvailable(key) Then
                        Hotkey.hotkeyManager.RegisterHotkey(h, True)
                        _allHotkeys.Add(id, k)
                    Else
                        Msg &= " * " & k & " * " & vbNewLine
                    End If

                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Releases only the ids recorded by the last hotkeyRegisterAll; the dictionary itself is left
    ''' as is until the next registration replaces it.
    ''' </summary>
    Private Sub hotkeyUnregisterAll()
        Try
            Dim converter As New KeysConverter
            If _allHotkeys IsNot Nothing AndAlso _allHotkeys.Count > 0 Then
                For Each k As KeyValuePair(Of UInteger, String) In _allHotkeys
                    Hotkey.hotkeyManager.UnregisterHotkey(k.Key, False)
                Next
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Compares the pressed hotkey's string with the configured strings in order: start, pause,
    ''' stop, boss. If two settings hold the same key, only the earlier branch fires. The boss key
    ''' runs on a new thread, which then marshals back through Invoke.
    ''' </summary>
    Private Sub hotkeyManagerHotkeyPressed(ByVal sender As Object, ByVal e As HotkeyEventArgs)
        Try
            Dim key As String = e.Hotkey.ToString()
            If key = Config.HotkeyStart Then
                HotkeyStartRecording()
            ElseIf key = Config.HotkeyPause Then
                HotkeyPauseRecording()
            ElseIf key = Config.HotkeyStop Then
                HotkeyStopRecording()

            ElseIf key = Config.HotkeyBoss Then
                Dim thread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf HotkeyBoss))
                thread.Start()
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Resumes when paused and starts when stopped. A press while already recording does nothing.
    ''' </summary>
    Private Sub HotkeyStartRecording()
        Try
            With tabRecord
                Select Case .RecStatus
                    Case RecordingStatus.Paused
                        tabRecord.ResumeRecording()
                    Case RecordingStatus.Stopped
                        tabRecord.StartRecording()
                End Select
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles between Recording and Paused. A press while stopped does nothing.
    ''' </summary>
    Private Sub HotkeyPauseRecording()
        Try
            With tabRecord
                Select Case .RecStatus
                    Case RecordingStatus.Paused
                        tabRecord.ResumeRecording()
                    Case RecordingStatus.Recording
                        tabRecord.PauseRecording()
                End Select
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while recording or paused, then switches to the Record tab.
    ''' </summary>
    Private Sub HotkeyStopRecording()
        Try
            With tabRecord
                Select Case .RecStatus
                    Case RecordingStatus.Recording, RecordingStatus.Paused
                        tabRecord.StopRecording()
                        ChangeTab(Tab.Record)
                End Select
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub HotkeyBoss()
        ' Invoke blocks this worker thread until Do_Something finishes on the UI thread. The array
        ' supplies ActionType and Args in the delegate's order.
        Me.Invoke(DoSomething, New Object() {("boss_key"), Nothing})
    End Sub
#End Region

    ''' <summary>
    ''' The download and record tabs both raise Add2Convert with file paths. The files are queued in
    ''' the converter and its tab is shown.
    ''' </summary>
    Private Sub Ctl_VideoDownload1_Add2Convert(ByVal fullName As String()) Handles tabDownload.Add2Convert, tabRecord.Add2Convert
        Try
            tabConvert.Add(fullName)
            ChangeTab(Tab.Convert)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Ctl_ScreenRecord1_ActiveMainWindow() Handles tabRecord.ActiveMainWindow
        Try
            ActiveMe()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' UI-thread dispatcher keyed by an action string. Strings that match no case do nothing, and
    ''' errors are logged.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Try
            Select Case ActionType
                Case "boss_key"
                    ' The boss key toggles. From hidden, the tray icon returns, opacity is reset
                    ' to 0, and timerOpacity fades the form in and ends with ActiveMe. From
                    ' visible, both the form and the tray icon are hidden. A window hidden by
                    ' HideMe also has hided set, so the boss key fades it back in.
                    If hided Then
                        NotifyIcon.Visible = True
                        Me.Opacity = 0
                        timerOpacity.Enabled = True
                        hided = False
                    Else
                        Me.Hide()
                        NotifyIcon.Visible = False
                        hided = True
                    End If
                Case "start_recording"
                    tabRecord.StartRecording()
                Case "resume_recording"
                    tabRecord.ResumeRecording()
                Case "pause_recording"
                    tabRecord.PauseRecording()
                Case "stop_recording"
                    tabRecord.StopRecording()
                    ChangeTab(Tab.Record)
                Case "show_reminder_dialog"
                    Dim windowReg As New frmReminder_Trial(False)
                    With windowReg
                        .Owner = Me
                        .ShowDialog()
                    End With
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The order is significant. Config.Read runs before anything uses the configuration. The
    ''' video-list handler is attached before Func.AV is created. Each tab's Init runs before
    ''' Func.ASR is copied from tabRecord, and Func.ACA is then built from it. A saved microphone is
    ''' matched by full name; with no match the device defaults stay, and if several devices share
    ''' the name the last one wins. Errors in that match are swallowed.
    ''' </summary>
    Private Sub Init()
        CreateMutex()
        ' MaximizedBounds is set to the primary screen's working area so that maximizing this
        ' custom-framed form leaves the taskbar uncovered.
        Me.MaximizedBounds = My.Computer.Screen.WorkingArea
        Config.Read()
        ' The window comes back as ExitApplication and change_window_state left it (not where
        ' Windows parks a minimized window, off the screen).
        If Config.LocationFrmMain <> Point.Empty AndAlso SystemInformation.VirtualScreen.Contains(Config.LocationFrmMain) Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Bounds = New Rectangle(Config.LocationFrmMain, Config.SizeFrmMain)
        End If
        If Config.AppMaximized Then Me.WindowState = FormWindowState.Maximized

        AddHandler GarvoVia.GarvoVia.onDidUpdateVideListFromServer, AddressOf tabDownload.Init_SupportedVideoWeb

        Func.AV = New GarvoVia.GarvoVia

        Tools.Cache.LoadCacheSearch()
        Reg.Init()
        Reg.Verify()

        ' The default playback device is stored before the tabs initialise.
        Config.Audio_DefaultPlaybackDevice = Tools.GetDefaultPlaybackDevice()

        With tabDownload
            .Init()

        End With

        With tabConvert
            .Init()
        End With

        With tabRecord
            .Init()
            Func.ASR = .ASR
        End With

        InitLanguage()
        ' The report object is created here and is used later by Timer_Reg_Tick and
        ' ExitApplication.
        Func.myReport = New Zenvitor.CommUtilities.Report(App.ReportAppName, App.Version, App.AppType)
        Func.ACA = New ZenvitorCoreAudio.ZenvitorCoreAudio.CoreAudio(Func.ASR, Config.filelog, True)

        Try
            If Config.Recording_DefaultMicrophoneDeviceName <> "" Then
                Dim cad As ZenvitorCoreAudio.ZenvitorCoreAudio.CoreAudio = Func.ACA
                For Each r As ZenvitorCoreAudio.ZenvitorCoreAudio.RecordingDeviceInfo In cad.RecordingDevice.Devices
                    If r.FullName = Config.Recording_DefaultMicrophoneDeviceName Then
                        cad.RecordingDevice.MicrophoneID = r.ID
                        cad.RecordingDevice.MicrophoneChannelID = r.ChannelID
                        cad.RecordingDevice.MicrophoneName = r.FullName
                        cad.RecordingDevice.MicrophoneChannelName = r.ChannelName
                    End If
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

#Region " Form Load/Shown "
    ''' <summary>
    ''' The language handler is attached before Init so that InitLanguage's call to
    ''' Lang.ChangeLanguage updates the captions. If the single-instance mutex cannot be created, a
    ''' message is shown and End stops the process; the Finally makes End run even if the message
    ''' fails. The form stays transparent and invisible until timerOpacity fades it in after Shown.
    ''' Errors in the main block are swallowed without logging.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Turns off WinForms cross-thread access checks for every control in the process.
            Control.CheckForIllegalCrossThreadCalls = False
            AddHandler Lang.onLanguageChanged, AddressOf ChangeLanguageText
            Me.Text = App.Name
            NotifyIcon.Text = App.Name
            Me.Icon = My.Resources.logo_svr
            NotifyIcon.Icon = My.Resources.logo_svr
            picAppLogo.Image = My.Resources.logo_png_svr


            Try
                If Not SingleInstance.CreateMutex() Then
                    Try
                        NotifyIcon.Visible = False
                        Tools.MsgBox.Show(String.Format("The {0} is still running... please exit it first or wait a moment!", App.Name), MsgboxType.Critical, False)
                    Catch
                    Finally
                        End
                    End Try
                End If
            Catch
            End Try


            Me.Opacity = 0
            Me.Visible = False

            Init()


            ' Only the pressed-key handler is attached here; the hotkeys themselves are registered
            ' in frmMain_Shown.
            AddHandler Hotkey.hotkeyManager.HotkeyPressed, AddressOf hotkeyManagerHotkeyPressed

        Catch
        End Try
        Try
            Zenvitor.CommUtilities.Utils.UninstallTheWindowsUpdateKB3132372()
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Runs after Load. It starts the one-shot registration check and the fade-in, and registers
    ''' hotkeys when they are enabled.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            timerReg.Enabled = True
            timerOpacity.Enabled = True
            If Config.HotkeyEnable Then
                Me.hotkeyRegisterAll()
            End If

        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each tick raises opacity by 0.1, so the fade from 0 takes about ten ticks. TopMost keeps the
    ''' window in front during the fade and is cleared once it is fully opaque. The shadow is
    ''' applied then, and ActiveMe restores the saved window state.
    ''' </summary>
    Private Sub timerOpacity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerOpacity.Tick
        Me.Visible = True
        Me.TopMost = True
        Dim op As Double = Me.Opacity + 0.1
        If op >= 1 Then
            timerOpacity.Enabled = False
            Tools.Shadow.SetShadow(Me.Handle)
            Me.Opacity = 1
            Me.TopMost = False
            ActiveMe()
        Else
            Me.Opacity = op
        End If
    End Sub
#End Region

#Region "Menu Items"
    ''' <summary>
    ''' Sets the shared updater's properties before Check. Timer_Reg_Tick passes False for a silent
    ''' check; the Update menu passes True.
    ''' </summary>
    Private Sub CheckForUpdates(ByVal DisplayPromptWindow As Boolean)
        Zenvitor.CommUtilities.Updater.Icon = My.Resources.logo_svr
        Zenvitor.CommUtilities.Updater.DisplayPromptWindow = DisplayPromptWindow
        Zenvitor.CommUtilities.Updater.DisplayLanguage = Config.AppLanguage
        Zenvitor.CommUtilities.Updater.Check(Me, App.ReportAppName, App.AppType, App.Name)
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        Try
            CheckForUpdates(True)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Try
            ExitApplication()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ONToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            tabDownload.StartRecord()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub OFFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            tabDownload.StopRecord()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub EnterLicenseCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterLicenseCodeToolStripMenuItem.Click
        Try
            frmReg.ShowDialog()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SuggestNewVideositeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestNewVideositeToolStripMenuItem.Click
        Try
            Tools.OpenWebsite(App.WebSuggestNewWebsites)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub SupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportToolStripMenuItem.Click
        Try
            ' The feedback window opens with the application log, the download log and the shared
            ' utilities log attached. The contact is prefilled from the registration email.
            Dim feedback As New Zenvitor.CommUtilities.Feedback(App.ReportAppName, App.Version, Config.Language, App.AppType, True)
            With feedback
                .ParentWindow = Me
                .UrlSupport = App.WebSupport
                .UrlForum = App.WebForum
                .Contact = Reg.UserEmail

                .AddLogFile(Config.filelog)
                .AddLogFile(Config.downloadlog)
                .AddLogFile(Zenvitor.CommUtilities.Config.CommUtilitiesLogFile)

                .FeedbackType = Zenvitor.CommUtilities.enumFeedbackType.Suggestion

                .StartFeedback(True)
            End With

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub ForumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForumToolStripMenuItem.Click
        Try
            Tools.OpenWebsite(App.WebForum)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            With frmAbout
                .StartPosition = FormStartPosition.CenterParent
                .ShowDialog()
            End With
        Catch ex As Exception
            Tools.log(ex.Message, True)
        End Try
    End Sub

    Private Sub ShowLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLogToolStripMenuItem.Click
        Try
            ' The log viewer opens modally, owned by this form.
            Dim w As New frmAppLog("")
            With w
                .Owner = Me
                .ShowDialog()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens Options modally. If the dialog flagged hotkey changes, the hotkeys are unregistered
    ''' and then registered again; that order matters because registration replaces the id
    ''' dictionary. The download recorder restarts when the HTTPS setting no longer matches its
    ''' running mode. The tray Options item also calls this handler directly.
    ''' </summary>
    Private Sub llSettings_LinkClicked() Handles btnOptions.LinkClicked, picSetting.Click, OptionsToolStripMenuItem.Click
        Dim w As New frmOptions
        With w
            .Owner = Me
            .ShowDialog()
            If w.needRegisterHotkeys Then
                Me.hotkeyUnregisterAll()
                Me.hotkeyRegisterAll()
            End If
            If Config.RecordDecryptHTTPS <> tabDownload.isFiddlerMonitorHTTPS Then
                tabDownload.restartRecorder()
            End If
        End With
    End Sub

    Private Sub llReg_LinkClicked() Handles btnReg.LinkClicked, picReg.Click
        frmReg.ShowDialog()
    End Sub

#End Region

#Region " Form Closing "
    ''' <summary>
    ''' Close handling runs in stages. If enabled, the close-action dialog comes first, and
    ''' cancelling it keeps the window open. Then close-to-tray hides the window instead of exiting.
    ''' Then confirmations are asked for an active conversion and an active download. Every path
    ''' that keeps the window cancels the close and uses Exit Try to skip the remaining stages.
    ''' Otherwise ExitApplication ends the process. An error inside the stages is logged and the
    ''' process ends with End.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        Try
            Try
                If Config.AppCloseConfirm Then
                    ActiveMe()
                    Dim w As New frmCloseAction(Me)
                    With w
                        .Owner = Me
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            ' AppCloseToTray is read only after the dialog closes.
                            If Config.AppCloseToTray Then
                                HideMe()
                                e.Cancel = True
                                Exit Try
                            End If
                        Else
                            'click esc or cancel button
                            e.Cancel = True
                            Exit Try
                        End If
                    End With
                Else
                    If Config.AppCloseToTray Then
                        HideMe()
                        e.Cancel = True
                        Exit Try
                    End If
                End If

                Dim needExit As Boolean = True
                With tabConvert
                    If .isConverting Then
                        If Tools.MsgBox.Show(Lang.commIsConvertingExitConfirm, MsgboxType.Query, False) = Windows.Forms.DialogResult.Yes Then
                            needExit = True

                        Else
                            needExit = False
                            e.Cancel = True
                            Exit Try
                        End If

                    End If
                End With
                With tabDownload
                    If .isDownloading Then
                        If Tools.MsgBox.Show(Lang.commIsDownloadingExitConfirm, MsgboxType.Query, False) = Windows.Forms.DialogResult.Yes Then
                            needExit = True
                            ' Declining the download prompt keeps the window open. Accepting stops
                            ' the download recorder before ExitApplication runs.
                            .StopRecord()
                        Else
                            needExit = False
                            e.Cancel = True
                            Exit Try
                        End If
                    End If
                End With

                If needExit Then
                    ExitApplication()
                End If
            Catch ex As Exception
                Tools.log(ex.Message, True)
                NotifyIcon.Visible = False
                End
            End Try
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The window's position and size are stored first, while it is still in place. All open forms
    ''' are then hidden so that the application disappears while it saves. Saving covers download
    ''' tasks, presets, the search cache and the configuration; core audio is stopped only if
    ''' something was recorded. The temp folder is emptied after the saves and the report is
    ''' written. Shutdown happens only when requested, and End then terminates the process.
    ''' </summary>
    Public Sub ExitApplication(Optional ByVal needShutdownComputer As Boolean = False)
        Try

            Config.LocationFrmMain = Me.Location
            Config.SizeFrmMain = Me.Size

            Tools.log("ExitApplication=>Start", True)
            NotifyIcon.Visible = False

            Try
                ' If hiding a form fails, the rest of the shutdown still runs.
                For Each u As Form In Application.OpenForms
                    u.Hide()
                Next
            Catch ex As Exception
            End Try


            tabDownload.StopRecord()
            tabDownload.SaveDownloadTask(False)
            If Func.hasRecordedVideoOrAudio Then
                Func.ACA.Stop()
            End If

            Converter.Profile.SaveCustomPreset()
            Tools.Cache.SaveCacheSearch()

            Config.Save()

            ' Runs after every save, so nothing written above is lost when Config.dirTemp is
            ' emptied.
            Tools.DeleteAllFiles(Config.dirTemp, "")

            Func.myReport.SetDownloadHelperVersion(GarvoVia.YouTubeDLHelper.VersionOutput)
            Func.myReport.SaveReport()

            ' Tools.Kill.All runs after the report is saved and before the optional shutdown.
            Tools.Kill.All()

            If needShutdownComputer Then
                SystemOperation.ShutDown()
            End If

            Tools.log("ExitApplication=>End", True)
            End
        Catch
        Finally
            Application.Exit()

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Keeps the maximized flag and the resize grip in step with WindowState. Minimized matches
    ''' neither case, so the flag keeps the state from before minimizing and ActiveMe can restore
    ''' it.
    ''' </summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Select Case Me.WindowState
            Case FormWindowState.Normal
                btnMax.Image = My.Resources.max1
                btnResize.Visible = True
                maximized = False
            Case FormWindowState.Maximized
                btnMax.Image = My.Resources.restore1
                btnResize.Visible = False
                maximized = True

        End Select
    End Sub

    ''' <summary>
    ''' Setting WindowState raises SizeChanged, which flips maximized, so Config.AppMaximized
    ''' receives the new state. Init then restores it at the next start.
    ''' </summary>
    Private Sub change_window_state()
        If maximized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
        Config.AppMaximized = maximized
    End Sub

    Private Sub AudioEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AudioEditorToolStripMenuItem.Click
        Try
            Dim w As New frmEditAudio("")
            w.ShowDialog()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub AdvancedVideoRecorderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvancedVideoRecorderToolStripMenuItem.Click
        Try
            OpenAdvancedRecorder()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The first call starts the download tab's recorder and creates the browser window. While
    ''' frmBrowser is set, later calls only activate it. A non-empty url is navigated in either
    ''' case. Errors go to a message box rather than the log.
    ''' </summary>
    Public Sub OpenAdvancedRecorder(Optional ByVal url As String = "")
        Try
            If frmBrowser Is Nothing Then
                tabDownload.StartRecord()

                frmBrowser = New frmWebbrowser()
                With frmBrowser
                    .Show()
                    If url <> "" Then
                        frmBrowser.wb.Navigate(url)
                    End If
                End With

            Else
                frmBrowser.ActiveMe()
                If url <> "" Then
                    frmBrowser.wb.Navigate(url)
                End If

            End If
        Catch ex As Exception
            Tools.MsgBox.Show(ex.Message, MsgboxType.Critical, False)

        End Try
    End Sub

    Private Sub AddToITunesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToITunesToolStripMenuItem.Click
        Try
            ' A wait cursor is shown while frmiTunes opens.
            Me.Cursor = Cursors.WaitCursor
            frmiTunes.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the form's location to the event point to get a position in screen terms, then passes
    ''' it with the wheel delta to the active tab. Example: a form at (100,50) and a wheel event at
    ''' (20,30) give (120,80).
    ''' </summary>
    Private Sub frmMain_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        Try
            Dim p As New Point(e.X, e.Y)
            p.Offset(Me.Location.X, Me.Location.Y)
            Select Case currentTab
                Case Tab.Convert
                    tabConvert.Mouse_Wheel(p, e.Delta)
                Case Tab.Download
                    tabDownload.Mouse_Wheel(p, e.Delta)
                Case Tab.Record
                    tabRecord.Mouse_Wheel(p, e.Delta)
            End Select
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Pins the tip window to the format button so that its right edge sits 28 px right of the
    ''' button's point and its top 8 px below it. Example: point (700,400) and width 200 give Left
    ''' 528 and Top 408.
    ''' </summary>
    Private Sub frmMain_Move(sender As Object, e As EventArgs) Handles Me.Move
        If formFloatTips IsNot Nothing Then
            Dim p As Point = tabDownload.buttonSelectDownloadVideoFormatPoint
            With formFloatTips
                .Left = p.X - .Width + 28
                .Top = p.Y + 8
            End With
        End If
    End Sub

#Region " Share "
    Private Sub LoadShareTo()
        ' The Share menu is filled from the application's share text and website in
        ' Config.AppLanguage.
        Zenvitor.CommUtilities.CommShare.LoadShareTo(ShareToolStripMenuItem, App.ShareText, App.Website, Config.AppLanguage)
    End Sub
#End Region


    Private Sub menuDownloadAddBatchURLs_Click(sender As Object, e As EventArgs) Handles menuDownloadAddBatchURLs.Click
        tabDownload.addBatchUrls()
    End Sub

    Private Sub menuConvertAddFiles_Click(sender As Object, e As EventArgs) Handles menuConvertAddFiles.Click
        tabConvert.Add()
    End Sub

    Private Sub frmMain_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Draws a 1-pixel grey line under the top panel, running between the inner edges of the
        ' left and right border panels.
        Dim f As New Point(pBorderLeft.Right, PanelTop_Main.Bottom)
        Dim t As New Point(pBorderRight.Left, PanelTop_Main.Bottom)
        Using p As New Pen(Color.FromArgb(126, 126, 126), 1)
            e.Graphics.DrawLine(p, f, t)
        End Using
    End Sub

    ''' <summary>
    ''' Signature that Invoke matches in HotkeyBoss: an action string plus an optional argument.
    ''' </summary>
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)

End Class
End Namespace
