''' <summary>
''' The browser window of the advanced recorder: the stream recorder catches what it plays.
''' </summary>
Public Class frmWebbrowser
    Inherits Form

    Public WithEvents wb As New WebBrowser

    Public Sub New()
        Text = App.Name
        Icon = My.Resources.logo
        Size = New Size(1000, 700)
        wb.Dock = DockStyle.Fill
        Controls.Add(wb)
    End Sub

    Public Sub ActiveMe()
        Show()
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        Activate()
    End Sub
End Class
