''' <summary>
''' Button-like control that swaps its background among three resource images on enter, press, and
''' leave or release. It raises a parameterless MyClick when it or its label is clicked. The label
''' is wired into every mouse handler, so the look stays the same while the pointer is over the
''' text.
''' </summary>
Public Class UC_StartStopButton

    Public Event MyClick()

    Property Title() As String
        Get
            Return Me.lblTitle.Text.Trim()
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value.Trim()
        End Set
    End Property

    Private Sub UC_StartStopButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, lblTitle.MouseDown
        Me.BackgroundImage = My.Resources.convert_bt_a3
    End Sub

    Private Sub UC_StartStopButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, lblTitle.MouseEnter
        Me.BackgroundImage = My.Resources.convert_bt_a2
    End Sub

    Private Sub UC_StartStopButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, lblTitle.MouseLeave
        Me.BackgroundImage = My.Resources.convert_bt_a1
    End Sub

    Private Sub UC_StartStopButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblTitle.MouseUp
        ' On release the idle image comes back, not the hover one.
        Me.BackgroundImage = My.Resources.convert_bt_a1
    End Sub

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click, Me.Click
        RaiseEvent MyClick()
    End Sub

End Class
