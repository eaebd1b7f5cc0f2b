''' <summary>
''' Registration dialog that switches between an entry view for unregistered use and a summary view
''' for registered use, chosen by Reg.Registered. Register checks the typed email and license
''' locally with Reg.Verify. Free-version emails get a further server check on a background thread.
''' Every UI change from that thread goes through Invoke on the DoSomething delegate, and
''' Do_Something dispatches it by an action string. On load the view is built first, then the
''' language texts are applied, then the loading image is hidden.
''' </summary>
Public Class frmReg
    Private Delegate Sub delegateDoSomething(ByVal ActionType As String, ByVal Args As Object)
    Private DoSomething As delegateDoSomething

    Public Sub New()
        ' The delegate is assigned before InitializeComponent, so both Load and the worker thread
        ' always have a target to Invoke.
        DoSomething = AddressOf Do_Something
        InitializeComponent()
    End Sub

    Public Sub ChangeLanguageText()
        lblDesc.Text = Lang.regTips
        lblTechSupport.Text = Lang.commTechnicalSupport & Colon
        Lang.Layout(lblTechSupport, llsupportEmail, Nothing, Nothing, Nothing, Nothing)
        llChangecode.Text = Lang.btnChangeLicense
        Lang.Align2Right(lblDesc, llChangecode, Nothing, Nothing, Nothing, Nothing)
        GroupBoxUnRegistered.Text = Lang.regNote
        GroupBoxRegisteredInfo.Text = Lang.regThankYou

        lblEmail.Text = Lang.regEmailAddress & Colon
        lblLicense.Text = Lang.regLicenseCode & Colon

        btnRegister.Title = Lang.btnRegister
        btnBuyNow.Title = Lang.btnBuyNow
        ' In Load this runs after ShowInfo, so an unregistered form ends with the Evaluate title
        ' rather than the Later title that ShowInfo sets.
        If Reg.Registered Then
            btnOK.Title = Lang.btnOK
        Else
            btnOK.Title = Lang.btnEvaluate
        End If

        ' Called after every text above is set, so the alignment works on the final captions.
        Lang.Align2Right(CommMain1, btnOK, btnBuyNow, btnRegister, picLoading, Nothing)
    End Sub


    Private Sub ShowInfo()
        Try
            If Reg.Registered Then
                Text = Lang.commRegistered
            Else
                Text = Lang.commUnregistered
            End If
            ' The caption control mirrors the form's Text, which was just set from the
            ' registration state.
            Commform1.Title = Text

            If Reg.Registered Then

                GroupBoxUnRegistered.Visible = False
                GroupBoxRegisteredInfo.Visible = True
                ' Both branches move the registered box onto the unregistered box's position, so
                ' whichever one is visible sits in the same place.
                GroupBoxRegisteredInfo.Location = GroupBoxUnRegistered.Location


                Text = Lang.commRegistered
                lblregInfo.Text = Lang.regRegistredFor.Replace("[#email@email.com#]", Reg.UserEmail) + vbCrLf + Reg.getAppType

                btnRegister.Visible = False
                btnBuyNow.Visible = False
                btnOK.Title = Lang.btnOK


                llChangecode.Visible = True

                ' When registered, Enter and Escape both close the form through btnOK. When
                ' unregistered, Enter triggers Register instead.
                CancelButton = btnOK
                AcceptButton = btnOK
            Else
                txtEmail.Text = ""
                txtLicense.Text = ""

                GroupBoxUnRegistered.Visible = True
                GroupBoxRegisteredInfo.Visible = False
                GroupBoxRegisteredInfo.Location = GroupBoxUnRegistered.Location

                Text = Lang.commUnregistered

                btnRegister.Visible = True
                btnBuyNow.Visible = True
                btnOK.Title = Lang.btnLater

                llChangecode.Visible = False

                CancelButton = btnOK
                AcceptButton = btnRegister
            End If
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub frmRigistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Owner = frmMain
            Icon = My.Resources.logo
            llsupportEmail.Text = App.SupportEmail

            ShowInfo()
            ChangeLanguageText()

            ' Invoke runs synchronously on the UI thread here. It moves the loading image
            ' off-screen and re-enables Register and OK.
            Invoke(DoSomething, New Object() {"hide_loading_image", Nothing})
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub llsupportEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llsupportEmail.LinkClicked
        Try
            OpenWebsite("mailto:" & App.SupportEmail)
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.MyClick
        Try
            Dim email As String = txtEmail.Text.Trim
            Dim license As String = txtLicense.Text.Trim

            ' An empty or invalid address (255 is passed as the length argument) stops here before
            ' any license check.
            If email = "" Or Not IsValidEmail(email, 255) Then
                MsgBox.Show(Lang.regInvalidEmail.Replace("[#NewLine#]", vbCrLf), MsgboxType.Critical, False)
                Exit Sub
            End If

            If Not Reg.Verify(email, license) Then
                MsgBox.Show(Lang.regInvalidLicense.Replace("[#AppName#]", App.Name), MsgboxType.Critical, False)

            Else
                Try

                    ' This tests Reg.UserEmail, the value left after a successful Verify, not the
                    ' text box. Any exception still refreshes the view through ShowInfo.
                    If Reg.isFreeVersionEmail(Reg.UserEmail) Then

                        ' The server check runs on a separate thread so the dialog stays
                        ' responsive. The thread is not joined, and its result arrives later
                        ' through Do_Something.
                        Dim t As New Threading.Thread(AddressOf VerifyEmailFromServer)
                        t.Start()
                    Else
                        ShowInfo()
                    End If

                Catch ex As Exception
                    ShowInfo()
                End Try

            End If

        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyNow.MyClick
        Try
            Buy()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Try
            Close()
        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Switches only the visible controls to the entry view. Reg.Registered, the form Text and the
    ''' Accept/Cancel buttons keep their registered values until a later ShowInfo.
    ''' </summary>
    Private Sub llChangecode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llChangecode.LinkClicked
        Try
            txtEmail.Text = ""
            txtLicense.Text = ""

            GroupBoxUnRegistered.Visible = True
            GroupBoxRegisteredInfo.Visible = False
            GroupBoxRegisteredInfo.Location = GroupBoxUnRegistered.Location

            btnRegister.Visible = True
            btnBuyNow.Visible = True
            btnOK.Title = Lang.btnLater

        Catch ex As Exception
            log(ex.ToString, True)
        End Try
    End Sub

    Private Sub VerifyEmailFromServer()
        ' Each Invoke blocks this worker until the UI thread has run the action. The loading state
        ' is cleared before the result is handled.
        Invoke(DoSomething, New Object() {"show_loading_image", Nothing})
        Dim isVerified As Boolean = Reg.VerifyEmailWhenRegister()
        Invoke(DoSomething, New Object() {"hide_loading_image", Nothing})
        If isVerified Then
            Invoke(DoSomething, New Object() {"verify_email_from_server", "ok"})
        Else
            Invoke(DoSomething, New Object() {"verify_email_from_server", "error"})
        End If
    End Sub
    ''' <summary>
    ''' Unknown action strings fall through and do nothing. For the server result, "ok" marks the
    ''' app as registered and redraws. Any other value clears the stored registration and shows the
    ''' invalid-license message.
    ''' </summary>
    Private Sub Do_Something(ByVal ActionType As String, ByVal Args As Object)
        Select Case ActionType
            Case "verify_email_from_server"
                Dim result As String = Args.ToString
                If result = "ok" Then
                    Reg.Registered = True
                    ShowInfo()
                Else
                    Reg.ClearRegInfo()
                    MsgBox.Show(Lang.regInvalidLicense.Replace("[#AppName#]", App.Name), MsgboxType.Critical, False)

                End If
            Case "show_loading_image"
                ' Moves the image into view and disables Register and OK, so no second check can
                ' start while one is running.
                picLoading.Top = 368
                btnRegister.Enabled = False
                btnOK.Enabled = False
            Case "hide_loading_image"
                ' A Top of -200 places the image above the visible area, which hides it without
                ' changing Visible.
                picLoading.Top = -200
                btnRegister.Enabled = True
                btnOK.Enabled = True

        End Select


    End Sub

End Class
