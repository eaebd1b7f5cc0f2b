Imports System.Net
Imports System.Threading
Imports System.Xml

''' <summary>
''' One line with the maker's latest news: a link whose text and address come from the news file
''' at App.WebLatestNews. The file is fetched off the UI thread; while it is not to be had (no
''' network) the line stays empty.
''' </summary>
''' <remarks>
''' The first news item is read either as an RSS item (title and link elements) or as an item
''' element with title and url attributes, the form of the program's own XML lists.
''' </remarks>
Public Class ctl_get_latest_news
    Inherits UserControl

    Private WithEvents llNews As New LinkLabel
    Private ReadOnly toolTip As New ToolTip

    Private _newsTitle As String = ""
    Private _newsUrl As String = ""
    ''' <summary>
    ''' Set when the news arrived before this control had a window to show it in.
    ''' </summary>
    Private _pending As Boolean = False

    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        ' The line sits at the right end of the control. It is docked right and sized to its text
        ' rather than right-aligned, because Mono draws no text in a LinkLabel aligned right.
        With llNews
            .Dock = DockStyle.Right
            .AutoSize = False
            .AutoEllipsis = True
            .TextAlign = ContentAlignment.MiddleLeft
            .LinkBehavior = LinkBehavior.HoverUnderline
            .LinkColor = Color.FromArgb(45, 134, 162)
            .ActiveLinkColor = Color.FromArgb(45, 134, 162)
            .BackColor = Color.Transparent
            .Text = ""
            .Width = 0
        End With
        Me.Controls.Add(llNews)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Starts fetching the news on a background thread.
    ''' </summary>
    Public Sub Init()
        Try
            Dim th As New Thread(AddressOf LoadNews)
            th.IsBackground = True
            th.Start()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub LoadNews()
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(App.WebLatestNews), HttpWebRequest)
            request.Timeout = 15000
            request.ReadWriteTimeout = 15000

            Dim doc As New XmlDocument
            ' Entity and DTD references in the news file are not resolved.
            doc.XmlResolver = Nothing
            Using response As WebResponse = request.GetResponse()
                Using stream As IO.Stream = response.GetResponseStream()
                    doc.Load(stream)
                End Using
            End Using

            Dim item As XmlNode = doc.SelectSingleNode("//item")
            If item Is Nothing Then Exit Sub

            Dim title As String = ReadValue(item, "title", "title")
            Dim url As String = ReadValue(item, "link", "url")
            If url = "" Then url = ReadValue(item, "url", "link")
            If title = "" OrElse url = "" Then Exit Sub

            ' Only web addresses are opened from the news line.
            Dim u As Uri = Nothing
            If Not Uri.TryCreate(url, UriKind.Absolute, u) OrElse (u.Scheme <> Uri.UriSchemeHttp AndAlso u.Scheme <> Uri.UriSchemeHttps) Then Exit Sub

            SyncLock Me
                _newsTitle = title
                _newsUrl = u.AbsoluteUri
            End SyncLock
            ShowNewsFromAnyThread()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The text of child element elementName, or else of attribute attributeName, trimmed.
    ''' </summary>
    Private Shared Function ReadValue(ByVal item As XmlNode, ByVal elementName As String, ByVal attributeName As String) As String
        Dim child As XmlNode = item(elementName)
        If child IsNot Nothing AndAlso child.InnerText.Trim <> "" Then Return child.InnerText.Trim
        If item.Attributes IsNot Nothing AndAlso item.Attributes(attributeName) IsNot Nothing Then
            Return item.Attributes(attributeName).Value.Trim
        End If
        Return ""
    End Function

    Private Sub ShowNewsFromAnyThread()
        If Me.IsDisposed Then Exit Sub
        If Me.IsHandleCreated Then
            Me.BeginInvoke(New MethodInvoker(AddressOf ShowNews))
        Else
            _pending = True
        End If
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        If _pending Then
            _pending = False
            Me.BeginInvoke(New MethodInvoker(AddressOf ShowNews))
        End If
    End Sub

    Private Sub ShowNews()
        Try
            SyncLock Me
                llNews.Text = _newsTitle
                toolTip.SetToolTip(llNews, _newsUrl)
            End SyncLock
            FitNewsWidth()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The link is as wide as its text, and no wider than the control (the text then ends in an
    ''' ellipsis).
    ''' </summary>
    Private Sub FitNewsWidth()
        Dim textWidth As Integer = TextRenderer.MeasureText(llNews.Text, llNews.Font).Width + llNews.Padding.Horizontal + 2
        llNews.Width = Math.Max(0, Math.Min(Me.ClientSize.Width, textWidth))
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If llNews IsNot Nothing Then FitNewsWidth()
    End Sub

    Private Sub llNews_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles llNews.LinkClicked
        Try
            If _newsUrl <> "" Then
                Tools.OpenWebsite(_newsUrl)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            toolTip.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
