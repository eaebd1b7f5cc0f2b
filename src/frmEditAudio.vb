Imports System.Globalization
Imports StreamingVideoRecorder.Zenvitor
Imports MediaInfoWrapper

''' <summary>
''' The audio editor: opens a sound file, plays and stops it, deletes the selection or keeps only
''' it, and exports the sound (or the selection) as a WAV file with the frequency, bit depth and
''' channels chosen, through the converter program Func.FFMpegName.
''' </summary>
Public Class frmEditAudio
    ''' <summary>
    ''' One piece of the source file, in seconds. The edited sound is the pieces played in order.
    ''' </summary>
    Private Class Part
        ''' <summary>
        ''' Start and End are times in the source file, in seconds. AddPart only creates pieces
        ''' whose End is greater than their Start.
        ''' </summary>
        Public Start As Double
        Public [End] As Double
        Public Sub New(ByVal s As Double, ByVal e As Double)
            Start = s
            [End] = e
        End Sub
    End Class

    ''' <summary>
    ''' The source file. Render always reads from it, and edits never change it. It stays empty
    ''' until a file opens.
    ''' </summary>
    Private fileName As String = ""
    ''' <summary>
    ''' The edit list. The edited sound's time line is these pieces laid end to end, so an edit
    ''' builds a new list and the source is never touched.
    ''' </summary>
    Private parts As New List(Of Part)
    ''' <summary>
    ''' Stopped before every edit, reopen and render, and when the window closes, so it does not
    ''' play an outdated PlayFile.
    ''' </summary>
    Private player As New Mplayer

    Public Sub New(ByVal file As String)
        InitializeComponent()
        fileName = file
    End Sub

    Private Sub ChangeLanguageText()
        Try
            Me.Icon = My.Resources.logo
            Me.Text = Lang.commAudioEditor
            Me.Commform1.Title = Lang.commAudioEditor
            Me.btnOpen.Title = Lang.btnOpen
            Me.btnPlay.Title = Lang.btnPlay
            Me.btnStop.Title = Lang.btnStop
            Me.gbSelection.Text = Lang.commSelection
            Me.lblBegin.Text = Lang.commBegin
            Me.lblEnd.Text = Lang.commEnd
            Me.btnSelectAll.Title = Lang.menuSelectAll
            Me.btnDeleteSelection.Title = Lang.menuDeleteSelection
            Me.btnReduceToSelection.Title = Lang.menuReduceToSelection
            Me.gbExport.Text = Lang.Export_Title
            Me.gbRange.Text = Lang.Export_Range
            Me.rbFull.Text = Lang.Export_Full
            Me.rbSelection.Text = Lang.Export_Selection
            Me.gbResample.Text = Lang.Export_ResampleSettings
            Me.lblFrequencies.Text = Lang.Export_Frequencies
            Me.lblBits.Text = Lang.Export_Bits
            Me.rbStereo.Text = Lang.Export_Stereo
            Me.rbMono.Text = Lang.Export_Mono
            Me.btnExport.Title = Lang.Export_Start
            Me.btnClose.Title = Lang.btnClose
            Lang.Layout(Me.btnOpen, Me.lblFileName)
            Lang.Layout(Me.btnPlay, Me.btnStop)
            Lang.Align2Right(Me.CommMain1, Me.btnClose)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmEditAudio_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ChangeLanguageText()
            ' Default export settings, chosen before any file is loaded.
            cbFrequencies.SelectedItem = "44100"
            cbBits.SelectedItem = "16"
            If fileName = "" Then
                lblFileName.Text = Lang.commLoadAnAudioFile
            Else
                OpenFile(fileName)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmEditAudio_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Opened with no file, the editor asks for one at once.
        If fileName = "" Then Open()
    End Sub

    Private Sub frmEditAudio_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            player.Stop()
            ' PlayFile is only a temporary render for playback, so it is removed when the editor
            ' closes.
            If IO.File.Exists(PlayFile) Then IO.File.Delete(PlayFile)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#Region "Open"

    Private Sub Open()
        Try
            Dim dialog As New OpenFileDialog()
            With dialog
                .Filter = Config.filter
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    OpenFile(.FileName)
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a file with a sound stream; the whole sound is selected.
    ''' </summary>
    Private Sub OpenFile(ByVal file As String)
        Try
            Dim mi As New MediaInfo(file)
            ' A file with no sound stream is refused, and the current sound stays loaded.
            If mi.AudioCount = 0 Then
                Tools.MsgBox.Show(Lang.commFileIncorrect.Replace("[#FileName#]", file), MsgboxType.Critical, False)
                Exit Sub
            End If
            player.Stop()
            fileName = file
            parts.Clear()
            ' PlayTime is in milliseconds. Val gives 0 for text that is not a number, which leaves
            ' a zero-length sound; RefreshSound then disables the editing buttons.
            parts.Add(New Part(0, Val(mi.General(0).PlayTime) / 1000))
            lblFileName.Text = IO.Path.GetFileName(file)
            RefreshSound(0, Length)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOpen_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.MyClick
        Open()
    End Sub

#End Region

#Region "Edit"

    ''' <summary>
    ''' Length of the edited sound in seconds.
    ''' </summary>
    Private ReadOnly Property Length As Double
        Get
            ' Sum of the piece lengths; 0 when nothing is loaded.
            Return parts.Sum(Function(p) p.End - p.Start)
        End Get
    End Property

    ''' <summary>
    ''' The pieces of the sound from selBegin to selEnd (keep) or the pieces outside it.
    ''' </summary>
    Private Function PartsOf(ByVal selBegin As Double, ByVal selEnd As Double, ByVal keep As Boolean) As List(Of Part)
        ' t is where the current piece starts on the edited time line. Example: parts [0,10] and
        ' [20,30] (length 20). Keep 5..15 gives [5,10] and [20,25]. Delete 5..15 gives [0,5] and
        ' [25,30], length 10.
        Dim result As New List(Of Part)
        Dim t As Double = 0
        For Each p As Part In parts
            Dim pStart As Double = t, pEnd As Double = t + p.End - p.Start
            If keep Then
                AddPart(result, p, pStart, Math.Max(pStart, selBegin), Math.Min(pEnd, selEnd))
            Else
                AddPart(result, p, pStart, pStart, Math.Min(pEnd, selBegin))
                AddPart(result, p, pStart, Math.Max(pStart, selEnd), pEnd)
            End If
            t = pEnd
        Next
        Return result
    End Function

    ''' <summary>
    ''' Adds the piece of p that lies from a to b on the sound's time line (p begins at pStart).
    ''' </summary>
    Private Sub AddPart(ByVal list As List(Of Part), ByVal p As Part, ByVal pStart As Double, ByVal a As Double, ByVal b As Double)
        ' Shifts the edited-time span a..b by p.Start - pStart to get source times. Empty or
        ' inverted spans are dropped, so this never adds a zero-length piece.
        If b > a Then list.Add(New Part(p.Start + a - pStart, p.Start + b - pStart))
    End Sub

    ''' <summary>
    ''' Shows the length and sets the selection, within the new length.
    ''' </summary>
    Private Sub RefreshSound(ByVal selBegin As Double, ByVal selEnd As Double)
        ' The boxes get the length rounded to two decimals. Each Value is capped by it because a
        ' NumericUpDown throws when Value exceeds Maximum.
        Dim len As Decimal = CDec(Math.Round(Length, 2))
        lblDuration.Text = String.Format("{0}: {1}", Lang.commDuration, Tools.FormatTimeFromSecondsToHHMMSS(Length))
        nudBegin.Maximum = len
        nudEnd.Maximum = len
        nudBegin.Value = Math.Min(len, CDec(Math.Round(selBegin, 2)))
        nudEnd.Value = Math.Min(len, CDec(Math.Round(selEnd, 2)))
        ' With nothing loaded (length 0), only Open and Close stay usable.
        Dim loaded As Boolean = len > 0
        btnPlay.Enabled = loaded
        btnStop.Enabled = loaded
        btnSelectAll.Enabled = loaded
        btnDeleteSelection.Enabled = loaded
        btnReduceToSelection.Enabled = loaded
        btnExport.Enabled = loaded
    End Sub

    Private Sub btnSelectAll_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectAll.MyClick
        Try
            nudBegin.Value = 0
            nudEnd.Value = nudEnd.Maximum
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnDeleteSelection_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnDeleteSelection.MyClick
        Try
            ' An empty or inverted selection is ignored.
            If nudEnd.Value <= nudBegin.Value Then Exit Sub
            player.Stop()
            parts = PartsOf(nudBegin.Value, nudEnd.Value, False)
            ' After a deletion, the selection shrinks to the point where the removed audio was.
            RefreshSound(nudBegin.Value, nudBegin.Value)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnReduceToSelection_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnReduceToSelection.MyClick
        Try
            If nudEnd.Value <= nudBegin.Value Then Exit Sub
            player.Stop()
            parts = PartsOf(nudBegin.Value, nudEnd.Value, True)
            ' After keeping the selection, all of the remaining sound is selected.
            RefreshSound(0, Length)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Play"

    ''' <summary>
    ''' The edited sound is written here to be played.
    ''' </summary>
    Private ReadOnly Property PlayFile As String
        Get
            ' A fixed name, so each Play overwrites the previous render.
            Return IO.Path.Combine(Config.dirTemp, "audio_editor.wav")
        End Get
    End Property

    Private Sub btnPlay_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlay.MyClick
        Try
            player.Stop()
            ' The joined pieces are rendered first, because the player plays a single file. On
            ' failure Render has already logged the output, so Play just stops.
            If Render(parts, PlayFile, "-c:a pcm_s16le") <> 0 Then Exit Sub
            player.CreatMplayerArguments(New MediaInfo(PlayFile), Nothing, Nothing, Nothing, Nothing, False, 100)
            player.Play()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnStop_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.MyClick
        player.Stop()
    End Sub

