''' <summary>
''' The message at the end of a convert run; results is the number of finished items.
''' </summary>
Public Class frmConvert_Finished

    Public Sub New(ByVal owner As Form, ByVal results As String)
        InitializeComponent()
        Try
            Me.Owner = owner
            Me.Text = Lang.commFinished
            Me.lblResults.Text = Lang.commFinishedTips.Replace("[#Count#]", results)
            Me.btnOK.Title = Lang.btnOK
            Me.btnOK.Left = Me.ClientSize.Width - Me.btnOK.Width - 12
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.MyClick
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
