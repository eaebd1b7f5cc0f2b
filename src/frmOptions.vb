' Declares a designer-built options dialog that groups general, screen-recording, advanced, hotkey
' and account settings into tab pages. The constructor builds the base Form and then the controls,
' and Dispose releases the component container before the base form tears down its window. Every
' control is held in a WithEvents field, so any Handles clause in the class can bind to that
' control's events without wiring them by hand. The private fields at the end keep state outside
' the controls: lists of recording and playback devices, a sorted list of codec defaults, default
' device indexes and names, two VU meter window handles and an is_init flag that every instance
' starts with set to True.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Calls the base constructor and then InitializeComponent, in that order, so the controls are
    ''' created on a form that already exists; reading any control field before this finishes would
    ''' find it still Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' Visual Basic requires an explicit base constructor call to be the first statement, so
        ' nothing can run on the form before Form itself is set up.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Finally block runs MyBase.Dispose even if disposing the container throws, so the
        ' form's window and child controls are still released.
        Try
            ' Disposing is False when the call comes from finalization, where other managed
            ' objects may already be gone; in that case only the base cleanup runs.
            If Disposing Then
                ' The container can be Nothing when no designer component needed one, and this
                ' check avoids a NullReferenceException on that path.
                If Not components Is Nothing Then
                    ' Disposing the container also disposes every component that was added to it,
                    ' so those components need no separate Dispose call here.
                    components.Dispose()
                End If
            End If
        Finally
            ' The base Form dispose releases the window handle and the child controls, and it runs
            ' for both true and false values of Disposing.
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Commform1 As commform
    Public WithEvents lblOutputDownload As System.Windows.Forms.Label
    Public WithEvents lblOutputConvert As System.Windows.Forms.Label
    Public WithEvents txtConvertPath As System.Windows.Forms.TextBox
    Public WithEvents cbConfirmBeforeExiting As System.Windows.Forms.CheckBox
    Public WithEvents cb_DownloadAuto As System.Windows.Forms.CheckBox
    Public WithEvents cb_ConvertStopConfirm As System.Windows.Forms.CheckBox
    Public WithEvents cb_ConvertDeleteConfirm As System.Windows.Forms.CheckBox
    Public WithEvents cb_DownloadStopConfirm As System.Windows.Forms.CheckBox
    Public WithEvents cb_DownloadDeleteConfirm As System.Windows.Forms.CheckBox
    Public WithEvents GroupBoxDownload As System.Windows.Forms.GroupBox
    Public WithEvents GroupBoxConvert As System.Windows.Forms.GroupBox
    Public WithEvents btnOK As UC_Button
    Public WithEvents btnCancel As UC_Button
    Public WithEvents GroupBoxRecording As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal and is held between Minimum and Maximum; setting it outside
    ''' that range throws ArgumentOutOfRangeException, so stored settings should be clamped before
    ''' they are assigned.
    ''' </summary>
    Public WithEvents NumericUpDown_RecordSizeKB As System.Windows.Forms.NumericUpDown
    Public WithEvents lblRecordSizeKB As System.Windows.Forms.Label
    Public WithEvents cbRecordAutoStart As System.Windows.Forms.CheckBox
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Public WithEvents TabPageScreenRecording As System.Windows.Forms.TabPage
    Public WithEvents txtDownloadPath As System.Windows.Forms.TextBox
    Public WithEvents cbMinimizeWhenRecording As System.Windows.Forms.CheckBox
    Public WithEvents GroupBoxOutputVideoFormat As System.Windows.Forms.GroupBox
    Public WithEvents lblKbps As System.Windows.Forms.Label
    Public WithEvents lblVideoCodec As System.Windows.Forms.Label
    Public WithEvents cmbVideoCodecs As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' cbVideoBitrate and cbVideoFPS are ComboBoxes, although elsewhere in this class the cb prefix
    ''' is used for CheckBoxes, so check the declared type before reading Checked or Text.
    ''' </summary>
    Public WithEvents cbVideoBitrate As System.Windows.Forms.ComboBox
    Public WithEvents lblBitrate As System.Windows.Forms.Label
    Public WithEvents cbVideoFPS As System.Windows.Forms.ComboBox
    Public WithEvents lblFPS As System.Windows.Forms.Label
    Public WithEvents GroupBoxOutputAudioFormat As System.Windows.Forms.GroupBox
    Public WithEvents lblAudioCodec As System.Windows.Forms.Label
    Public WithEvents cmbAudioCodecs As System.Windows.Forms.ComboBox
    Public WithEvents cmbAudioFormat As System.Windows.Forms.ComboBox
    Public WithEvents lblFormat As System.Windows.Forms.Label
    Public WithEvents cmbCpuCoreNumber As System.Windows.Forms.ComboBox
    Public WithEvents lblCpuCoreNumber As System.Windows.Forms.Label
    Public WithEvents cb_ConvertFinishedPrompt As System.Windows.Forms.CheckBox
    Public WithEvents cb_ConvertOpenFolder As System.Windows.Forms.CheckBox
    Public WithEvents GroupBoxForAudio As System.Windows.Forms.GroupBox
    Public WithEvents lblSeconds As System.Windows.Forms.Label
    ''' <summary>
    ''' nudFilter and nudSplit are NumericUpDown controls declared beside the cbFilter and cbSplit
    ''' checkboxes, and they return Decimal values like every NumericUpDown here.
    ''' </summary>
    Public WithEvents nudFilter As System.Windows.Forms.NumericUpDown
    Public WithEvents cbFilter As System.Windows.Forms.CheckBox
    Public WithEvents cbSplit As System.Windows.Forms.CheckBox
    Public WithEvents lblMilliseconds As System.Windows.Forms.Label
    Public WithEvents nudSplit As System.Windows.Forms.NumericUpDown
    Public WithEvents llSilenceHelp As System.Windows.Forms.LinkLabel
    Public WithEvents cbSilent As System.Windows.Forms.CheckBox
    Public WithEvents GroupBoxForScreen As System.Windows.Forms.GroupBox
    Public WithEvents cbAutoGenerate As System.Windows.Forms.CheckBox
    Public WithEvents cbRecordMouseCursor As System.Windows.Forms.CheckBox
    Public WithEvents llMoreCursorSettings As System.Windows.Forms.LinkLabel
    Public WithEvents CommMain1 As commMain
    Public WithEvents PanelBG As System.Windows.Forms.Panel
    Public WithEvents btnBrowseDownloadOutput As System.Windows.Forms.Button
    Public WithEvents btnBrowseConvertOutput As System.Windows.Forms.Button
    Public WithEvents cb_DownloadDisableAdult As System.Windows.Forms.CheckBox
    Public WithEvents TabPageAdvanced As System.Windows.Forms.TabPage
    Public WithEvents GroupBoxAudioRepeater As System.Windows.Forms.GroupBox
    Public WithEvents nudAudioRepeater_TotalBuffer As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' cbAudioRepeater_Priority is a ComboBox as well, despite its cb prefix.
    ''' </summary>
    Public WithEvents cbAudioRepeater_Priority As System.Windows.Forms.ComboBox
    Public WithEvents lblAudioRepeater_Priority As System.Windows.Forms.Label
    Public WithEvents lblAudioRepeater_TotalBuffer As System.Windows.Forms.Label
    Public WithEvents cbRecordNotice As System.Windows.Forms.CheckBox
    Public WithEvents NumericUpDown_RecordDuration As System.Windows.Forms.NumericUpDown
    Public WithEvents lblRecordDuration As System.Windows.Forms.Label
    Public WithEvents cbRecordExcludeFileType As System.Windows.Forms.CheckBox
    Public WithEvents txtExcludeType As System.Windows.Forms.TextBox
    Public WithEvents lblOnlyForRTMP As System.Windows.Forms.Label
    Public WithEvents lblCommaSeparated As System.Windows.Forms.Label
    ''' <summary>
    ''' rtbAudioRepeater_Tips is declared as a Label, so only Label members can be used on it.
    ''' </summary>
    Public WithEvents rtbAudioRepeater_Tips As System.Windows.Forms.Label
    Public WithEvents TabPageHotkey As System.Windows.Forms.TabPage
    Public WithEvents gHotkey As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each of the four hotkey actions (start, pause, stop and boss) has a Ctrl checkbox, an Alt
    ''' checkbox and a key ComboBox, and the eight lblHotkeyPlus labels give two to each action.
    ''' </summary>
    Public WithEvents cmbHotkeyStop As System.Windows.Forms.ComboBox
    Public WithEvents cmbHotkeyPause As System.Windows.Forms.ComboBox
    Public WithEvents cmbHotkeyStart As System.Windows.Forms.ComboBox
    Public WithEvents lblHotkeyPlus6 As System.Windows.Forms.Label
    Public WithEvents lblHotkeyPlus5 As System.Windows.Forms.Label
    Public WithEvents hotkeyStopAlt As System.Windows.Forms.CheckBox
    Public WithEvents hotkeyStopCtrl As System.Windows.Forms.CheckBox
    Public WithEvents lblHotkeyPlus4 As System.Windows.Forms.Label
    Public WithEvents lblHotkeyPlus3 As System.Windows.Forms.Label
    Public WithEvents hotkeyPauseAlt As System.Windows.Forms.CheckBox
    Public WithEvents hotkeyPauseCtrl As System.Windows.Forms.CheckBox
    Public WithEvents lblHotkeyPlus2 As System.Windows.Forms.Label
    Public WithEvents lblHotkeyPlus1 As System.Windows.Forms.Label
    Public WithEvents hotkeyStartAlt As System.Windows.Forms.CheckBox
    Public WithEvents hotkeyStartCtrl As System.Windows.Forms.CheckBox
    Public WithEvents lblHotKeyPauseRecording As System.Windows.Forms.Label
    Public WithEvents lblHotKeyStartRecording As System.Windows.Forms.Label
    Public WithEvents lblHotKeyStopRecording As System.Windows.Forms.Label
    Public WithEvents cbHotkeyEnable As System.Windows.Forms.CheckBox
    Public WithEvents gHotkeyScreenRecording As System.Windows.Forms.GroupBox
    Public WithEvents lblBosskey As System.Windows.Forms.Label
    Public WithEvents cmbHotkeyBoss As System.Windows.Forms.ComboBox
    Public WithEvents hotkeyBossCtrl As System.Windows.Forms.CheckBox
    Public WithEvents hotkeyBossAlt As System.Windows.Forms.CheckBox
    Public WithEvents lblHotkeyPlus8 As System.Windows.Forms.Label
    Public WithEvents lblHotkeyPlus7 As System.Windows.Forms.Label
    Public WithEvents gRecordingAudioSource As System.Windows.Forms.GroupBox
    Public WithEvents btnTestSystemSound As System.Windows.Forms.Button
    Public WithEvents cmbRecordingDevice As System.Windows.Forms.ComboBox
    Public WithEvents cmbPlaybackDevice As System.Windows.Forms.ComboBox
    Public WithEvents labelVuMeterLeft As System.Windows.Forms.Label
    Public WithEvents llOpenSoundDialog As System.Windows.Forms.LinkLabel
    Public WithEvents labelVuMeterRight As System.Windows.Forms.Label
    Public WithEvents lblMicrophone As System.Windows.Forms.Label
    Public WithEvents lblSystemSound As System.Windows.Forms.Label
    ''' <summary>
    ''' An ImageList holds images by index or key, and any control drawing from it depends on those
    ''' entries being present.
    ''' </summary>
    Public WithEvents imaglistTestButton As System.Windows.Forms.ImageList
    Public WithEvents btnTestDeviceSound As System.Windows.Forms.Button
    Friend WithEvents llHelpBosskey As System.Windows.Forms.LinkLabel
    Public WithEvents cbShowRecordingBoundary As System.Windows.Forms.CheckBox
    Public WithEvents nudMaxDownloads As System.Windows.Forms.NumericUpDown
    Public WithEvents lblMaximumDownloads As System.Windows.Forms.Label
    Public WithEvents cbRecordDecryptHTTPS As System.Windows.Forms.CheckBox
    Public WithEvents tabAccounts As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The seven account fields share the ctl_account type, so they all expose the same members and
    ''' events.
    ''' </summary>
    Public WithEvents accountFacebook As ctl_account
    Public WithEvents accountFC2 As ctl_account
    Public WithEvents accountUdemy As ctl_account
    Public WithEvents accountLynda As ctl_account
    Public WithEvents accountYouTube As ctl_account
    Public WithEvents accountNicovideo As ctl_account
    Public WithEvents accountVimeo As ctl_account
#End Region

    ''' <summary>
    ''' An ArrayList stores its items as Object, so each device entry must be cast back to its real
    ''' type when read, and a bad cast fails at run time instead of at compile time.
    ''' </summary>
    Dim recording_device_array As New ArrayList
    Dim playback_device_array As New ArrayList
    ''' <summary>
    ''' Starts as Nothing, so any read before it is assigned must check for Nothing first.
    ''' </summary>
    Dim default_codec_format As SortedList = Nothing
    Dim disable_adult_websites As Boolean = False

    ''' <summary>
    ''' Begins as True on every new instance and stays that way until some code sets it to False.
    ''' </summary>
    Dim is_init As Boolean = True

    ''' <summary>
    ''' These Short fields hold values from -32768 to 32767, and the indexes start at 0 and the name
    ''' at an empty string until they are assigned.
    ''' </summary>
    Dim default_playbackDeviceIndex As Short = 0
    Dim default_playbackDeviceName As String = ""
    Dim default_recordingDeviceIndex As Short = 0
    Dim default_recordingDeviceChannelIndex As Short = 0

    ''' <summary>
    ''' Assigning Nothing to an IntPtr gives its default value, IntPtr.Zero, so both handles read as
    ''' zero until they are set.
    ''' </summary>
    Private m_hWndVuMeterLeft As IntPtr = Nothing
    Private m_hWndVuMeterRight As IntPtr = Nothing
End Class
