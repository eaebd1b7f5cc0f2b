Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D

''' <summary>
''' Helpers shared by every part of the program.
''' </summary>
Public Module Tools
    ''' <summary>
    ''' Serialises the appends, so two calls of log from different threads do not write
    ''' Config.filelog at the same time.
    ''' </summary>
    Private ReadOnly lockLog As New Object
    ''' <summary>
    ''' One shared Random for getRandRange, so quick successive calls do not get the same time-based
    ''' seed.
    ''' </summary>
    Private ReadOnly rand As New Random

    ''' <summary>
    ''' Appends a time-stamped line to Config.filelog. It never throws.
    ''' </summary>
    Public Sub log(ByVal msg As String, Optional ByVal catherException As Boolean = False)
        ' Any failure, such as a missing folder or a locked file, is swallowed so logging cannot
        ' break the caller.
        Try
            SyncLock lockLog
                File.AppendAllText(Config.filelog, String.Format("[{0:yyyy-MM-dd HH:mm:ss}] {1}{2}", Now, msg, vbCrLf))
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

#Region "Message box"
    ''' <summary>
    ''' The program's message box: Yes/No for a query, OK otherwise, with an optional
    ''' "don't show this again" box whose state stays in isChecked.
    ''' </summary>
    Public Class MsgBox
        ''' <summary>
        ''' Valid only right after Show returns; the next Show resets it.
        ''' </summary>
        Public Shared Property isChecked As Boolean = False

        Public Shared Function Show(ByVal text As String, ByVal type As MsgboxType, ByVal showDontAsk As Boolean) As DialogResult
            ' Reset first, so a box that fails before closing reports the check box as off.
            isChecked = False
            Using frm As New Form, lbl As New Label, cb As New CheckBox, btn1 As New Button, btn2 As New Button
                frm.Text = App.Name
                frm.Icon = My.Resources.logo
                frm.FormBorderStyle = FormBorderStyle.FixedDialog
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.MinimizeBox = False
                frm.MaximizeBox = False
                frm.ClientSize = New Size(380, 150)
                lbl.SetBounds(12, 12, 356, 80)
                lbl.Text = text
                cb.SetBounds(12, 116, 180, 24)
                cb.Text = Lang.commDontShowAgain
                cb.Visible = showDontAsk
                btn1.SetBounds(200, 114, 80, 26)
                btn2.SetBounds(288, 114, 80, 26)
                ' For a query, Enter answers Yes and Esc answers No; closing from the title bar
                ' returns Cancel, not No.
                If type = MsgboxType.Query Then
                    btn1.Text = Lang.btnYes
                    btn1.DialogResult = DialogResult.Yes
                    btn2.Text = Lang.btnNo
                    btn2.DialogResult = DialogResult.No
                    frm.CancelButton = btn2
                    Tools.PlaySound.Question()
                Else
                    ' Any other type shows only btn2 as OK in the right-hand spot; among these
                    ' types only Critical plays a sound.
                    btn1.Visible = False
                    btn2.Text = Lang.btnOK
                    btn2.DialogResult = DialogResult.OK
                    frm.CancelButton = btn2
                    If type = MsgboxType.Critical Then Tools.PlaySound.Critical()
                End If
                ' Enter presses Yes in a query and OK otherwise.
                frm.AcceptButton = If(btn1.Visible, btn1, btn2)
                frm.Controls.AddRange(New Control() {lbl, cb, btn1, btn2})
                Dim result As DialogResult = frm.ShowDialog()
                ' Read before the Using block disposes the check box.
                isChecked = cb.Checked
                Return result
            End Using
        End Function
    End Class
#End Region

#Region "Sounds and window shadow"
    Public Class PlaySound
        ''' <summary>
        ''' A 440 Hz tone, looped until My.Computer.Audio.Stop, for the sound-device test.
        ''' </summary>
        Public Shared Sub Test()
            Try
                ' One second of 16-bit mono PCM at this rate: rate samples of 2 bytes each, so the
                ' data chunk is rate * 2 = 44100 bytes.
                Const rate As Integer = 22050
                Dim ms As New MemoryStream
                ' leaveOpen is True, so disposing the writer keeps ms open for the player.
                Using w As New BinaryWriter(ms, Encoding.ASCII, True)
                    ' RIFF header: the size field counts everything after it, the 36 header bytes
                    ' plus the data.
                    w.Write(Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + rate * 2) : w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
                    ' fmt chunk of 16 bytes: format 1 (PCM), 1 channel, the sample rate, byte rate
                    ' rate * 2, block align 2, 16 bits per sample.
                    w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate * 2) : w.Write(CShort(2)) : w.Write(CShort(16))
                    w.Write(Encoding.ASCII.GetBytes("data")) : w.Write(rate * 2)
                    ' Exactly 440 whole cycles fit in the 22050 samples, so the looped clip joins
                    ' without a jump; amplitude 8000 stays well below the 16-bit limit of 32767.
                    For i As Integer = 0 To rate - 1
                        w.Write(CShort(Math.Sin(2 * Math.PI * 440 * i / rate) * 8000))
                    Next
                End Using
                ' Rewound so the player reads from the header.
                ms.Position = 0
                If HasSoundCard() Then My.Computer.Audio.Play(ms, AudioPlayMode.BackgroundLoop)
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub
        Public Shared Sub Question()
            If HasSoundCard() Then Media.SystemSounds.Question.Play()
        End Sub
        Public Shared Sub Critical()
            If HasSoundCard() Then Media.SystemSounds.Hand.Play()
        End Sub
        ''' <summary>
        ''' Mono's player loops without end, at full load, where ALSA has no sound card, so sounds
        ''' are played only where one is (always on Windows).
        ''' </summary>
        Private Shared Function HasSoundCard() As Boolean
            ' On Unix a sound card exists when /proc/asound holds a folder whose name starts with
            ' card; any other platform counts as having one.
            Return Environment.OSVersion.Platform <> PlatformID.Unix OrElse (Directory.Exists("/proc/asound") AndAlso Directory.GetDirectories("/proc/asound", "card*").Length > 0)
        End Function
    End Class

    ''' <summary>
    ''' The drop shadow of a borderless window is a Windows class style; other systems draw their
    ''' own window shadows, so there is nothing to set there.
    ''' </summary>
    Public Class Shadow
        Public Shared Sub SetShadow(ByVal hWnd As IntPtr)
        End Sub
        Public Shared Sub CancelShadow(ByVal hWnd As IntPtr)
        End Sub
    End Class
