''' <summary>
''' A dialog collects URLs typed or pasted one per line, and the caller reads Urls after the dialog
''' closes. Each read of Urls re-parses the whole text box and drops blank lines, lines that
''' System.Uri rejects, and repeated lines. Every text change re-reads Urls to enable the download
''' button only when at least one URL survives. The two buttons only set DialogResult, which ends a
''' modal dialog.
''' </summary>
Public Class frmAddBatchUrls
#Region "Public vars"
    Public ReadOnly Property Urls() As String()
        Get
            ' Stays Nothing rather than an empty array when no line is accepted, so callers must
            ' check for Nothing.
            Dim ret As String() = Nothing
            Dim count As Integer = 0
            Dim s As String
            For Each s In rtbUrls.Lines
                s = s.Trim

                If Not s = "" Then
                    Try
                        Dim ok As Boolean = True
                        ' Throws on text that is not an absolute URI, and the Catch then skips the
                        ' line.
                        Dim uri As New Uri(s)

                        If Not ret Is Nothing Then
                            ' Check if exist in table
                            For Each existingurl As String In ret
                                If existingurl = s Then ok = False
                            Next
                        End If

                        If ok Then
                            ' Grows the array by one per accepted URL; for example, the third
                            ' accepted URL goes into ret(2) and count becomes 3.
                            ReDim Preserve ret(count)
                            ret(count) = s
                            count = count + 1
                        End If
                    Catch ex As Exception
                        ' Wrong url
                    End Try
                End If
            Next

            Return ret
        End Get
    End Property
#End Region


#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        rtbUrls.Clear()
        Me.Text = Lang.menuAddBatchUrls
        Me.Icon = My.Resources.logo
        Me.Commform1.Title = Me.Text
        btnCancel.Title = Lang.btnCancel
        btnDownload.Title = Lang.btnAddToDownload
        btnDownload.Enabled = False
        Lang.Align2Right(Me.CommMain1, Me.btnCancel, Me.btnDownload, Nothing, Nothing, Nothing)
    End Sub
#End Region


#Region "Form Events"
    Private Sub btnCancel_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnDownload_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.MyClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmAddBatchUrls_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        rtbUrls.Focus()
    End Sub

    Private Sub rtbUrls_TextChanged(sender As Object, e As System.EventArgs) Handles rtbUrls.TextChanged
        ' Reading Urls twice parses the whole text twice on every change.
        btnDownload.Enabled = Not Me.Urls Is Nothing AndAlso Me.Urls.Length > 0
    End Sub

    Public Sub CopyUrlFromClipboard()
        Try
            Dim url As String = My.Computer.Clipboard.GetText.Trim
            If Not url = "" Then
                ' The trailing line break makes the next paste start on its own line.
                rtbUrls.AppendText(url + vbCrLf)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPaste_Click(sender As Object, e As System.EventArgs) Handles btnPaste.Click
        CopyUrlFromClipboard()
    End Sub
#End Region

End Class
