' A list item control that shows one video search result: its title, duration and thumbnail, with
' a hover highlight and an add-to-download button. The constructor copies the entry's fields into
' private fields once, and the read-only properties expose them. When no image is passed in, the
' thumbnail is fetched on a background thread. Clicking the button raises AddToDownload for the
' parent to handle, and clicking the thumbnail opens a preview form for the entry.
Imports GarvoVia
Public Class SearchItem

    Private _title As String
    Private _image_url As String
    ''' <summary>
    ''' Stays Nothing until an image is passed in or LoadPic finishes, so Image can return Nothing
    ''' for a while.
    ''' </summary>
    Private _image As Image = Nothing
    Private _pubdate As String = ""
    Private _duration As String = ""
    Private _url As String = ""
    Private _desc As String = ""


    Public Event AddToDownload(ByVal title As String, ByVal link As String)
    Public Property VideoEntry As SearchInfo.VideoEntry = Nothing

    ''' <summary>
    ''' Hover colours are applied on MouseEnter and reset on MouseLeave for the whole item.
    ''' </summary>
    Dim Color_MouseHover As Color = Color.FromArgb(45, 134, 162)
    Dim Color_MouseHover_Panel As Color = Color.FromArgb(244, 251, 250)
    Dim Color_MouseLeave As Color = Color.Transparent
    Dim Color_MouseLeave_Panel As Color = Color.White


    Sub New(ByVal Video_Entry As SearchInfo.VideoEntry, Optional ByVal Video_Image As Image = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.VideoEntry = Video_Entry

        With VideoEntry
            ' The title is HTML-decoded once here, and PictureBox_Click later writes this decoded
            ' text back into the entry.
            _title = HtmlDecode(.Title)
            lblTitle.Text = _title
            ToolTip1.SetToolTip(lblTitle, _title)
            _url = .Link
            _pubdate = .Pubdate
            _image_url = .ImageURL
            ' A supplied image takes priority; if none is given and ImageURL is empty, the picture
            ' box stays blank.
            If Not Video_Image Is Nothing Then
                _image = Video_Image
                picImage.Image = _image
            Else
                If _image_url <> "" Then
                    ' The fetch runs on its own thread so that building many result items does not
                    ' wait on the network.
                    Dim th As New Threading.Thread(AddressOf LoadPic)
                    th.Start()
                End If
            End If

            _duration = .Duration.Trim
            lblDuration.Text = _duration

            _desc = .Description
        End With
    End Sub


    Public ReadOnly Property Image() As Image
        Get
            Return _image
        End Get
    End Property
    Public ReadOnly Property Title() As String
        Get
            Return _title
        End Get
    End Property
    Public ReadOnly Property URL() As String
        Get
            Return _url
        End Get
    End Property

    Public ReadOnly Property Pubdate() As String
        Get
            Return _pubdate
        End Get
    End Property

    Public ReadOnly Property ImageUrl() As String
        Get
            Return _image_url
        End Get
    End Property

    ''' <summary>
    ''' Runs on the worker thread; if the download throws, the error is logged and the picture is
    ''' simply left empty.
    ''' </summary>
    Private Sub LoadPic()
        Try
            _image = GetImageFromUrl(_image_url)
            ' Controls may only be changed on the UI thread, so the assignment is marshalled there
            ' when needed.
            If picImage.InvokeRequired Then
                picImage.BeginInvoke(New Action(Sub() picImage.Image = _image))
            Else
                picImage.Image = _image
            End If
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub


    Public ReadOnly Property Desc() As String
        Get
            Return _desc
        End Get
    End Property

    ''' <summary>
    ''' Video Duration
    ''' </summary>
    Public ReadOnly Property Duration As String
        Get
            ' Reads the label rather than _duration, so it reflects whatever text the label
            ' currently shows.
            Return lblDuration.Text.Trim
        End Get
    End Property


    ''' <summary>
    ''' Mouse Enter
    ''' </summary>
    Private Sub PictureBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, picImage.MouseEnter, lblTitle.MouseEnter, btnAddtoDownload.MouseEnter, Panel_Main.MouseEnter, lblDuration.MouseEnter, Panel2.MouseEnter, Panel1.MouseEnter
        ' Every child control shares these handlers; moving between children fires Leave then
        ' Enter, so the highlight stays on.
        Me.BackColor = Color_MouseHover
        Panel_Main.BackColor = Color_MouseHover_Panel
        ' Only the button itself swaps to its highlighted image.
        If sender Is btnAddtoDownload Then
            btnAddtoDownload.Image = My.Resources.SearchAddToDownload2
            ToolTip1.SetToolTip(btnAddtoDownload, Lang.btnAddToDownload)
        End If
    End Sub

    ''' <summary>
    ''' Mouse leave
    ''' </summary>
    Private Sub PictureBox_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, picImage.MouseLeave, lblTitle.MouseLeave, btnAddtoDownload.MouseLeave, Panel_Main.MouseLeave, lblDuration.MouseLeave, Panel2.MouseLeave, Panel1.MouseLeave
        Me.BackColor = Color_MouseLeave
        Panel_Main.BackColor = Color_MouseLeave_Panel
        If sender Is btnAddtoDownload Then
            btnAddtoDownload.Image = My.Resources.SearchAddToDownload1
        End If
    End Sub

    ''' <summary>
    ''' Add To Download Button
    ''' </summary>
    Private Sub btnAddtoDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddtoDownload.Click
        RaiseEvent AddToDownload(Title, URL)
    End Sub

    ''' <summary>
    ''' Click to show the detail
    ''' </summary>
    Friend Sub PictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.Click
        ' A new preview form is created on each click, but it is only shown when VideoEntry is
        ' set.
        Dim fVideoPreview As New frmVideoPreview
        With fVideoPreview
            If Not VideoEntry Is Nothing Then
                With VideoEntry
                    .Title = Title
                    ' The URL host check overrides the entry's Website before the Select below.
                    If URL.ToLower.Contains("redtube.com") Then
                        .Website = SearchInfo.SearchFrom.RedTube
                    End If
                    Select Case .Website
                        ' This source needs no extra fields.
                        Case SearchInfo.SearchFrom.VideoBash
                        Case SearchInfo.SearchFrom.RedTube
                            ' Takes the first run of 5 to 10 digits in the URL, e.g. ".../1234567"
                            ' gives "1234567".
                            .VideoID = Tools.regGet(URL, "\d{5,10}")
                            .RelatedURL = .Link
                    End Select
                End With
                .CurrentYouTubeEntry = VideoEntry
                .Owner = frmMain
                ' Centres the preview over the main form, e.g. width 1000 and preview 600 gives
                ' Left = frmMain.Left + 200.
                .Left = frmMain.Left + (frmMain.Width - .Width) / 2
                .Top = frmMain.Top + (frmMain.Height - .Height) / 2
                .Show()
            End If
        End With
    End Sub


End Class