#End Region

#Region "Child processes"
    ''' <summary>
    ''' Ends the helper programs this program started, by their names.
    ''' </summary>
    Public Class Kill
        ''' <summary>
        ''' The stat line reads "pid (name) state ppid ...", and the name may hold spaces or
        ''' brackets, so the text after the last ")" and one space is split: field 0 is the state,
        ''' field 1 the parent id; "12 (my app) S 7 ..." gives 7.
        ''' </summary>
        Private Shared Function ParentId(ByVal pid As Integer) As Integer
            Dim stat As String = File.ReadAllText("/proc/" & pid & "/stat")
            Return CInt(stat.Substring(stat.LastIndexOf(")") + 2).Split(" "c)(1))
        End Function

        ''' <summary>
        ''' Process names carry no extension, so callers pass names without one; the match ignores
        ''' case.
        ''' </summary>
        Private Shared Sub KillChildren(ByVal ParamArray names As String())
            Dim self As Integer = Process.GetCurrentProcess.Id
            For Each p As Process In Process.GetProcesses
                Try
                    ' On Unix only processes whose parent is this one are ended; elsewhere every
                    ' process with a matching name is ended, whatever started it. A process that
                    ' exits meanwhile or cannot be read or ended is skipped by the empty Catch.
                    If names.Contains(p.ProcessName, StringComparer.OrdinalIgnoreCase) AndAlso (Environment.OSVersion.Platform <> PlatformID.Unix OrElse ParentId(p.Id) = self) Then p.Kill()
                Catch ex As Exception
                End Try
            Next
        End Sub

        Public Shared Sub MPlayer()
            KillChildren("mplayer", Path.GetFileNameWithoutExtension(Func.MplayerName))
        End Sub
        Public Shared Sub FFmpeg()
            KillChildren("ffmpeg", Path.GetFileNameWithoutExtension(Func.FFMpegName), Path.GetFileNameWithoutExtension(Func.AMVConverter))
        End Sub
        Public Shared Sub Mencoder()
            KillChildren("mencoder", Path.GetFileNameWithoutExtension(Func.MencoderName))
        End Sub
        Public Shared Sub MKVMerge()
            KillChildren("mkvmerge", Path.GetFileNameWithoutExtension(Func.MKVMergeName))
        End Sub
        Public Shared Sub All()
            MPlayer()
            FFmpeg()
            Mencoder()
            MKVMerge()
            ' The streaming and download helpers have no method of their own in this class, so All
            ' names them here.
            KillChildren("rtmpdump", "rtmpsrv", "wget", Path.GetFileNameWithoutExtension(Func.RTMPDump), Path.GetFileNameWithoutExtension(Func.RTMPSrv), Path.GetFileNameWithoutExtension(Func.WGET))
        End Sub
    End Class
