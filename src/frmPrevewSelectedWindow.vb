Public Class frmPrevewSelectedWindow

    Sub New(ByVal img As Image)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PictureBox1.Image = img

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmPrevewSelectedWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.logo
        ' Needs a non-null image. It sets the outer size, so the borders slightly shrink the
        ' zoomed picture.
        Me.Size = New Size(PictureBox1.Image.Width, PictureBox1.Image.Height)
    End Sub
End Class
