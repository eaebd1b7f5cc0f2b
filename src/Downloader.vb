''' <summary>
''' The download engine behind one row of the download list (ctl_download_item holds one while
''' its file is being fetched).
''' </summary>
''' <remarks>
''' Only the member ctl_download_item calls is declared here; the transfer itself (HTTP, RTMP,
''' HLS, ...) is written with the download engine (issue 4).
''' </remarks>
Public Class Downloader
    ''' <summary>
    ''' Stops the transfer. Signature only until the engine exists: nothing runs yet to stop.
    ''' </summary>
    Public Sub StopDownload()
    End Sub
End Class