#End Region

#Region "Media and capture defaults"
    Public Function CheckMediaFileType(ByVal mi As MediaInfoWrapper.MediaInfo) As Zenvitor.Mplayer.MediaFileType
        ' Both counts are tested first, so a file with video and audio is never reported as
        ' VideoOnly; a file with no streams gives Invalid.
        If mi.VideoCount > 0 AndAlso mi.AudioCount > 0 Then Return Zenvitor.Mplayer.MediaFileType.BothVideoAndAudio
        If mi.VideoCount > 0 Then Return Zenvitor.Mplayer.MediaFileType.VideoOnly
        If mi.AudioCount > 0 Then Return Zenvitor.Mplayer.MediaFileType.AudioOnly
        Return Zenvitor.Mplayer.MediaFileType.Invalid
    End Function

    Public Function GetDefaultPlaybackDevice() As String
        Return "Default"
    End Function

    ''' <summary>
    ''' The screen recorder's default codecs: the first video and audio codec, and a 128 kbps
    ''' format of that audio codec.
    ''' </summary>
    Public Class GetDefault
        Public Shared Function GetDefault_AudioFormat(ByVal cap As BytescoutScreenCapturingLib.CapturerClass, ByVal audioCodecIndex As Integer) As Integer
            ' The format list belongs to the current codec, so the codec is set before counting;
            ' the capturer is left on this codec afterwards.
            cap.CurrentWMVAudioCodec = audioCodecIndex
            ' Returns the first format whose description mentions 128 kbps, or 0 when none does.
            For i As Integer = 0 To cap.WMVAudioFormatCount - 1
                If cap.GetWMVAudioFormatDescription(i).Contains("128 kbps") Then Return i
            Next
            Return 0
        End Function

        Public Shared Function GetDefault_VideoAudioCodec_AudioFormat(ByVal cap As BytescoutScreenCapturingLib.CapturerClass) As SortedList
            Dim list As New SortedList
            ' "" when the capturer offers no video codec; audio_codec is always index 0.
            list("video_codec") = If(cap.WMVVideoCodecsCount > 0, cap.GetWMVVideoCodecName(0), "")
            list("audio_codec") = 0
            list("audio_format") = GetDefault_AudioFormat(cap, 0)
            Return list
        End Function
    End Class
#End Region

