''' <summary>
''' Shows log text in a rich text box with localized captions, and lets the user copy that text to
''' the clipboard or close the window.
''' </summary>
Public Class frmShowLog
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MyClick
        Try
            Me.Close()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llCopy.LinkClicked
        Try
            My.Computer.Clipboard.SetText(Me.rtbLog.Text)
            ' The confirmation appears only after SetText returns without throwing. Any failure is
            ' caught silently, with no log entry.
            Interaction.MsgBox(Lang.commCopiedToClipboard, MsgBoxStyle.Information, App.Name)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmShowLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = Lang.downloadLog
            Me.Icon = My.Resources.logo
            Me.Commform1.Title = Me.Text
            Me.btnClose.Title = Lang.btnOK
            Me.llCopy.Text = Lang.btnCopyToClipboard
            ' Runs after the button title is set, so the alignment works on the localized caption.
            Lang.Align2Right(Me.CommMain1, btnClose, Nothing, Nothing, Nothing, Nothing)
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
