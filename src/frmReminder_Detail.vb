''' <summary>
''' A trial reminder dialog that lists benefits and offers Register, Later and Buy. The constructor
''' picks the limitation text from the reminder type, and Load sets the icon, applies the language
''' texts and beeps. Register opens the registration dialog and closes this one with OK only if
''' registration succeeded. Later always closes with OK, and Buy and the learn-more link both call
''' Tools.Buy. Every handler logs exceptions rather than rethrowing them.
''' </summary>
Public Class frmReminder_Detail
    Public Sub ChangeLanguageText()
        Try
            With Me
                .Text = Lang.trialTitle
                ' Copies the caption assigned on the line above, so these two lines must stay in
                ' this order.
                .Commform1.Title = Me.Text

                .GroupBoxBenefits.Text = Lang.Benefits & Func.Colon

                .lblBenefits1.Text = Lang.Benefits1
                .lblBenefits2.Text = Lang.Benefits2
                .lblBenefits3.Text = Lang.Benefits3
                .lblBenefits4.Text = Lang.Benefits4
                .lblBenefits5.Text = Lang.Benefits5

                .btnRegister.Title = Lang.btnRegister
                .btnLater.Title = Lang.btnLater
                .btnBuy.Title = Lang.btnBuyNow


                Me.llLearnmore.Text = Lang.commLearnMore

                Lang.Align2Right(.CommMain1, .btnLater, .btnBuy, .btnRegister, Nothing, Nothing)
            End With

        Catch ex As Exception
            ' The first failing assignment skips all the ones after it, so some texts may stay
            ' untranslated.
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub llSupport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llLearnmore.LinkClicked
        Try
            Tools.Buy()
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnReg_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegister.MyClick
        Try
            ' ShowDialog blocks until registration closes; if Reg.Registered is still false, this
            ' reminder stays open.
            frmReg.ShowDialog()
            If Reg.Registered Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try

    End Sub

    Private Sub btnLater_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLater.MyClick
        Try
            ' Returns the same OK as a successful registration, so callers cannot tell the two
            ' apart by result.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOrder_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuy.MyClick
        Try
            Tools.Buy()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Public Sub New(ByVal reminderType As Tab)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If reminderType = Tab.Convert Then
            lblLimitations.Text = Lang.trialLimitation2
        Else
            lblLimitations.Text = Lang.trialLimitation3
        End If

    End Sub

    Private Sub frmTrialReminder_Convert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.logo

            Me.ChangeLanguageText()
            Beep()

        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

End Class
