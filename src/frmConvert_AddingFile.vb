''' <summary>
''' The window shown while the Convert tab reads the files being added; FileName is the file being
''' read. The tab closes it when all are read.
''' </summary>
Public Class frmConvert_AddingFile

    Public Property FileName As String
        Get
            Return lblFileName.Text
        End Get
        Set(ByVal value As String)
            lblFileName.Text = IO.Path.GetFileName(value)
        End Set
    End Property

    Private Sub frmConvert_AddingFile_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = Lang.commAdding
            Me.lblAdding.Text = Lang.commAdding & " ..."
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
