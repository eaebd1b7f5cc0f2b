' Handles part of the options form: each site's user name and password are copied from the form's
' account controls into ZenvitorAccounts and then saved, and a few small event handlers are added.
' Each handler runs its one action inside a Try block and sends the exception text to log, so the
' exception does not escape the event. The enum at the end fixes Playing at 0 and Stopped at 1.
Imports ZenvitorCoreAudio
Imports GarvoVia
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "save account"
    ''' <summary>
    ''' Copies the username and password from every site's account control into ZenvitorAccounts,
    ''' then persists them all in one save.
    ''' </summary>
    Private Sub SaveAccount()
        'save acccount
        ZenvitorAccounts.YouTube.UserName = accountYouTube.UserName
        ZenvitorAccounts.YouTube.Password = accountYouTube.Password
        ZenvitorAccounts.Lynda.UserName = accountLynda.UserName
        ZenvitorAccounts.Lynda.Password = accountLynda.Password
        ZenvitorAccounts.Udemy.UserName = accountUdemy.UserName
        ZenvitorAccounts.Udemy.Password = accountUdemy.Password
        ZenvitorAccounts.FC2.UserName = accountFC2.UserName
        ZenvitorAccounts.FC2.Password = accountFC2.Password
        ZenvitorAccounts.Facebook.UserName = accountFacebook.UserName
        ZenvitorAccounts.Facebook.Password = accountFacebook.Password
        ZenvitorAccounts.NicoVideo.UserName = accountNicovideo.UserName
        ZenvitorAccounts.NicoVideo.Password = accountNicovideo.Password
        ZenvitorAccounts.Vimeo.UserName = accountVimeo.UserName
        ZenvitorAccounts.Vimeo.Password = accountVimeo.Password
        ' Vimeo is the only site here that also carries a view password.
        ZenvitorAccounts.Vimeo.ViewPassword = accountVimeo.Viewpassword

        ' Saving happens once, after every field is assigned, so the stored set reflects all the
        ' controls together.
        ZenvitorAccounts.SaveAccounts()
    End Sub
#End Region
    Private Sub llHelpBosskey_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llHelpBosskey.LinkClicked
        Try
            ' Opens an external page about the boss key term; a failure is logged rather than
            ' raised.
            OpenWebsite("http://en.wikipedia.org/wiki/Boss_key")
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Sub cbRecordMouseCursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRecordMouseCursor.CheckedChanged
        Try
            ' The cursor-settings link can be used only while cursor recording is checked, and
            ' unchecking disables it.
            llMoreCursorSettings.Enabled = cbRecordMouseCursor.Checked
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub


    Private Sub llOpenSoundDialog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llOpenSoundDialog.LinkClicked
        Try
            OpenSystemAudioControlPanel()
        Catch ex As Exception
            log(ex.ToString(), True)
        End Try
    End Sub

    Private Enum testImageStatus As Integer
        Playing = 0
        Stopped = 1
    End Enum

End Class
