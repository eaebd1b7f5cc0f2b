' Saves the download list to an XML cache file and rebuilds it from that file, and also handles
' batch URL adding and in-place renaming of list rows. LoadDownloadTask reads each item node and
' creates a ctl_download_item from it. It measures the bytes already on disk to restore progress,
' embeds a progress bar in the row, and records the URL in urlsMap. SaveDownloadTask writes the
' same attribute and element names back as text, so the two methods must stay in step. Renaming
' runs through Start_Rename and End_Rename, which share the hitinfo field. The editbox event
' handlers decide when a rename is committed.
Imports System.Xml
Imports System.Web
Imports System.IO

Imports ApowersoftProgressBar
Imports GarvoVia


Partial Public Class ctl_VideoDownload
    Inherits UserControl

#Region "rename file support"

    ''' <summary>
    ''' urlsMap is reset first, so afterwards it holds only the URLs restored here. Any exception
    ''' ends the whole load and is logged. Rows added before the failing node stay in the list;
    ''' later nodes are dropped.
    ''' </summary>
    Private Sub LoadDownloadTask()
        urlsMap = New Hashtable()
        Try
            If File.Exists(fileCacheDownload) Then
                Dim doc As New XmlDocument
                ' With XmlResolver set to Nothing, the document does not resolve external entities
                ' or DTDs while loading.
                doc.XmlResolver = Nothing
                doc.Load(fileCacheDownload)
                Dim nodes As XmlNodeList = doc.SelectNodes("/Apowersoft/item")

                For Each item As XmlNode In nodes

                    Dim title As String = ""
                    ' The file and url elements and the size, status, renamed, left_time and
                    ' elapsed_time attributes are read without a null check. A node missing any of
                    ' them throws and ends the load. Strings are converted implicitly to the enum
                    ' and Boolean types.
                    Dim fullname As String = item("file").InnerText.Trim()
                    Dim url As String = item("url").InnerText.Trim()
                    Dim fsize As String = item.Attributes("size").Value.Trim()
                    Dim fstate As DownloadStatus = item.Attributes("status").Value.Trim()
                    Dim frename As Boolean = item.Attributes("renamed").Value.Trim()
                    Dim leftTime As String = item.Attributes("left_time").Value.Trim()
                    Dim elapsedTime As String = item.Attributes("elapsed_time").Value.Trim()
                    Dim icur As Boolean = False 'first version hasn't recorded attribute in item node
                    If item.Attributes("recorded") IsNot Nothing Then
                        icur = item.Attributes("recorded").Value.Trim()
                    End If
                    Dim brange As Boolean = False 'first version hasn't range attribute in item node
                    If item.Attributes("range") IsNot Nothing Then
                        brange = item.Attributes("range").Value
                    End If

                    Dim ytf As YouTubeVideoFormat = Nothing
                    Dim ytResolution As String = "1080P"
                    Dim dyf As DailymotionVideoFormat = 1 '360 defaultly
                    Dim vmf As VimeoVideoFormat = Nothing
                    Dim ykf As YoukuVideoFromat = Nothing
                    Dim vevof As VevoVideoFromat = Nothing
                    ' Each format attribute is optional and replaces its default only when
                    ' present. The string is converted implicitly to the enum, so a non-numeric
                    ' value throws and ends the load.
                    If item.Attributes("dyFormat") IsNot Nothing Then
                        dyf = item.Attributes("dyFormat").Value.Trim()
                    End If

                    If item.Attributes("vmFormat") IsNot Nothing Then
                        vmf = item.Attributes("vmFormat").Value.Trim()
                    End If

                    If item.Attributes("ytFormat") IsNot Nothing Then
                        ytf = item.Attributes("ytFormat").Value.Trim()
                    End If

                    If item.Attributes("ykFormat") IsNot Nothing Then
                        ykf = item.Attributes("ykFormat").Value.Trim()
                    End If


                    If item.Attributes("vevoFormat") IsNot Nothing Then
                        vevof = item.Attributes("vevoFormat").Value.Trim()
                    End If

                    If item.Attributes("ytResolution") IsNot Nothing Then
                        ytResolution = item.Attributes("ytResolution").Value.Trim()
                    End If

                    If item("title") IsNot Nothing Then
                        title = item("title").InnerText.Trim()
                    End If

                    ' Only entries with a non-empty url and a numeric size become rows. The file
                    ' name without its extension wins over the stored title; for example, file
                    ' C:\v\clip.mp4 with title "Other" gives "clip". A time-based name is
                    ' generated only when both are empty.
                    If url <> "" And IsNumeric(fsize) Then
                        If fullname <> "" Then
                            title = System.IO.Path.GetFileNameWithoutExtension(fullname)
                        ElseIf title = "" Then
                            title = Tools.GetAutoNameFromTime(False)
                        End If

                        Dim item_video As New ctl_download_item(url, title, icur) 'add item_video here
                        item_video.FullName = fullname

                        'Format
                        item_video.YouTubeVideoFormat = ytf
                        item_video.YouTubeVideoResolution = ytResolution
                        item_video.DailymotionVideoFormat = dyf
                        item_video.VimeoVideoFormat = vmf
                        item_video.YoukuVideoFormat = ykf
                        item_video.VevoVideoFormat = vevof

                        ' Resume data is read only for incomplete downloads. If both youku and
                        ' videoSeg children exist, videoSeg wins because it is checked second.
                        If fstate <> DownloadStatus.Complete Then
                            Dim downloadNode As XmlNode = Nothing

                            If Not item("youku") Is Nothing Then
                                downloadNode = item("youku")
                            End If
                            If Not item("videoSeg") Is Nothing Then
                                downloadNode = item("videoSeg")
                            End If

                            If Not downloadNode Is Nothing Then

                                ' A size that fails the CUInt conversion is ignored, leaving
                                ' SegmentVideoSize at its default.
                                If Not downloadNode.Attributes("size") Is Nothing Then
                                    Try
                                        item_video.SegmentVideoSize = CUInt(downloadNode.Attributes("size").Value.ToString())
                                    Catch ex As Exception

                                    End Try
                                End If

                                ' Segments whose file no longer exists are left out, so the byte
                                ' total below counts only surviving files. A repeated id makes
                                ' Hashtable.Add throw and ends the load.
                                If Not downloadNode("segCompleted") Is Nothing Then
                                    Dim segCompleted As XmlNodeList = downloadNode.SelectNodes("segCompleted")
                                    item_video.SegmentDownloadedCompletedSegs = New Hashtable()
                                    For Each seg As XmlNode In segCompleted
                                        Dim segFile As String = Tools.XMLDecode(seg.Attributes("file").Value)
                                        Dim segId As Integer = Integer.Parse(seg.Attributes("id").Value)
                                        If File.Exists(segFile) Then
                                            item_video.SegmentDownloadedCompletedSegs.Add(segId, segFile)
                                        End If
                                    Next
                                End If
                                If Not downloadNode("segUnCompleted") Is Nothing Then
                                    Dim segUnCompleted As XmlNodeList = downloadNode.SelectNodes("segUnCompleted")
                                    item_video.SegmentDownloadedUnCompletedSegs = New Hashtable()
                                    For Each seg As XmlNode In segUnCompleted
                                        Dim segFile As String = Tools.XMLDecode(seg.Attributes("file").Value)
                                        Dim segId As Integer = Integer.Parse(seg.Attributes("id").Value)
                                        If File.Exists(segFile) Then
                                            item_video.SegmentDownloadedUnCompletedSegs.Add(segId, segFile)
                                        End If
                                    Next
                                End If
                            End If

                            ' A youtube child alone marks the item as DASH. Its audio and video
                            ' paths are each restored only if present.
                            If Not item("youtube") Is Nothing Then
                                Dim ytNode As XmlNode = item("youtube")
                                item_video.YouTubeIsDashFormat = True
                                If Not ytNode("audio") Is Nothing Then
                                    item_video.YouTubeDashAudioFile = ytNode("audio").InnerText.Trim()
                                End If
                                If Not ytNode("video") Is Nothing Then
                                    item_video.YouTubeDashVideoFile = ytNode("video").InnerText.Trim()
                                End If
                            End If

                        End If

                        item_video.Renamed = frename

                        ' dBytes is the number of bytes already on disk. It becomes both the
                        ' progress value and the starting download count. The branches are tried
                        ' in order: completed file, segment tables, DASH parts, then a single temp
                        ' file.
                        Dim dBytes As Long = 0
                        If item_video.FullName <> "" Then 'has full file name
                            ' A completed entry whose file was deleted skips to nextItem. It is
                            ' then neither listed nor added to urlsMap.
                            If fstate = DownloadStatus.Complete Then 'has complete downloaded file
                                If File.Exists(item_video.FullName) Then
                                    Dim info_file As New FileInfo(item_video.FullName)
                                    dBytes = info_file.Length
                                Else
                                    GoTo nextItem
                                End If

                            ElseIf item_video.SegmentDownloadedCompletedSegs IsNot Nothing OrElse item_video.SegmentDownloadedUnCompletedSegs IsNot Nothing Then 'has segments
                                ' The lengths of all segment files from both tables are summed,
                                ' for example 400 + 600 gives dBytes 1000. Range True marks the
                                ' item as resumable from partial data.
                                Dim segs As New ArrayList
                                If item_video.SegmentDownloadedCompletedSegs IsNot Nothing Then
                                    For Each segCompleted As DictionaryEntry In item_video.SegmentDownloadedCompletedSegs
                                        segs.Add(segCompleted.Value)
                                    Next
                                End If

                                If item_video.SegmentDownloadedUnCompletedSegs IsNot Nothing Then
                                    For Each segCompleted As DictionaryEntry In item_video.SegmentDownloadedUnCompletedSegs
                                        segs.Add(segCompleted.Value)
                                    Next
                                End If

                                For Each seg As String In segs
                                    Dim info_file As New FileInfo(seg)
                                    dBytes += info_file.Length
                                Next
                                item_video.Range = True

                                'youtube dash format
                            ElseIf item_video.YouTubeIsDashFormat Then
                                ' Temp parts are counted too, and missing files are skipped. An
                                ' item with no parts on disk still gets dBytes 0 and Range True.
                                Dim files() As String = {item_video.YouTubeDashAudioFile, item_video.YouTubeDashVideoFile, item_video.YouTubeDashAudioTempFile, item_video.YouTubeDashVideoTempFile}
                                For Each f In files
                                    If File.Exists(f) Then
                                        Dim info_file As New FileInfo(f)
                                        dBytes += info_file.Length
                                    End If
                                Next
                                item_video.Range = True

                            Else
                                ' A leftover FullName + ".temp" file is moved to TempName before
                                ' the checks below. If the move fails, the error is ignored and
                                ' whatever files exist are used.
                                Dim deCodeFileName As String = item_video.FullName + ".temp"
                                If File.Exists(deCodeFileName) Then
                                    Try
                                        File.Move(deCodeFileName, item_video.TempName)
                                    Catch ex As Exception

                                    End Try
                                End If

                                ' A temp file means a resumable partial download. Otherwise, if
                                ' the final file exists and its length equals the stored size, the
                                ' item is promoted to Complete. For example, size 5000 and a
                                ' 5000-byte file give Complete.
                                If File.Exists(item_video.TempName) Then
                                    item_video.Range = True
                                    Dim info_file As New FileInfo(item_video.TempName)
                                    dBytes = info_file.Length
                                ElseIf File.Exists(item_video.FullName) Then
                                    item_video.Range = False
                                    Dim info_file As New FileInfo(item_video.FullName)
                                    dBytes = info_file.Length
                                    If dBytes = fsize Then
                                        fstate = DownloadStatus.Complete
                                    End If
                                End If
                            End If
                        Else 'don't have full file name
                            ' Without a file name nothing can be measured, so dBytes stays 0.
                            item_video.Range = False
                        End If

                        item_video.InitDownloadByte = dBytes
                        item_video.DownloadBytes = dBytes

                        ' BeginUpdate and EndUpdate batch the new row and its embedded bar into
                        ' one repaint. The bar is docked in column 3 of the row just added, which
                        ' is the last one. Its reference is kept on the item so later progress can
                        ' update it.
                        With lvDownload
                            .BeginUpdate()
                            .Items.AddRange(New ListViewItem() {item_video})

                            Dim bar As New SmartProgressBar
                            With bar
                                .ProgressBarBoderStyle = TProgressBarBorderStyle.pbbsNone
                                .ProgressBarBlockSpace = 0

                                .ProgressBarFillColor = Color.SandyBrown

                                .Font = New Font(Me.Font.FontFamily, 7)


                                .Height = 12

                                ' The bar spans the stored size and starts at the measured byte
                                ' count.
                                .Maximum = fsize
                                .Value = dBytes
                            End With
                            .AddEmbeddedControl(bar, 3, .Items.Count - 1, DockStyle.Top)
                            .EndUpdate()
                            item_video.ProgressBar = bar
                        End With

                        ' For Paused items, TotalBytes takes the stored size only if it is not
                        ' smaller than the bytes on disk; otherwise it is not set here. Every
                        ' other state uses the on-disk count, so a complete 5000-byte file gives
                        ' TotalBytes 5000.
                        If fstate = DownloadStatus.Paused Then
                            If fsize >= dBytes Then
                                item_video.TotalBytes = fsize
                            End If
                        Else
                            item_video.TotalBytes = dBytes
                        End If

                        item_video.Status = fstate
                        item_video.LeftTime = leftTime
                        item_video.ElapsedTime = elapsedTime

                        ' The handler is attached after Status is assigned above, so that
                        ' assignment never reaches onItemDownloadStatusChanged.
                        AddHandler item_video.onStatusChanged, AddressOf onItemDownloadStatusChanged

                        ' urlsMap is keyed by URL. A repeated URL in the cache makes Add throw and
                        ' ends the load at that item.
                        urlsMap.Add(url, url)

                    End If
nextItem:
                Next

            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole cache file with the current list. When isAutoSave is False, active or
    ''' requesting downloads are stopped and ChangeFileName is applied first. An autosave leaves
    ''' running downloads alone. Every exception is swallowed; if it happens before WriteAllText,
    ''' the previous file is kept.
    ''' </summary>
    Public Sub SaveDownloadTask(ByVal isAutoSave As Boolean)
        Try
            Dim tempSb As New System.Text.StringBuilder
            ' The XML is built as text. The file, url and title values go inside CDATA sections.
            ' Segment paths go through Tools.XMLEncode, which LoadDownloadTask reverses with
            ' Tools.XMLDecode.
            tempSb.Append("<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes"" ?>" & vbCrLf)
            tempSb.Append("<Apowersoft>" & vbCrLf)

            With lvDownload
                If .Items.Count > 0 Then
                    For Each x As ctl_download_item In .Items
                        With x

                            If Not isAutoSave Then

                                'pause button and quit software at once. Setting UI by cross threads
                                If (.Status = DownloadStatus.Downloading) Or (.Status = DownloadStatus.Requesting) Then 'avoiding lose lefttime couont and speed.
                                    .StopDownload(True)
                                End If
                                .ChangeFileName()
                            End If

                            ' Every status other than Complete is written as the fixed value 3, so
                            ' a download that was running is not restored as running.
                            Dim fstate As Integer = 3
                            If .Status = DownloadStatus.Complete Then
                                fstate = DownloadStatus.Complete
                            End If

                            ' Only HTTP-type items and completed items are written. Other items do
                            ' not survive a save and reload.
                            If x.DownloadFromType = DownloadType.HTTP OrElse .Status = DownloadStatus.Complete Then
                                ' These attribute names must match the ones LoadDownloadTask
                                ' reads. Format enums are written as integers so the implicit
                                ' conversion on load restores them. TotalBytes is stored as size,
                                ' which becomes the progress maximum on reload.
                                tempSb.Append(String.Format("<item status=""{0}"" size=""{1}"" renamed=""{2}"" left_time=""{3}"" elapsed_time=""{4}"" recorded=""{5}"" ytFormat=""{6}"" ytResolution=""{7}"" dyFormat=""{8}"" vmFormat=""{9}"" ykFormat=""{10}"" vevoFormat=""{11}"">", fstate, .TotalBytes, .Renamed, .LeftTime, .ElapsedTime, .isRecordedVideo, CInt(.YouTubeVideoFormat).ToString, .YouTubeVideoResolution, CInt(.DailymotionVideoFormat), CInt(.VimeoVideoFormat), CInt(.YoukuVideoFormat), CInt(.VevoVideoFormat)))
                                tempSb.Append(String.Format("<file><![CDATA[{0}]]></file>", .FullName))
                                tempSb.Append(String.Format("<url><![CDATA[{0}]]></url>", .URL))
                                tempSb.Append(String.Format("<title><![CDATA[{0}]]></title>", .Title))

                                If .Status <> DownloadStatus.Complete Then
                                    ' Segment data is always written as videoSeg; the loader also
                                    ' accepts the youku name. Errors while listing segments are
                                    ' swallowed so the closing tag is still appended.
                                    If .SegmentVideoUrl IsNot Nothing OrElse .SegmentDownloadedCompletedSegs IsNot Nothing OrElse .SegmentDownloadedUnCompletedSegs IsNot Nothing Then 'have youku data
                                        tempSb.Append(String.Format("<videoSeg size=""{0}"">", .SegmentVideoSize))
                                        Try
                                            If Not .SegmentDownloadedCompletedSegs Is Nothing Then
                                                For Each completedSeg As DictionaryEntry In .SegmentDownloadedCompletedSegs
                                                    tempSb.Append(String.Format("<segCompleted id=""{0}"" file=""{1}""/>", completedSeg.Key, Tools.XMLEncode(completedSeg.Value)))
                                                Next
                                            End If
                                            If Not .SegmentDownloadedUnCompletedSegs Is Nothing Then
                                                For Each uncompletedSeg As DictionaryEntry In .SegmentDownloadedUnCompletedSegs
                                                    tempSb.Append(String.Format("<segUnCompleted id=""{0}"" file=""{1}""/>", uncompletedSeg.Key, Tools.XMLEncode(uncompletedSeg.Value)))
                                                Next
                                            End If
                                        Catch ex As Exception

                                        End Try
                                        tempSb.Append("</videoSeg>")
                                    End If

                                    If .YouTubeIsDashFormat Then
                                        tempSb.Append("<youtube>")
                                        tempSb.Append(String.Format("<audio><![CDATA[{0}]]></audio>", .YouTubeDashAudioFile))
                                        tempSb.Append(String.Format("<video><![CDATA[{0}]]></video>", .YouTubeDashVideoFile))
                                        tempSb.Append("</youtube>")
                                    End If

                                End If
                                tempSb.Append("</item>")
                            End If

                        End With
                    Next
                End If
            End With

            tempSb.Append("</Apowersoft>" & vbCrLf)
            ' The text is written as UTF-8, which matches the encoding in the XML declaration
            ' above.
            System.IO.File.WriteAllText(fileCacheDownload, tempSb.ToString, System.Text.Encoding.UTF8)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each URL returned by the dialog is queued separately through Add2Download with the QUERY
    ''' type. A cancelled dialog or an empty list adds nothing.
    ''' </summary>
    Public Sub addBatchUrls() Handles btnAddBatchURLs.MyClick
        Try
            Dim dlg As New frmAddBatchUrls()
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim myUrlArray As String() = dlg.Urls
                If myUrlArray IsNot Nothing AndAlso myUrlArray.Length > 0 Then
                    For Each u As String In myUrlArray
                        Add2Download(GarvoVia.FromType.QUERY, "", u, False)
                    Next
                End If
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the name of the selected row in place.
    ''' </summary>
    Private Sub Start_Rename()
        Try
            ' hitinfo is built from the first selected row, not from the mouse position, so the
            ' menu command renames the selection. End_Rename later reads the row from this same
            ' field.
            If lvDownload.SelectedItems.Count > 0 Then hitinfo = New ListViewHitTestInfo(lvDownload.SelectedItems(0), Nothing, ListViewHitTestLocations.Label) Else hitinfo = Nothing
            If (Not hitinfo Is Nothing) Then
                Dim si As ListViewItem.ListViewSubItem = hitinfo.Item.SubItems(1)
                ' The subitem's current text is kept in its Tag before editing starts.
                si.Tag = si.Text

                Dim sRect As Rectangle = si.Bounds
                With editbox
                    ' The subitem bounds are relative to the list view. Adding the list view's
                    ' Location lines the box up over the cell in the coordinates of the list's
                    ' container.
                    .Bounds = New Rectangle(sRect.Location + CType(lvDownload.Location, Size), sRect.Size)
                    .Text = si.Text
                    .Show()
                    .BringToFront()
                    .Focus()
                End With
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on Enter or when the box loses focus. Empty or unchanged text keeps the old name. The
    ''' new path is the old folder plus the typed name plus the old extension, so C:\v\clip.mp4
    ''' renamed to "trip" becomes C:\v\trip.mp4. If that path already exists, a tooltip is shown and
    ''' the method returns with the box still open.
    ''' </summary>
    Private Sub End_Rename()
        'save new name.

        Try
            toolTips.Hide(editbox)
            Dim tempitem As ctl_download_item = CType(hitinfo.Item, ctl_download_item)
            Dim tempsubitem As ListViewItem.ListViewSubItem = tempitem.SubItems(1)

            If editbox.Text <> "" AndAlso tempsubitem.Text <> editbox.Text Then
                Dim newName As String = editbox.Text
                Dim ext As String = Path.GetExtension(tempitem.FullName)
                Dim newFullName As String = Path.Combine(Directory.GetParent(tempitem.FullName).ToString, newName & ext)
                If File.Exists(newFullName) Then
                    toolTips.Show(Lang.commSameNameError, editbox, 3000)
                    Exit Sub
                Else
                    ' The column text is updated first, and then ChangeFileName is called on the
                    ' item.
                    tempsubitem.Text = editbox.Text
                    tempitem.ChangeFileName()
                End If

            End If

            editbox.Hide()
            lvDownload.Focus()

            ' The renamed row is selected and focused again after focus returns to the list.
            hitinfo.Item.Selected = True
            hitinfo.Item.Focused = True
        Catch ex As Exception
            log(ex.ToString, True)
        End Try

    End Sub

    Private Sub editbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' These are the characters Windows forbids in file names. A matching key press is
        ' swallowed and a three-second tooltip lists them.
        Dim items() As Char = {"\"c, "/"c, "|"c, "*"c, "?"c, "<"c, ">"c, """"c, ":"c}
        Try
            For Each _item As Char In items
                If e.KeyChar = _item Then
                    Dim tipstr As String
                    tipstr = Lang.commRenameError + vbCrLf + "    \ / : * ? "" " + "< > |"
                    toolTips.Show(tipstr, editbox, 3000)
                    e.Handled = True
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            log(ex.ToString, True)
        End Try

    End Sub

    Private Sub editbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Losing focus commits the edit, so clicking elsewhere keeps the typed name rather than
        ' discarding it.
        End_Rename()
    End Sub

    Private Sub editbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.Enter) Then End_Rename()
    End Sub

    Private Sub listView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A double-click only stores hitinfo for the clicked point. Start_Rename replaces it from
        ' the selection.
        hitinfo = lvDownload.HitTest(e.X, e.Y)
    End Sub

    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRename.Click
        Start_Rename()
    End Sub

#End Region
 
End Class
