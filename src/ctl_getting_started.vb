''' <summary>
''' User control that shows localized getting-started steps in five labels. A double-click on the
''' control or on any label is forwarded as the one MyDoubleClick event.
''' </summary>
Public Class ctl_getting_started
    Public Sub ChangeLanguageText()
        Me.llGettingStarted.Text = Lang.convertGettingStarted
        ' Placeholders such as [#Add#] are swapped for the current button caption in double
        ' quotes, so the steps name the buttons as the user sees them.
        Me.llGettingStarted1.Text = Lang.convertGettingStarted1.Replace("[#Add#]", """" & Lang.btnAdd & """")
        Me.llGettingStarted2.Text = Lang.convertGettingStarted2.Replace("[#Video Edit#]", """" & Lang.btnVideoEdit & """")
        Me.llGettingStarted3.Text = Lang.convertGettingStarted3
        Me.llGettingStarted4.Text = Lang.convertGettingStarted4.Replace("[#Start#]", """" & Lang.btnStart & """")
    End Sub

    Public Event MyDoubleClick()

    ''' <summary>
    ''' This handler lists the control and each label, so a click landing on a label still raises
    ''' MyDoubleClick.
    ''' </summary>
    Private Sub ctl_getting_started_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick, llGettingStarted2.DoubleClick, llGettingStarted1.DoubleClick, llGettingStarted4.DoubleClick, llGettingStarted3.DoubleClick, llGettingStarted.DoubleClick
        RaiseEvent MyDoubleClick()
    End Sub


End Class
