' Shows a media file's technical details in a dialog. The constructor opens the file with
' MediaInfo, collects the Inform text of every general, video, audio and text stream in that
' order, and puts it in the rich text box. If that fails, the error is logged and the box stays
' empty. The Load handler then sets localized captions, and the link copies the box text to the
' clipboard.
Imports System.Collections

Public Class frmFileInfomation

    Public Sub New(ByVal fullName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            Dim m As New MediaInfoWrapper.MediaInfo(fullName)
            With m
                ' Reports are added in category order, so the box lists the general section first
                ' and text streams last.
                Dim il As New ArrayList
                For i As Integer = 0 To .GeneralCount - 1
                    Dim gt = .General(i)
                    il.Add(gt.Inform)
                Next
                For k As Integer = 0 To .VideoCount - 1
                    Dim gt = .Video(k)
                    il.Add(gt.Inform)
                Next
                For j As Integer = 0 To .AudioCount - 1
                    Dim gt = .Audio(j)
                    il.Add(gt.Inform)
                Next
                For q As Integer = 0 To .TextCount - 1
                    Dim gt = .Text(q)
                    il.Add(gt.Inform)
                Next
                ' A CRLF follows each report; when there are no streams the box gets an empty
                ' string.
                Dim ns As String = ""
                For Each item As String In il
                    ns += item + vbCrLf
                Next
                RichTextBox1.Text = ns
            End With
        Catch ex As Exception
            log(ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the constructor, so the captions are set after the text is already filled.
    ''' </summary>
    Private Sub frmFileInformation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Icon = My.Resources.logo
            Text = Lang.menuFileInformation
            ' Commform1's title repeats the window caption that was just set.
            Commform1.Title = Text
            btnOK.Title = Lang.btnOK
            llCopy.Text = Lang.btnCopyToClipboard
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llCopy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCopy.LinkClicked
        Try
            ' Copies whatever the box holds at the moment of the click.
            My.Computer.Clipboard.SetText(RichTextBox1.Text)
            Interaction.MsgBox(Lang.commCopiedToClipboard, MsgBoxStyle.Information, App.Name)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            Close()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub
End Class
