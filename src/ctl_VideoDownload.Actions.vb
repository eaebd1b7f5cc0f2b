Imports System.IO

''' <summary>
''' What the download list does with its rows (the context menu, the keys, double-click, the play
''' and open-folder buttons) and the tab's hover handlers.
''' </summary>
Partial Public Class ctl_VideoDownload
    Inherits UserControl

#Region "Selected rows"

    Private Function SelectedDownloadItems() As List(Of ctl_download_item)
        ' The rows come in the order the ListView reports its selection; each is cast to
        ' ctl_download_item, so every row in the list must be of that type.
        Return lvDownload.SelectedItems.Cast(Of ctl_download_item).ToList
    End Function

    ''' <summary>
    ''' The selected rows whose download has finished and whose file is still on disk.
    ''' </summary>
    Private Function SelectedCompleteItems() As List(Of ctl_download_item)
        ' The file check runs on each call, so a finished row whose file has since been moved or
        ' deleted counts as not finished for play, convert and the other file actions.
        Return SelectedDownloadItems.Where(Function(x) x.Status = DownloadStatus.Complete AndAlso File.Exists(x.FullName)).ToList
    End Function

    Private Shared Function isRunning(ByVal item As ctl_download_item) As Boolean
        ' Waiting rows count as running, so Pause takes them and a double-click on one pauses
        ' rather than starts it.
        Return item.Status = DownloadStatus.Requesting OrElse item.Status = DownloadStatus.Downloading OrElse item.Status = DownloadStatus.Waitting
    End Function

    ''' <summary>
    ''' Takes a row out of the list; its progress bar goes with it. A running download is stopped
    ''' first.
    ''' </summary>
    Private Sub RemoveDownloadItem(ByVal item As ctl_download_item)
        ' The download is stopped before the row leaves the list, and the menu's Delete relies on
        ' this before it removes the files.
        item.StopDownload()
        lvDownload.Items.Remove(item)
        urlsMap.Remove(item.URL)
    End Sub

#End Region

#Region "Context menu"

    Private Sub cmsDownload_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsDownload.Opening
        ' The enabled states are worked out again from the current selection each time the menu
        ' opens; the finished-row check runs once and serves five items.
        Try
            Dim selected As List(Of ctl_download_item) = SelectedDownloadItems()
            Dim complete As Boolean = SelectedCompleteItems.Count > 0
            ' Start is offered when at least one selected row is paused or failed, even if others
            ' are running.
            menuStart.Enabled = selected.Any(Function(x) x.Status = DownloadStatus.Paused OrElse x.Status = DownloadStatus.Error)
            menuPause.Enabled = selected.Any(AddressOf isRunning)
            menuRemove.Enabled = selected.Count > 0
            menuDelete.Enabled = selected.Count > 0
            menuShowlog.Enabled = selected.Count > 0
            menuOpenFolder.Enabled = selected.Count > 0
            ' Rename needs exactly one row, the same rule as F2.
            menuRename.Enabled = selected.Count = 1
            ' Clear looks at every row in the list, not at the selection.
            menuClear.Enabled = lvDownload.Items.Cast(Of ctl_download_item).Any(Function(x) x.Status = DownloadStatus.Complete)
            menuPlay.Enabled = complete
            menuConvert.Enabled = complete
            menuITunes.Enabled = complete
            menuAddToMobile.Enabled = complete
            menuFileInformation.Enabled = complete
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Paused and failed rows wait for a free download slot again; the queue starts them.
    ''' </summary>
    Private Sub menuStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuStart.Click
        Try
            For Each item As ctl_download_item In SelectedDownloadItems()
                If item.Status = DownloadStatus.Paused OrElse item.Status = DownloadStatus.Error Then
                    ' Rows in any other state are left as they are, so a mixed selection is safe
                    ' to start.
                    item.Status = DownloadStatus.Waitting
                End If
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPause.Click
        Try
            Dim items As List(Of ctl_download_item) = SelectedDownloadItems.Where(AddressOf isRunning).ToList
            ' With no running rows there is nothing to stop and no question is asked.
            If items.Count = 0 Then Exit Sub
            If Config.DownloadStopConfirm Then
                If Tools.MsgBox.Show(Lang.commStopConfirm, MsgboxType.Query, True) <> DialogResult.Yes Then Exit Sub
                ' The message box's check box turns the question off: ticking it stores False, so
                ' later pauses stop without asking.
                Config.DownloadStopConfirm = Not Tools.MsgBox.isChecked
            End If
            For Each item As ctl_download_item In items
                item.StopDownload()
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the selected rows out of the list; their files stay on disk.
    ''' </summary>
    Private Sub menuRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuRemove.Click
        RemoveRows(SelectedDownloadItems(), Lang.commRemoveConfirm)
    End Sub

    ''' <summary>
    ''' Takes the rows out of the list, after the confirm setting's question; their files stay.
    ''' </summary>
    Private Sub RemoveRows(ByVal items As List(Of ctl_download_item), ByVal query As String)
        Try
            ' An empty list asks nothing and saves nothing.
            If items.Count = 0 Then Exit Sub
            If Config.DownloadDeleteConfirm Then
                If Tools.MsgBox.Show(query, MsgboxType.Query, True) <> DialogResult.Yes Then Exit Sub
                Config.DownloadDeleteConfirm = Not Tools.MsgBox.isChecked
            End If
            For Each item As ctl_download_item In items
                RemoveDownloadItem(item)
            Next
            ' The task list is saved once after all rows are gone, not once per row.
            SaveDownloadTask(True)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Takes each selected row out of the list and deletes its file, its unfinished part and the
    ''' stream and segment files of its download.
    ''' </summary>
    Private Sub menuDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuDelete.Click
        Try
            For Each item As ctl_download_item In SelectedDownloadItems()
                ' The question is asked per row and names that row's file; No skips only that row.
                ' The setting is read on each pass, so ticking the box stops the questions for the
                ' rest of the loop.
                If Config.DownloadDeleteConfirm Then
                    If Tools.MsgBox.Show(Lang.commDeleteFileFromDisk.Replace("[#FileName#]", Path.GetFileName(item.FullName)), MsgboxType.Query, True) <> DialogResult.Yes Then Continue For
                    Config.DownloadDeleteConfirm = Not Tools.MsgBox.isChecked
                End If
                RemoveDownloadItem(item)
                ' Some of these names may be empty; the loop below skips empty names and files
                ' that do not exist.
                Dim files As New List(Of String) From {item.FullName, item.TempName, item.YouTubeDashVideoFile, item.YouTubeDashAudioFile, item.YouTubeDashVideoTempFile, item.YouTubeDashAudioTempFile}
                For Each segs As Hashtable In {item.SegmentDownloadedCompletedSegs, item.SegmentDownloadedUnCompletedSegs}
                    ' Either segment table may be Nothing; its values are taken as file paths.
                    If segs IsNot Nothing Then files.AddRange(segs.Values.Cast(Of Object).Select(Function(x) CStr(x)))
                Next
                For Each f As String In files
                    ' Each delete has its own Try, so one locked or missing file does not keep the
                    ' rest from being deleted.
                    Try
                        If f <> "" AndAlso File.Exists(f) Then File.Delete(f)
                    Catch ex As Exception
                        Tools.log(ex.ToString, True)
                    End Try
                Next
            Next
            ' Saved once after the loop, even when every row was skipped.
            SaveDownloadTask(True)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Takes every finished row out of the list; the files stay on disk.
    ''' </summary>
    Private Sub menuClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuClear.Click
        ' Uses the same confirm setting as Remove, with its own question text.
        RemoveRows(lvDownload.Items.Cast(Of ctl_download_item).Where(Function(x) x.Status = DownloadStatus.Complete).ToList, Lang.commClearCompleteQuery)
    End Sub

    ''' <summary>
    ''' The context menu and the play button share this handler.
    ''' </summary>
    Private Sub menuPlay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPlay.Click, btnPlay.MyClick
        PlaySelected()
    End Sub

    ''' <summary>
    ''' Plays the first selected finished file in the player window.
    ''' </summary>
    Private Sub PlaySelected()
        Try
            Dim items As List(Of ctl_download_item) = SelectedCompleteItems()
            If items.Count = 0 Then Exit Sub
            ' A new non-modal player window opens on each call.
            Dim f As New frmPlayer
            With f
                .Init(items(0).FullName)
                .Show()
            End With
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuOpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuOpenFolder.Click
        Try
            Dim items As List(Of ctl_download_item) = SelectedDownloadItems()
            If items.Count = 0 Then Exit Sub
            ' Uses the first selected row's folder whatever its status, so it also works for
            ' unfinished downloads.
            Tools.OpenFolder(Path.GetDirectoryName(items(0).FullName))
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The folder of the selected row, or the download folder when no row is selected.
    ''' </summary>
    Private Sub btnOpenFolder_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFolder.MyClick
        Try
            If lvDownload.SelectedItems.Count > 0 Then
                menuOpenFolder_Click(sender, e)
            Else
                Tools.OpenFolder(Config.DownloadPath)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuConvert.Click
        Try
            Dim files As String() = SelectedCompleteItems.Select(Function(x) x.FullName).ToArray
            ' The event carries the paths of every selected finished row and is raised only when
            ' there is at least one.
            If files.Length > 0 Then RaiseEvent Add2Convert(files)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuITunes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuITunes.Click
        Try
            Dim items As List(Of ctl_download_item) = SelectedCompleteItems()
            If items.Count > 0 Then
                ' The wait cursor covers showing the window and adding the files one by one, and
                ' the main window is brought forward again at the end.
                frmMain.Cursor = Cursors.WaitCursor
                With frmiTunes
                    .Owner = frmMain
                    .Show()
                End With

                For Each item As ctl_download_item In items
                    frmiTunes.AddFiles(item.FullName)
                Next

                frmMain.ActiveMe()
                frmMain.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuAddToMobile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuAddToMobile.Click
        ' Opens the website only; the selected rows are not passed on.
        Tools.OpenWebsite(App.urlPhoneManager)
    End Sub

    Private Sub menuShowlog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuShowlog.Click
        Try
            Dim items As List(Of ctl_download_item) = SelectedDownloadItems()
            If items.Count = 0 Then Exit Sub
            ' Shows the log of the first selected row only, as a modal dialog owned by the main
            ' window.
            Dim ShowLogs As New frmAppLog(items(0).DownloadLog.ToString)
            ShowLogs.Owner = frmMain
            ShowLogs.ShowDialog()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub menuFileInformation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileInformation.Click
        Try
            Dim items As List(Of ctl_download_item) = SelectedCompleteItems()
            If items.Count > 0 Then Tools.ShowFileInformation(items(0).FullName)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "List"

    ''' <summary>
    ''' A finished row plays; an unfinished one starts, or pauses while it runs.
    ''' </summary>
    Private Sub lvDownload_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvDownload.DoubleClick
        Try
            If lvDownload.SelectedItems.Count = 0 Then Exit Sub
            ' The first selected row picks the action, but Pause and Start then act on every
            ' selected row that fits, so a double-click can affect other rows too.
            Dim item As ctl_download_item = CType(lvDownload.SelectedItems(0), ctl_download_item)
            If item.Status = DownloadStatus.Complete Then
                PlaySelected()
            ElseIf isRunning(item) Then
                menuPause_Click(sender, e)
            Else
                menuStart_Click(sender, e)
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Delete removes the selected rows, Shift+Delete deletes them from disk too, Enter acts as
    ''' double-click, F2 renames and Ctrl+A selects every row.
    ''' </summary>
    Private Sub lvDownload_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvDownload.KeyDown
        Try
            ' KeyData includes the modifiers, so Shift+Delete does not match the plain Delete
            ' case, and other combinations such as Ctrl+Delete match no case.
            Select Case e.KeyData
                Case Keys.Delete
                    menuRemove_Click(sender, e)
                Case Keys.Shift Or Keys.Delete
                    menuDelete_Click(sender, e)
                Case Keys.Enter
                    lvDownload_DoubleClick(sender, e)
                Case Keys.F2
                    If lvDownload.SelectedItems.Count = 1 Then Start_Rename()
                Case Keys.Control Or Keys.A
                    For Each item As ListViewItem In lvDownload.Items
                        item.Selected = True
                    Next
                Case Else
                    ' Unlisted keys leave Handled false, so the ListView's own key handling still
                    ' runs.
                    Exit Sub
            End Select
            e.Handled = True
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub lvDownload_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvDownload.SelectedIndexChanged
        Try
            ' The play button follows the selection: it is enabled only while a selected row's
            ' finished file exists.
            btnPlay.Enabled = SelectedCompleteItems.Count > 0
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

#End Region

#Region "Hover"

    Private Sub btnPasteUrl_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles btnPasteUrl.MouseEnter
        ' The paste button swaps between two images instead of changing its back colour.
        btnPasteUrl.Image = My.Resources.paste
    End Sub

    Private Sub btnPasteUrl_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnPasteUrl.MouseLeave
        btnPasteUrl.Image = My.Resources.paste1
    End Sub

    ''' <summary>
    ''' The picture buttons with a single image light up under the mouse, in the colour of the
    ''' format dialog's rows, and darken while pressed.
    ''' </summary>
    Private Sub PictureButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles btnCollapseExpandSearch.MouseEnter, btnDownloadFormartSelect.MouseEnter, btnSearch.MouseEnter, btnSearch.MouseUp
        ' Handling btnSearch's MouseUp here puts back the hover colour after the darker pressed
        ' colour.
        CType(sender, Control).BackColor = Func.colorDownloadVideoFormat_MouseEnter
    End Sub

    Private Sub btnSearch_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles btnSearch.MouseDown
        ' 10% darker than the hover colour while the button is held down.
        btnSearch.BackColor = ControlPaint.Dark(Func.colorDownloadVideoFormat_MouseEnter, 0.1)
    End Sub

    Private Sub PictureButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownloadFormartSelect.MouseLeave, btnSearch.MouseLeave
        ' Color.Empty makes the control use its parent's background again.
        CType(sender, Control).BackColor = Color.Empty
    End Sub

    Private Sub btnCollapseExpandSearch_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnCollapseExpandSearch.MouseLeave
        ' The collapse button goes back to a fixed light grey rather than to its parent's colour.
        btnCollapseExpandSearch.BackColor = Color.FromArgb(237, 237, 237)
    End Sub

#End Region

End Class