#End Region

#Region "Export"

    Private Sub btnExport_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.MyClick
        Try
            Dim dialog As New SaveFileDialog()
            With dialog
                .Title = Lang.Export_Title
                .Filter = "WAV (*.wav)|*.wav"
                If .ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
                ' Export runs on the UI thread and blocks until the converter exits. The catch
                ' below also restores the cursor.
                Me.Cursor = Cursors.WaitCursor
                Dim code As Integer = Export(.FileName)
                Me.Cursor = Cursors.Default
                If code = 0 Then
                    Tools.MsgBox.Show(Lang.commSoundExportedTo.Replace("[#FileName#]", .FileName), MsgboxType.Information, False)
                Else
                    Tools.MsgBox.Show(Lang.commExportFailed.Replace("[#ErrorCode#]", code.ToString), MsgboxType.Critical, False)
                End If
            End With
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the sound, or only its selection, to outputFile as WAV with the chosen frequency,
    ''' bit depth and channels. Returns the converter's exit code, 0 when the file was written.
    ''' </summary>
    Public Function Export(ByVal outputFile As String) As Integer
        ' The whole edit list, or only its selected part mapped to source times by PartsOf.
        Dim range As List(Of Part) = parts
        If rbSelection.Checked Then range = PartsOf(nudBegin.Value, nudEnd.Value, True)
        Dim codec As String
        ' 8 bits uses unsigned samples, and other depths use signed little-endian ones. Anything
        ' unrecognised falls back to 16 bits.
        Select Case CStr(cbBits.SelectedItem)
            Case "8"
                codec = "pcm_u8"
            Case "24"
                codec = "pcm_s24le"
            Case "32"
                codec = "pcm_s32le"
            Case Else
                codec = "pcm_s16le"
        End Select
        ' Example: 22050 Hz, mono, 24 bits gives "-ar 22050 -ac 1 -c:a pcm_s24le".
        Return Render(range, outputFile, String.Format("-ar {0} -ac {1} -c:a {2}", cbFrequencies.SelectedItem, If(rbMono.Checked, 1, 2), codec))
    End Function

    ''' <summary>
    ''' Joins the pieces of the source's sound into outputFile with the converter program; options
    ''' go before the output name. Returns its exit code, -1 when there was nothing to write or it
    ''' could not run.
    ''' </summary>
    Private Function Render(ByVal range As List(Of Part), ByVal outputFile As String, ByVal options As String) As Integer
        Try
            ' Nothing to join: the converter is not started.
            If range.Count = 0 Then Return -1
            Dim graph As New System.Text.StringBuilder
            For i As Integer = 0 To range.Count - 1
                ' Each piece is cut from the source's first audio stream, and asetpts restarts its
                ' timestamps at zero so concat joins the pieces back to back. InvariantCulture
                ' keeps a dot as the decimal separator in every locale. Parts [0,5] and [25,30]
                ' produce a0 and a1, then "[a0][a1]concat=n=2:v=0:a=1[out]".
                graph.AppendFormat(CultureInfo.InvariantCulture, "[0:a:0]atrim=start={0}:end={1},asetpts=PTS-STARTPTS[a{2}];", range(i).Start, range(i).End, i)
            Next
            For i As Integer = 0 To range.Count - 1
                graph.AppendFormat("[a{0}]", i)
            Next
            graph.AppendFormat("concat=n={0}:v=0:a=1[out]", range.Count)

            ' -y overwrites the output and -nostdin stops the converter waiting for console input.
            ' -vn drops video. The options sit just before the output name so they apply to the
            ' output.
            Dim args As String = String.Format("-hide_banner -nostdin -y -i {0} -filter_complex ""{1}"" -map ""[out]"" -vn {2} {3}", Mplayer.Quote(fileName), graph, options, Mplayer.Quote(outputFile))
            Dim psi As New ProcessStartInfo(IO.Path.Combine(Application.StartupPath, Func.FFMpegName), args)
            With psi
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardError = True
            End With
            Using p As Process = Process.Start(psi)
                ' Standard error is read to the end before waiting. Waiting first could block
                ' forever once the pipe's buffer fills.
                Dim output As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Tools.log(output, True)
                Return p.ExitCode
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            ' Any exception, such as a converter program that cannot be started, is reported as
            ' -1.
            Return -1
        End Try
    End Function

#End Region

    Private Sub btnClose_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.MyClick
        Me.Close()
    End Sub
End Class
