Imports GarvoVia

''' <summary>
''' Raised by the download and record tabs with the files to hand to the convert tab.
''' </summary>
Public Delegate Sub Add2ConvertEventHandler(ByVal fullName As String())

''' <summary>
''' The members of the download tab that frmMain and the other parts call and that none of them
''' defines: the stream recorder switch, the mouse wheel, and the entry points of the download
''' engine and of the search.
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

    ''' <summary>
    ''' Shape of the UI actions a worker thread hands to Do_Something through Invoke.
    ''' </summary>
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)

#Region "Stream recorder"

    ''' <summary>
    ''' Whether the running recorder decrypts HTTPS. frmMain restarts the recorder when
    ''' Config.RecordDecryptHTTPS no longer matches it.
    ''' </summary>
    Public Property isFiddlerMonitorHTTPS As Boolean = False

    ''' <summary>
    ''' Turns the stream recorder on. The recorder itself comes with a later issue; until then only
    ''' the state is kept.
    ''' </summary>
    Public Sub StartRecord()
        Try
            isFiddlerMonitorHTTPS = Config.RecordDecryptHTTPS
            isCapturing = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the stream recorder off. A second call finds it off and changes nothing.
    ''' </summary>
    Public Sub StopRecord()
        Try
            If Not isCapturing Then Exit Sub
            isCapturing = False
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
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

#End Region

#Region "Mouse wheel"

    ''' <summary>
    ''' Scrolls the download list or the search results when p (a screen position) is over them.
    ''' </summary>
    Public Sub Mouse_Wheel(ByVal p As Point, ByVal delta As Integer)
        Try
            With Panel_ShowSearchResult
                If .Visible AndAlso .VerticalScroll.Visible AndAlso .Parent IsNot Nothing Then
                    If .Parent.RectangleToScreen(.Bounds).Contains(p) Then
                        ' One wheel notch of 120 moves the results 24 pixels. A positive delta
                        ' scrolls up.
                        .AutoScrollPosition = New Point(0, CInt(.VerticalScroll.Value - (delta / 5)))
                        Exit Sub
                    End If
                End If
            End With

            With lvDownload
                If .Visible AndAlso .Items.Count > 0 AndAlso .Parent IsNot Nothing Then
                    If .Parent.RectangleToScreen(.Bounds).Contains(p) Then
                        Dim top As ListViewItem = .TopItem
                        If top Is Nothing Then Exit Sub
                        ' One notch moves as many rows as the system's wheel setting (3 by
                        ' default).
                        Dim lines As Integer = SystemInformation.MouseWheelScrollLines
                        If lines <= 0 Then lines = 3
                        Dim index As Integer = top.Index - CInt(delta / 120 * lines)
                        index = Math.Max(0, Math.Min(.Items.Count - 1, index))
                        .TopItem = .Items(index)
                    End If
                End If
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Puts the search box back in its idle state: no search running, no loading sign.
    ''' </summary>
    Private Sub ChangeToExitSearchStatus()
        Try
            isSearching = False
            picLoading.Visible = False
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs, on the UI thread, an action a worker thread asks for through Invoke(DoSomething,
    ''' ...). "add_search_videos_into_panel" (Args: a SearchInfo) fills the search results.
    ''' Signature only: the search is written with the download engine (issue 4).
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
    End Sub

#End Region

#Region "Download engine"

    ''' <summary>
    ''' Adds url to the download list (addFrom: typed or pasted, or the preview window;
    ''' isRecorded: caught by the stream recorder) and starts it when a download slot is free. Signature only:
    ''' written with the download engine (issue 4).
    ''' </summary>
    Public Sub Add2Download(ByVal addFrom As FromType, ByVal title As String, ByVal url As String, ByVal isRecorded As Boolean)
    End Sub

    ''' <summary>
    ''' Follows a row's status (the download queue: start the next waiting row, keep
    ''' Download_Task_Count and isDownloading). Signature only: written with the download engine
    ''' (issue 4).
    ''' </summary>
    Private Sub onItemDownloadStatusChanged(ByVal sender As ctl_download_item, ByVal status As DownloadStatus)
    End Sub

#End Region

End Class
