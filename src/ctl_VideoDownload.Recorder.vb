Imports System.Diagnostics
Imports System.IO
Imports GarvoVia

''' <summary>
''' The download tab's stream recorder: while on, a local proxy (RecorderProxy) that a browser is
''' set to use, and the RTMP server (Func.RTMPSrv) that prints an rtmpdump command line for each
''' RTMP session it catches. Each find is added to the download list as a recorded item, and the
''' found-media notice shows while Config.RecordShowNotice is on.
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

    Private _proxy As RecorderProxy = Nothing
    Private _rtmpSrv As Process = Nothing
    Private _foundMedia As frmFoundMedia = Nothing

    ''' <summary>
    ''' Whether the running recorder decrypts HTTPS. frmMain restarts the recorder when
    ''' Config.RecordDecryptHTTPS no longer matches it.
    ''' </summary>
    Public Property isFiddlerMonitorHTTPS As Boolean = False

    ''' <summary>
    ''' Turns the stream recorder on: the proxy on 127.0.0.1:Config.RecordProxyPort and the RTMP
    ''' server. A port that cannot be had leaves the recorder off (the reason is logged).
    ''' </summary>
    Public Sub StartRecord()
        Try
            If isCapturing Then Exit Sub
            isFiddlerMonitorHTTPS = Config.RecordDecryptHTTPS
            _proxy = New RecorderProxy(Config.RecordProxyPort)
            AddHandler _proxy.FoundMedia, AddressOf Recorder_FoundMedia
            _proxy.Start()
            isCapturing = True
            StartRTMPSrv()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            _proxy = Nothing
        End Try
        ShowRecorderStatus()
    End Sub

    ''' <summary>
    ''' Turns the stream recorder off. A second call finds it off and changes nothing.
    ''' </summary>
    Public Sub StopRecord()
        Try
            If Not isCapturing Then Exit Sub
            isCapturing = False
            If _proxy IsNot Nothing Then
                RemoveHandler _proxy.FoundMedia, AddressOf Recorder_FoundMedia
                _proxy.Stop()
                _proxy = Nothing
            End If
            If _rtmpSrv IsNot Nothing Then
                If Not _rtmpSrv.HasExited Then _rtmpSrv.Kill()
                _rtmpSrv = Nothing
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
        ShowRecorderStatus()
    End Sub

    ''' <summary>
    ''' Restarts a running recorder so it takes up changed settings (Config.RecordDecryptHTTPS).
    ''' A recorder that is off stays off; it reads the settings when it is next started.
    ''' </summary>
    Public Sub restartRecorder()
        Try
            If isCapturing Then
                StopRecord()
                StartRecord()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the RTMP server beside the exe; each rtmpdump command line it prints is a find.
    ''' </summary>
    Private Sub StartRTMPSrv()
        Try
            Dim psi As New ProcessStartInfo(Path.Combine(Application.StartupPath, Func.RTMPSrv))
            With psi
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
            End With
            _rtmpSrv = New Process With {.StartInfo = psi}
            AddHandler _rtmpSrv.OutputDataReceived, AddressOf RTMPSrv_Output
            AddHandler _rtmpSrv.ErrorDataReceived, AddressOf RTMPSrv_Output
            _rtmpSrv.Start()
            _rtmpSrv.BeginOutputReadLine()
            _rtmpSrv.BeginErrorReadLine()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
            _rtmpSrv = Nothing
        End Try
    End Sub

    Private Sub RTMPSrv_Output(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data IsNot Nothing AndAlso e.Data.Trim.StartsWith("rtmpdump") Then Recorder_FoundMedia(e.Data.Trim)
    End Sub

    ''' <summary>
    ''' Called on a worker thread with a find; it is added on the UI thread.
    ''' </summary>
    Private Sub Recorder_FoundMedia(ByVal url As String)
        Try
            BeginInvoke(New Action(Of String)(AddressOf AddRecorded), url)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a find as a recorded item, once (a browser asks again for parts of the same file),
    ''' and shows the found-media notice unless one is still showing.
    ''' </summary>
    Private Sub AddRecorded(ByVal url As String)
        Try
            If Not isCapturing OrElse urlsMap.ContainsKey(url) Then Exit Sub
            Add2Download(FromType.Web, "", url, True)
            If Config.RecordShowNotice AndAlso (_foundMedia Is Nothing OrElse _foundMedia.IsDisposed) Then
                _foundMedia = New frmFoundMedia(url)
                _foundMedia.Show()
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The link offers the opposite of the current state, as ChangeLanguageText sets it; the
    ''' picture shows the recorder at work while it is on.
    ''' </summary>
    Private Sub ShowRecorderStatus()
        Try
            If isCapturing Then
                llRecordOnOff.Text = Lang.downloadDisableRecorder
                picRecordingStatus.Image = My.Resources.loading
            Else
                llRecordOnOff.Text = Lang.downloadEnableRecorder
                picRecordingStatus.Image = My.Resources.scan_stop
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the recorder on or off. Switched on, the instructions for setting a browser to
    ''' the recorder's proxy show.
    ''' </summary>
    Private Sub llRecordOnOff_LinkClicked() Handles llRecordOnOff.LinkClicked, picRecordingStatus.Click
        Try
            If isCapturing Then
                StopRecord()
            Else
                StartRecord()
                If isCapturing Then
                    Dim f As New frmFirefoxConfigurationInstructions(RecorderProxy.Address)
                    f.Show(FindForm())
                End If
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llAdvancedRecorder_LinkClicked() Handles llAdvancedRecorder.LinkClicked
        Try
            frmMain.OpenAdvancedRecorder()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

End Class
