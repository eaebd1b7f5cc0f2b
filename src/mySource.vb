''' <summary>
''' Shows, at the end of the URL box, which video site a URL belongs to: the site's logo where
''' there is one, and the name GarvoVia gives it (Func.AV.AllSupportedWebsites).
''' </summary>
Public Class mySource
    Inherits UserControl

    Private ReadOnly picLogo As New PictureBox
    Private ReadOnly lblSite As New Label
    Private ReadOnly toolTip As New ToolTip

    ''' <summary>
    ''' The names CheckVideoType's answer indexes, taken from GarvoVia by Init.
    ''' </summary>
    Private _websites As String() = Nothing
    Private _url As String = ""
    Private _siteIndex As Integer = -1

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()

        With picLogo
            .Dock = DockStyle.Right
            .Width = 48
            .SizeMode = PictureBoxSizeMode.Zoom
            .BackColor = Color.Transparent
            .Visible = False
        End With

        With lblSite
            .Dock = DockStyle.Fill
            .TextAlign = ContentAlignment.MiddleRight
            .BackColor = Color.Transparent
            .Text = ""
        End With

        Me.Controls.Add(lblSite)
        Me.Controls.Add(picLogo)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Reads the list of supported sites again (GarvoVia raises onDidUpdateVideListFromServer
    ''' when it changes) and clears what is shown until the next CheckVideoType.
    ''' </summary>
    Public Sub Init()
        Try
            If Func.AV IsNot Nothing Then
                _websites = Func.AV.AllSupportedWebsites
            Else
                _websites = Nothing
            End If
            _url = ""
            _siteIndex = -1
            ShowSite()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the site of url: its logo and name. An empty url shows nothing.
    ''' </summary>
    Public Sub CheckVideoType(ByVal url As String)
        Try
            _url = If(url, "").Trim
            _siteIndex = -1
            ' Before frmMain has made Func.AV nothing is shown.
            If _url <> "" AndAlso Func.AV IsNot Nothing Then
                If _websites Is Nothing Then
                    _websites = Func.AV.AllSupportedWebsites
                End If
                _siteIndex = Func.AV.CheckVideoType(_url)
            End If
            ShowSite()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public Sub ChangeLanguageText()
        Try
            ShowSite()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 of the site list is a page of no known site; it is shown with the "not supported"
    ''' hint as tooltip.
    ''' </summary>
    Private Sub ShowSite()
        Dim name As String = ""
        If _siteIndex >= 0 AndAlso _websites IsNot Nothing AndAlso _siteIndex < _websites.Length Then
            name = _websites(_siteIndex)
        End If

        Dim logo As Image = GetLogo(name)
        picLogo.Image = logo
        picLogo.Visible = (logo IsNot Nothing)
        lblSite.Text = name

        Dim tip As String = name
        If _siteIndex = 0 Then
            tip = Lang.downloadURLNotSupport
        End If
        toolTip.SetToolTip(lblSite, tip)
        toolTip.SetToolTip(picLogo, tip)
    End Sub

    Private Shared Function GetLogo(ByVal name As String) As Image
        Dim n As String = name.ToLower
        If n.Contains("youtube") Then Return My.Resources.youtube_logo
        If n.Contains("dailymotion") Then Return My.Resources.dailymotion_logo
        If n.Contains("vimeo") Then Return My.Resources.vimeo_logo
        If n.Contains("youku") Then Return My.Resources.youku_logo
        If n.Contains("vevo") Then Return My.Resources.vevo_logo
        Return Nothing
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            toolTip.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
