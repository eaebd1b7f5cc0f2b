''' <summary>
''' The browser window of the advanced recorder: the stream recorder catches what it plays. The
''' address box goes to its page on Enter or Go. Where the runtime has no browser engine (Mono
''' here), the window still opens and says so, naming the recorder's proxy for another browser.
''' </summary>
Public Class frmWebbrowser

    Public Sub New()
        InitializeComponent()
        Text = Lang.downloadAdvancedRecorder
        Icon = My.Resources.logo
        lblNotice.Text = String.Format("This window cannot show web pages here (no browser engine). Open the page in a browser set to the HTTP proxy {0}; the recorder catches its videos.", RecorderProxy.Address)
        lblNotice.Visible = (Type.GetType("Mono.Runtime") IsNot Nothing)
    End Sub

    Public Sub ActiveMe()
        Show()
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub btnGo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGo.Click
        Try
            If txtAddress.Text.Trim <> "" Then wb.Navigate(txtAddress.Text.Trim)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub wb_Navigated(ByVal sender As Object, ByVal e As WebBrowserNavigatedEventArgs) Handles wb.Navigated
        Try
            If e.Url IsNot Nothing Then txtAddress.Text = e.Url.ToString
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing ends the window, so the next OpenAdvancedRecorder starts the recorder and a new one.
    ''' </summary>
    Private Sub frmWebbrowser_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If frmMain.frmBrowser Is Me Then frmMain.frmBrowser = Nothing
    End Sub
End Class
