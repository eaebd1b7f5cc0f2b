Imports GarvoVia

''' <summary>
''' The ways a URL comes into the download list (the add button, Enter in the URL box, paste,
''' drag and drop, the batch dialog), the format dialog for the URL's site, and the list's
''' autosave.
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

    Private Sub btnAddToDownload_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddToDownload.MyClick
        Try
            Add2Download(FromType.QUERY, "", txtUrl.Text.Trim, False)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub txtUrl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUrl.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Add2Download(FromType.QUERY, "", txtUrl.Text.Trim, False)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnPasteUrl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPasteUrl.Click
        Try
            txtUrl.Text = Clipboard.GetText.Trim
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub txtUrl_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtUrl.TextChanged
        Try
            websiteSource.CheckVideoType(txtUrl.Text.Trim)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub txtUrl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtUrl.DoubleClick
        txtUrl.SelectAll()
    End Sub

    Private Sub lvDownload_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles lvDownload.DragEnter
        If e.Data.GetDataPresent(DataFormats.UnicodeText) OrElse e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Every line of the dropped text that is an absolute URL is added.
    ''' </summary>
    Private Sub lvDownload_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lvDownload.DragDrop
        Try
            Dim text As String = CStr(e.Data.GetData(DataFormats.UnicodeText))
            If text Is Nothing Then text = CStr(e.Data.GetData(DataFormats.Text))
            If text Is Nothing Then Exit Sub
            For Each line As String In text.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim u As Uri = Nothing
                If Uri.TryCreate(line.Trim, UriKind.Absolute, u) Then
                    Add2Download(FromType.QUERY, "", line.Trim, False)
                End If
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The format dialog opens at the tab of the URL's site (YouTube for any other address); it
    ''' keeps the choice in Config, which the next download of that site takes.
    ''' </summary>
    Private Sub btnDownloadFormartSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownloadFormartSelect.Click
        Try
            Dim site As Integer = FormatSiteOf(txtUrl.Text.Trim)
            If site < 0 Then site = VideoFormatWebsites.YouTube
            Using f As New frmDownloadFormat(CType(site, VideoFormatWebsites))
                f.Owner = FindForm()
                f.ShowDialog()
            End Using
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub timerAutoSaveDownloadTask_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerAutoSaveDownloadTask.Tick
        SaveDownloadTask(True)
    End Sub

End Class
