' Stand-in for the maker's common library under its second namespace spelling: common texts,
' the usage report, the update check, feedback and the share menu. The report is appended to a
' file in the program's application-data folder. The update check asks the update address of the
' product table (ZenvitorCommUtilities.CommProduct; the setting ZENVITOR_SITE points it at another
' site) for the latest version and compares it with the version of the calling program; the
' answer is XML with a <version> element and, optionally, a <url> element for the download page.
' Feedback writes the message and copies the log files it is given into a new folder under
' Feedback in the application-data folder. Share items open the share pages through xdg-open.
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Linq
Imports System.Xml.Linq

Namespace Zenvitor.CommUtilities
    Public Enum enumFeedbackType
        Suggestion = 0
    End Enum

    Public Class Lang
        Private Shared ReadOnly Texts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"OnlineForum", "Online Forum"},
            {"OnlineSupport", "Online Support"},
            {"LatestVersion", "You are using the latest version."},
            {"Feedback", "Feedback"},
            {"Contact", "Your e-mail:"},
            {"Message", "Message:"},
            {"LogFiles", "Log files to attach:"},
            {"Send", "Send"},
            {"FeedbackSaved", "Your feedback was saved to:"},
            {"NewVersion", "A new version is available:"},
            {"Download", "Download"},
            {"CheckFailed", "The update check failed:"},
            {"Close", "Close"},
            {"OK", "OK"},
            {"Email", "E-mail"}
        }

        ''' <summary>
        ''' The table holds English texts only, so every language gets them. An unknown key
        ''' returns the key itself.
        ''' </summary>
        Public Shared Function GetCommonLang(ByVal key As String, ByVal lang As String) As String
            Dim text As String = Nothing
            If Texts.TryGetValue(key, text) Then Return text
            Return key
        End Function
    End Class

    Public Class Config
        ''' <summary>
        ''' The library's own log, in the program's application-data folder.
        ''' </summary>
        Public Shared ReadOnly Property CommUtilitiesLogFile As String
            Get
                Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StreamingVideoRecorder")
                Try
                    Directory.CreateDirectory(folder)
                Catch ex As Exception
                End Try
                Return Path.Combine(folder, "commutilities_log.txt")
            End Get
        End Property

        Friend Shared Sub Log(ByVal msg As String)
            Try
                File.AppendAllText(CommUtilitiesLogFile, String.Format("[{0:yyyy-MM-dd HH:mm:ss}] {1}{2}", Now, msg, vbCrLf))
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public Class Utils
        ''' <summary>
        ''' The Windows update this removes exists only on Windows; off Windows there is nothing
        ''' to do.
        ''' </summary>
        Public Shared Sub UninstallTheWindowsUpdateKB3132372()
        End Sub

        Friend Shared Sub OpenUrl(ByVal url As String)
            Try
                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    Process.Start("xdg-open", """" & url & """")
                Else
                    Process.Start(url)
                End If
            Catch ex As Exception
                Config.Log(ex.ToString)
            End Try
        End Sub

        Friend Shared Function NewWindow(ByVal title As String, ByVal icon As Icon, ByVal clientSize As Size) As Form
            Dim frm As New Form
            frm.Text = title
            If icon IsNot Nothing Then frm.Icon = icon
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.MinimizeBox = False
            frm.MaximizeBox = False
            frm.ShowInTaskbar = False
            frm.ClientSize = clientSize
            Return frm
        End Function
    End Class

    ''' <summary>
    ''' A usage report: one line when the program starts reporting and one when it saves the
    ''' report, appended to report.txt beside the library's log.
    ''' </summary>
    Public Class Report
        Private ReadOnly _appName As String
        Private ReadOnly _version As String
        Private ReadOnly _appType As String
        Private ReadOnly _created As Date = Now
        Private _enabled As Boolean = True
        Private _downloadHelperVersion As String = ""

        Public Sub New(ByVal appName As String, ByVal version As String, ByVal appType As String)
            _appName = appName
            _version = version
            _appType = appType
        End Sub

        ''' <summary>
        ''' With enabled False nothing is reported, now or on SaveReport.
        ''' </summary>
        Public Sub StartReport(ByVal enabled As Boolean, ByVal email As String)
            _enabled = enabled
            If Not enabled Then Return
            Dim line As String = String.Format("start: {0} {1}", _appName, _version)
            If _appType <> "" Then line &= " " & _appType
            line &= ", " & Environment.OSVersion.ToString
            If email <> "" Then line &= ", user " & email
            Write(line)
        End Sub

        Public Sub SetDownloadHelperVersion(ByVal version As String)
            _downloadHelperVersion = version
        End Sub

        Public Sub SaveReport()
            If Not _enabled Then Return
            Dim ran As TimeSpan = Now - _created
            Write(String.Format("end: {0} {1}, ran {2} min, download helper {3}", _appName, _version, CInt(ran.TotalMinutes), If(_downloadHelperVersion = "", "unknown", _downloadHelperVersion)))
        End Sub

        Private Shared Sub Write(ByVal line As String)
            Try
                Dim file As String = Path.Combine(Path.GetDirectoryName(Config.CommUtilitiesLogFile), "report.txt")
                IO.File.AppendAllText(file, String.Format("[{0:yyyy-MM-dd HH:mm:ss}] {1}{2}", Now, line, vbCrLf))
            Catch ex As Exception
                Config.Log(ex.ToString)
            End Try
        End Sub
    End Class

    Public Class Updater
        Public Shared Property Icon As Icon
        Public Shared Property DisplayPromptWindow As Boolean = False
        Public Shared Property DisplayLanguage As String = "English"

        ''' <summary>
        ''' Asks the update address for the latest version. A newer one is always offered; the
        ''' latest version and a failed check are told only with DisplayPromptWindow.
        ''' </summary>
        Public Shared Sub Check(ByVal owner As Form, ByVal appName As String, ByVal appType As String, ByVal displayName As String)
            Dim address As String = ZenvitorCommUtilities.CommProduct.getUpdateUrl(appName, True)
            Dim running As Version = owner.GetType().Assembly.GetName().Version
            Dim text As String
            Dim downloadUrl As String = ""
            Try
                Dim answer As XDocument
                Using client As New Net.WebClient
                    client.Encoding = System.Text.Encoding.UTF8
                    answer = XDocument.Parse(client.DownloadString(address))
                End Using
                Dim latest As Version = Version.Parse(answer.Descendants("version").First().Value.Trim().TrimStart("V"c, "v"c))
                Dim url As XElement = answer.Descendants("url").FirstOrDefault()
                Config.Log(String.Format("update check for {0}: running {1}, latest {2}", (appName & " " & appType).Trim, running, latest))
                If latest <= running Then
                    If Not DisplayPromptWindow Then Return
                    text = Lang.GetCommonLang("LatestVersion", DisplayLanguage)
                Else
                    text = Lang.GetCommonLang("NewVersion", DisplayLanguage) & " " & latest.ToString
                    downloadUrl = If(url Is Nothing, ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.UrlHome(DisplayLanguage), url.Value.Trim())
                End If
            Catch ex As Exception
                Config.Log(String.Format("update check at {0}: {1}", address, ex.ToString))
                If Not DisplayPromptWindow Then Return
                text = Lang.GetCommonLang("CheckFailed", DisplayLanguage) & " " & ex.Message
            End Try
            Using frm As Form = Utils.NewWindow(displayName, Icon, New Size(320, 100)), lbl As New Label, btn As New Button, btnDownload As New Button
                lbl.SetBounds(12, 12, 296, 40)
                lbl.Text = text
                btn.SetBounds(228, 64, 80, 26)
                btn.Text = Lang.GetCommonLang("OK", DisplayLanguage)
                btn.DialogResult = DialogResult.OK
                btnDownload.SetBounds(140, 64, 80, 26)
                btnDownload.Text = Lang.GetCommonLang("Download", DisplayLanguage)
                btnDownload.Visible = downloadUrl <> ""
                AddHandler btnDownload.Click, Sub(sender, e)
                                                  Utils.OpenUrl(downloadUrl)
                                                  frm.Close()
                                              End Sub
                frm.AcceptButton = If(btnDownload.Visible, btnDownload, btn)
                frm.CancelButton = btn
                frm.Controls.AddRange(New Control() {lbl, btnDownload, btn})
                frm.ShowDialog(owner)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A feedback window: the user writes a message, and Send writes it with copies of the log
    ''' files into a new folder under Feedback in the application-data folder. Links open the
    ''' support and forum pages.
    ''' </summary>
    Public Class Feedback
        Private ReadOnly _appName As String
        Private ReadOnly _version As String
        Private ReadOnly _lang As String
        Private ReadOnly _appType As String
        Private ReadOnly _attachLogs As Boolean
        Private ReadOnly _logFiles As New List(Of String)

        ''' <summary>
        ''' With attachLogs False the log files are neither listed nor copied.
        ''' </summary>
        Public Sub New(ByVal appName As String, ByVal version As String, ByVal lang As String, ByVal appType As String, ByVal attachLogs As Boolean)
            _appName = appName
            _version = version
            _lang = lang
            _appType = appType
            _attachLogs = attachLogs
        End Sub

        Public Property ParentWindow As Form
        Public Property UrlSupport As String = ""
        Public Property UrlForum As String = ""
        Public Property Contact As String = ""
        Public Property FeedbackType As enumFeedbackType = enumFeedbackType.Suggestion

        Public Sub AddLogFile(ByVal file As String)
            If Not String.IsNullOrEmpty(file) AndAlso Not _logFiles.Contains(file) Then _logFiles.Add(file)
        End Sub

        Public Sub StartFeedback(ByVal modal As Boolean)
            Dim frm As Form = BuildWindow()
            If modal Then
                Using frm
                    frm.ShowDialog(ParentWindow)
                End Using
            Else
                frm.Show(ParentWindow)
            End If
        End Sub

        Private Function BuildWindow() As Form
            Dim frm As Form = Utils.NewWindow(String.Format("{0} - {1} {2}", Lang.GetCommonLang("Feedback", _lang), _appName, _version), If(ParentWindow Is Nothing, Nothing, ParentWindow.Icon), New Size(440, 360))
            Dim lblContact As New Label With {.Text = Lang.GetCommonLang("Contact", _lang)}
            Dim txtContact As New TextBox With {.Text = Contact}
            Dim lblMessage As New Label With {.Text = Lang.GetCommonLang("Message", _lang)}
            Dim txtMessage As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical}
            Dim lblLogs As New Label With {.Text = Lang.GetCommonLang("LogFiles", _lang), .Visible = _attachLogs}
            Dim lstLogs As New ListBox With {.Visible = _attachLogs}
            Dim llSupport As New LinkLabel With {.Text = Lang.GetCommonLang("OnlineSupport", _lang), .Enabled = UrlSupport <> ""}
            Dim llForum As New LinkLabel With {.Text = Lang.GetCommonLang("OnlineForum", _lang), .Enabled = UrlForum <> ""}
            Dim btnSend As New Button With {.Text = Lang.GetCommonLang("Send", _lang)}
            Dim btnClose As New Button With {.Text = Lang.GetCommonLang("Close", _lang), .DialogResult = DialogResult.Cancel}

            lblContact.SetBounds(12, 12, 100, 20)
            txtContact.SetBounds(112, 10, 316, 20)
            lblMessage.SetBounds(12, 40, 416, 18)
            txtMessage.SetBounds(12, 60, 416, 140)
            lblLogs.SetBounds(12, 208, 416, 18)
            lstLogs.SetBounds(12, 228, 416, 80)
            llSupport.SetBounds(12, 324, 110, 20)
            llForum.SetBounds(124, 324, 110, 20)
            btnSend.SetBounds(240, 320, 110, 28)
            btnClose.SetBounds(356, 320, 72, 28)

            For Each file As String In LogFilesToAttach()
                lstLogs.Items.Add(file)
            Next

            AddHandler llSupport.LinkClicked, Sub(sender, e) Utils.OpenUrl(UrlSupport)
            AddHandler llForum.LinkClicked, Sub(sender, e) Utils.OpenUrl(UrlForum)
            AddHandler btnSend.Click, Sub(sender, e)
                                          Dim folder As String = Save(txtContact.Text, txtMessage.Text)
                                          If folder = "" Then Return
                                          MessageBox.Show(frm, Lang.GetCommonLang("FeedbackSaved", _lang) & vbCrLf & folder, frm.Text)
                                          frm.Close()
                                      End Sub
            AddHandler btnClose.Click, Sub(sender, e) frm.Close()

            frm.CancelButton = btnClose
            frm.Controls.AddRange(New Control() {lblContact, txtContact, lblMessage, txtMessage, lblLogs, lstLogs, llSupport, llForum, btnSend, btnClose})
            Return frm
        End Function

        Private Function LogFilesToAttach() As List(Of String)
            Dim files As New List(Of String)
            If _attachLogs Then
                For Each file As String In _logFiles
                    If IO.File.Exists(file) Then files.Add(file)
                Next
            End If
            Return files
        End Function

        ''' <summary>
        ''' The folder written, or "" when writing failed (the error is shown and logged).
        ''' </summary>
        Private Function Save(ByVal contact As String, ByVal message As String) As String
            Try
                Dim folder As String = Path.Combine(Path.GetDirectoryName(Config.CommUtilitiesLogFile), "Feedback", Now.ToString("yyyyMMdd-HHmmss-fff"))
                Directory.CreateDirectory(folder)
                Dim subject As String = String.Format("{0} {1}", _appName, _version)
                If _appType <> "" Then subject &= " " & _appType
                subject &= " - " & FeedbackType.ToString
                File.WriteAllText(Path.Combine(folder, "message.txt"), subject & vbCrLf & Lang.GetCommonLang("Contact", _lang) & " " & contact & vbCrLf & vbCrLf & message)
                For Each f As String In LogFilesToAttach()
                    File.Copy(f, Path.Combine(folder, Path.GetFileName(f)), True)
                Next
                Return folder
            Catch ex As Exception
                Config.Log(ex.ToString)
                MessageBox.Show(ex.Message)
                Return ""
            End Try
        End Function
    End Class

    Public Class CommShare
        ''' <summary>
        ''' Replaces the items of menu with one share item per service; each opens the service's
        ''' share page with text and url.
        ''' </summary>
        Public Shared Sub LoadShareTo(ByVal menu As ToolStripMenuItem, ByVal text As String, ByVal url As String, ByVal language As String)
            Dim t As String = Uri.EscapeDataString(text)
            Dim u As String = Uri.EscapeDataString(url)
            menu.DropDownItems.Clear()
            AddShareItem(menu, Lang.GetCommonLang("Email", language), String.Format("mailto:?subject={0}&body={0}%20{1}", t, u))
            AddShareItem(menu, "Twitter", String.Format("https://twitter.com/intent/tweet?text={0}&url={1}", t, u))
            AddShareItem(menu, "Facebook", String.Format("https://www.facebook.com/sharer/sharer.php?u={0}", u))
        End Sub

        Private Shared Sub AddShareItem(ByVal menu As ToolStripMenuItem, ByVal caption As String, ByVal shareUrl As String)
            Dim item As New ToolStripMenuItem(caption)
            AddHandler item.Click, Sub(sender, e) Utils.OpenUrl(shareUrl)
            menu.DropDownItems.Add(item)
        End Sub
    End Class
End Namespace
