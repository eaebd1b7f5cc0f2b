''' <summary>
''' Shows a trial reminder dialog whose texts, title and sound depend on how many trial days are
''' left, with a different layout once the trial has expired. The constructor stores whether a
''' countdown runs, and Load then fills the localized texts, which reads that flag. While the
''' countdown runs, a timer keeps the evaluate button disabled and shows the seconds left. Evaluate
''' returns OK, buy and learn-more both call Tools.Buy, and register opens a registration dialog,
''' closing this form once registration succeeds.
''' </summary>
Public Class frmReminder_Trial
    ''' <summary>
    ''' Starting value of the countdown; each timer tick lowers it by one.
    ''' </summary>
    Private countdownSeconds As Integer = 5
    Private countdownEnabled As Boolean = False

    Public Sub New(ByVal enableCountDown As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        countdownSeconds = 5
        ' Must be set here, before Load, because ChangeLanguageText reads it to choose between
        ' showing a number and showing the caption.
        countdownEnabled = enableCountDown
        ' With false the timer never runs and the evaluate button is enabled straight away.
        timerCountdown.Enabled = enableCountDown

    End Sub

    Private Sub ChangeLanguageText()
        Try
            ' [#Number#] is replaced with the days left, so 3 days left puts 3 into the text.
            Dim DaysLeft As String = Lang.trialDaysLeft.Replace("[#Number#]", Reg.DaysLeft)
            lblDaysLeft.Text = DaysLeft

            ' Zero or fewer days counts as expired, and the button gets a close caption instead.
            If Reg.DaysLeft > 0 Then
                Text = Lang.trialTitle & " ( " & DaysLeft & " )"

                GroupBoxLimit.Text = Lang.trialLimitedOfTrialVersion

                If countdownEnabled Then
                    btnEvaluate.Enabled = False
                    btnEvaluate.Title = countdownSeconds.ToString
                Else
                    btnEvaluate.Enabled = True
                    btnEvaluate.Title = Lang.btnEvaluate
                End If

                lblExpireDesc.Text = Lang.trialLimitation5.Replace("[#Number#]", Reg.DaysLeft)
            Else
                Text = Lang.trialExpired

                GroupBoxLimit.Text = Lang.trialExpired

                lblExpireDesc.Text = Lang.trialExpiredDesc.Replace("[#AppName#]", App.Name)

                btnEvaluate.Title = Lang.btnClose
            End If

            Commform1.Title = Text

            GroupBoxBenefits.Text = Lang.Benefits
            lblBenefits1.Text = Lang.Benefits1
            lblBenefits2.Text = Lang.Benefits2
            lblBenefits3.Text = Lang.Benefits3
            lblBenefits4.Text = Lang.Benefits4
            lblBenefits5.Text = Lang.Benefits5

            llLearMore.Text = Lang.commLearnMore

            btnRegister.Title = Lang.btnRegister
            btnOrder.Title = Lang.btnBuyNow

            ' Runs after all captions are set, so the alignment uses the final texts.
            Lang.Align2Right(g, btnEvaluate, btnOrder, btnRegister, Nothing, Nothing)

            ' Centres the label in g: a width of 400 and a label of 120 give Left 140.
            lblDaysLeft.Left = CInt((g.Width - lblDaysLeft.Width) / 2)

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ChangeLanguageText()

            Icon = My.Resources.Resources.logo
            If Reg.DaysLeft > 0 Then
                Tools.PlaySound.Question()
            Else

                ' Set only for an expired trial.
                Commform1.CanClose = True
                Tools.PlaySound.Critical()
            End If

            Activate()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.MyClick
        Try

            ' Setting DialogResult on a modal form closes it and hands OK to the caller.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.MyClick
        Try

            Tools.Buy()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub llLearMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLearMore.LinkClicked
        Try
            Tools.Buy()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub


    Private Sub btnRegister_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.MyClick
        Try
            ' Modal, so Reg.Registered is checked only after the registration dialog closes.
            My.Forms.frmReg.ShowDialog()

            If Reg.Registered Then Close()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub timerCountdown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerCountdown.Tick
        ' Starting at 5, ticks show 4, 3, 2 and 1; the fifth tick reaches 0, restores the caption,
        ' stops the timer and enables the button.
        countdownSeconds -= 1
        If countdownSeconds = 0 Then
            btnEvaluate.Title = Lang.btnEvaluate
            timerCountdown.Enabled = False
            btnEvaluate.Enabled = True
        Else
            btnEvaluate.Enabled = False
            btnEvaluate.Title = countdownSeconds.ToString
        End If
    End Sub
End Class