#Region "Search cache"
    ''' <summary>
    ''' Keeps the search results shown in PanelSearchResult across restarts.
    ''' </summary>
    Public Class Cache
        Public Shared Property PanelSearchResult As Panel

        Private Shared ReadOnly Property fileCacheSearch As String
            Get
                Return Path.Combine(Config.UserAppDataPath, "search_cache.xml")
            End Get
        End Property

        Public Shared Function LoadCacheSearch() As GarvoVia.SearchInfo.VideoEntry()
            Try
                ' A missing or unreadable cache gives Nothing, so callers treat Nothing as no
                ' saved results.
                If Not File.Exists(fileCacheSearch) Then Return Nothing
                Using fs As New FileStream(fileCacheSearch, FileMode.Open, FileAccess.Read)
                    Return CType(New Xml.Serialization.XmlSerializer(GetType(GarvoVia.SearchInfo.VideoEntry())).Deserialize(fs), GarvoVia.SearchInfo.VideoEntry())
                End Using
            Catch ex As Exception
                Tools.log(ex.ToString, True)
                Return Nothing
            End Try
        End Function

        Public Shared Sub SaveCacheSearch()
            Try
                ' Nothing is written until PanelSearchResult has been set.
                If PanelSearchResult Is Nothing Then Return
                ' Only SearchItem controls that hold an entry are saved, in the panel's control
                ' order; other controls in the panel are ignored.
                Dim entries As GarvoVia.SearchInfo.VideoEntry() = (From c In PanelSearchResult.Controls.OfType(Of SearchItem)() Where c.VideoEntry IsNot Nothing Select c.VideoEntry).ToArray
                Dim xs As New Xml.Serialization.XmlSerializer(GetType(GarvoVia.SearchInfo.VideoEntry()))
                ' FileMode.Create replaces the previous cache; an empty panel writes an empty
                ' array, so the next load gets no entries rather than Nothing.
                Using fs As New FileStream(fileCacheSearch, FileMode.Create)
                    xs.Serialize(fs, entries)
                End Using
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
        End Sub
    End Class
#End Region

#Region "Websites and folders"
    Private Sub StartShell(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' On Unix xdg-open hands the target to the desktop's default handler; the quotes keep
            ' a path with spaces as one argument.
            Process.Start("xdg-open", """" & target & """")
        Else
            ' Elsewhere the shell opens the URL or folder with its associated program.
            Process.Start(target)
        End If
    End Sub

    Public Sub OpenWebsite(ByVal url As String)
        Try
            StartShell(url)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public Sub OpenFolder(ByVal folder As String)
        Try
            StartShell(folder)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The system's sound settings: the PulseAudio volume control off Windows. Where that program
    ''' cannot be started, a message says why.
    ''' </summary>
    Public Sub OpenSystemAudioControlPanel()
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("pavucontrol")
            Else
                ' On Windows the Sound applet of the control panel opens instead.
                Process.Start("control.exe", "mmsys.cpl")
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            Tools.MsgBox.Show(ex.Message, MsgboxType.Critical, False)
        End Try
    End Sub

    Public Sub ShowFileInformation(ByVal fullName As String)
        Using w As New frmFileInfomation(fullName)
            w.ShowDialog()
        End Using
    End Sub

    Public Sub Buy()
        OpenWebsite(App.WebBuy)
    End Sub

    Public Function ShowFolderBrowserDialog() As String
        Using fbd As New FolderBrowserDialog
            fbd.Description = Lang.commSelectOutputFolder
            ' "" when the dialog is cancelled, so callers test for an empty string.
            If fbd.ShowDialog = DialogResult.OK Then Return fbd.SelectedPath
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The folder with a trailing separator, created when missing.
    ''' </summary>
    Public Function CheckFolderPath(ByVal folder As String) As String
        Try
            ' A folder that cannot be created is only logged; the path is still returned with its
            ' separator.
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
        ' A trailing "\" is accepted too, so a Windows-style path does not get a second separator;
        ' "/tmp/out" becomes "/tmp/out/" on Unix.
        If Not folder.EndsWith(Path.DirectorySeparatorChar) AndAlso Not folder.EndsWith("\") Then folder &= Path.DirectorySeparatorChar
        Return folder
    End Function

    Public Sub DeleteAllFiles(ByVal folder As String, ByVal pattern As String)
        Try
            If Not Directory.Exists(folder) Then Return
            ' An empty pattern means every file; only the folder's top level is searched, and a
            ' file that cannot be deleted is logged while the rest go on.
            For Each f As String In Directory.GetFiles(folder, If(pattern = "", "*", pattern))
                Try
                    File.Delete(f)
                Catch ex As Exception
                    Tools.log(ex.ToString, True)
                End Try
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Text"
    ''' <summary>
    ''' The MD5 hash of the text in lower-case hex: 32 characters, or the middle 16 for len 16.
    ''' </summary>
    Public Function Enc(ByVal text As String, ByVal len As Integer) As String
        Dim sb As New StringBuilder
        Using md5 As MD5 = MD5.Create()
            ' The text is hashed as UTF-8, so the same text gives the same hash on every platform.
            For Each b As Byte In md5.ComputeHash(Encoding.UTF8.GetBytes(text))
                sb.Append(b.ToString("x2"))
            Next
        End Using
        ' Characters 8 to 23 of the 32-character hex string; any len other than 16 returns all 32.
        If len = 16 Then Return sb.ToString.Substring(8, 16)
        Return sb.ToString
    End Function

    Public Function regGet(ByVal input As String, ByVal pattern As String) As String
        ' Only the first match is returned, ignoring case; "" when nothing matches.
        Dim m As Match = Regex.Match(input, pattern, RegexOptions.IgnoreCase)
        Return If(m.Success, m.Value, "")
    End Function

    Public Function regGetAll(ByVal input As String, ByVal pattern As String) As ArrayList
        Dim list As New ArrayList
        ' Every non-overlapping match in order of appearance; an empty list when there is none.
        For Each m As Match In Regex.Matches(input, pattern, RegexOptions.IgnoreCase)
            list.Add(m.Value)
        Next
        Return list
    End Function

    Public Function getUrl(ByVal text As String) As String
        Return regGet(text, "(https?|rtmp[a-z]*|mms|rtsp)://[^\s""'<>]+")
    End Function

    Public Function IsValidEmail(ByVal email As String, ByVal maxLength As Integer) As Boolean
        ' The length test runs first, so an over-long address is rejected without the regex.
        If String.IsNullOrEmpty(email) OrElse email.Length > maxLength Then Return False
        Return Regex.IsMatch(email, "^[\w\.\-\+]+@[\w\-]+(\.[\w\-]+)+$")
    End Function

    Public Function XMLEncode(ByVal text As String) As String
        ' Escapes &, <, >, " and ' into entities.
        Return Security.SecurityElement.Escape(text)
    End Function

    Public Function XMLDecode(ByVal text As String) As String
        ' &amp; is replaced last, so "&amp;lt;" decodes to the text "&lt;" and not to "<".
        Return text.Replace("&lt;", "<").Replace("&gt;", ">").Replace("&quot;", """").Replace("&apos;", "'").Replace("&amp;", "&")
    End Function

    Public Function FormatSizeFromByte(ByVal bytes As Double, ByVal decimals As Integer) As String
        Dim units As String() = {"B", "KB", "MB", "GB", "TB"}
        Dim i As Integer = 0
        ' Divides by 1024 until the value is under 1024 or the unit is TB: 1536 bytes with 2
        ' decimals gives "1.50 KB", and anything larger stays in TB.
        While bytes >= 1024 AndAlso i < units.Length - 1
            bytes /= 1024
            i += 1
        End While
        ' Plain bytes are shown without rounding, such as "512 B".
        If i = 0 Then Return bytes & " " & units(i)
        ' The format pads to exactly decimals places; with 0 decimals TrimEnd drops a bare
        ' trailing point.
        Return Math.Round(bytes, decimals).ToString("0." & New String("0"c, decimals)).TrimEnd("."c) & " " & units(i)
    End Function

    Public Function FormatTimeFromSecondsToHHMMSS(ByVal seconds As Double) As String
        ' NaN, infinite or negative input shows as 00:00:00.
        If Double.IsNaN(seconds) OrElse Double.IsInfinity(seconds) OrElse seconds < 0 Then seconds = 0
        Dim t As TimeSpan = TimeSpan.FromSeconds(Math.Floor(seconds))
        ' Hours come from TotalHours, so they go past 24: 90000 seconds gives 25:00:00, and 3725.9
        ' gives 01:02:05 because fractions are dropped.
        Return String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
    End Function

    Public Function GetAutoNameFromTime(ByVal withMilliseconds As Boolean) As String
        ' A sortable timestamp; the millisecond form keeps two names apart when both are made
        ' within one second.
        Return Now.ToString(If(withMilliseconds, "yyyyMMdd_HHmmss_fff", "yyyyMMdd_HHmmss"))
    End Function

    ''' <summary>
    ''' The size at the start of a region text such as "1280x720 (HD)"; Size.Empty when the text
    ''' holds none, as for "Custom".
    ''' </summary>
    Public Function getRegionSize(ByVal text As String) As Size
        ' Spaces around the text and around the x are allowed: " 1280 x 720 (HD)" gives 1280 by
        ' 720.
        Dim m As Match = Regex.Match(text.Trim, "^(\d+)\s*x\s*(\d+)")
        If Not m.Success Then Return Size.Empty
        Return New Size(CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
    End Function

    Public Function getRandRange(ByVal min As Integer, ByVal max As Integer) As Integer
        ' Random.Next excludes its upper bound, so max + 1 makes max reachable: (1, 3) returns 1,
        ' 2 or 3.
        Return rand.Next(min, max + 1)
    End Function

    ''' <summary>
    ''' The key names the hotkey lists offer, as KeysConverter writes them.
    ''' </summary>
    Public Function GetAllValidKeys() As String()
        Dim list As New List(Of String)
        ' Each of these three ranges is contiguous in Keys, giving F1 to F12, A to Z and D0 to D9:
        ' 48 names.
        For k As Keys = Keys.F1 To Keys.F12
            list.Add(k.ToString)
        Next
        For k As Keys = Keys.A To Keys.Z
            list.Add(k.ToString)
        Next
        For k As Keys = Keys.D0 To Keys.D9
            list.Add(k.ToString)
        Next
        Return list.ToArray
    End Function

    Public ReadOnly Property isXP As Boolean
        Get
            ' True only on an NT system with major version 5.
            Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major = 5
        End Get
    End Property
#End Region

#Region "Resources and streams"
    ''' <summary>
    ''' An embedded file of the program by its file name, or Nothing.
    ''' </summary>
    Public Function GetResource(ByVal name As String) As Stream
        Dim asm As Reflection.Assembly = GetType(Tools).Assembly
        For Each res As String In asm.GetManifestResourceNames
            ' Manifest names carry the namespace and folders as dotted prefixes, so the file name
            ' is matched as a suffix after a dot, ignoring case; the first match in the assembly's
            ' list wins.
            If res.EndsWith("." & name, StringComparison.OrdinalIgnoreCase) OrElse res = name Then Return asm.GetManifestResourceStream(res)
        Next
        Return Nothing
    End Function

    Public Function GetStringFromStream(ByVal stream As Stream) As String
        ' Disposing the reader also closes the stream passed in, so the caller cannot use it
        ' afterwards.
        Using sr As New StreamReader(stream, Encoding.UTF8)
            Return sr.ReadToEnd
        End Using
    End Function

    Public Function GetStreamFromString(ByVal text As String) As Stream
        ' The stream starts at position 0 and holds the UTF-8 bytes without a byte-order mark.
        Return New MemoryStream(Encoding.UTF8.GetBytes(text))
    End Function

    Public Function GetURLFromFilePath(ByVal filePath As String) As String
        Return New Uri(Path.GetFullPath(filePath)).AbsoluteUri
    End Function
#End Region

#Region "Images and colours"
    ''' <summary>
    ''' The image enlarged by times, each pixel a times x times square.
    ''' </summary>
    Public Function MagnifyImage(ByVal bmp As Bitmap, ByVal times As Integer) As Bitmap
        ' A 10 by 10 image with times 4 becomes 40 by 40.
        Dim result As New Bitmap(bmp.Width * times, bmp.Height * times)
        Using g As Graphics = Graphics.FromImage(result)
            ' Nearest-neighbour keeps hard edges; the half-pixel offset lines each square up with
            ' its source pixel, where the default would shift the grid by half a pixel.
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            g.PixelOffsetMode = PixelOffsetMode.Half
            g.DrawImage(bmp, New Rectangle(0, 0, result.Width, result.Height))
        End Using
        Return result
    End Function

    Public Function UInteger2Color(ByVal value As UInteger) As Color
        ' The bits are reinterpreted rather than converted, so a value above Integer.MaxValue such
        ' as &HFF0000FFUI becomes a negative Int32 without overflow and gives opaque blue.
        Return Color.FromArgb(BitConverter.ToInt32(BitConverter.GetBytes(value), 0))
    End Function

    Public Function Color2UInteger(ByVal c As Color) As UInteger
        ' Packs the channels as AARRGGBB, the inverse of UInteger2Color.
        Return CUInt(c.A) << 24 Or CUInt(c.R) << 16 Or CUInt(c.G) << 8 Or CUInt(c.B)
    End Function

    ''' <summary>
    ''' Lets the user pick a colour; the old one when the dialog is cancelled.
    ''' </summary>
    Public Function GetColor(ByVal oldColor As Color) As Color
        Using cd As New ColorDialog
            cd.Color = oldColor
            ' Opens with the custom-colour part already shown.
            cd.FullOpen = True
            If cd.ShowDialog = DialogResult.OK Then Return cd.Color
        End Using
        Return oldColor
    End Function
#End Region
End Module
