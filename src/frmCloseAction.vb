''' <summary>
''' Asks what the close button of the main window does: minimise to the tray or exit. OK keeps
''' the choice in Config.AppCloseToTray, and "don't show this again" turns Config.AppCloseConfirm
''' off.
''' </summary>
Public Class frmCloseAction
    Public Sub New(ByVal main As frmMain)
        InitializeComponent()
        Owner = main
    End Sub

    Private Sub frmCloseAction_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Icon = My.Resources.logo
            Text = Lang.commCloseActionTitle
            rbTray.Text = Lang.commCloseActionMinimizeToSystemTray
            rbExit.Text = Lang.commCloseActionExitProgram
            cbDontAsk.Text = Lang.commDontShowAgain
            btnOK.Text = Lang.btnOK
            btnCancel.Text = Lang.btnCancel
            rbTray.Checked = Config.AppCloseToTray
            rbExit.Checked = Not Config.AppCloseToTray
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Config.AppCloseToTray = rbTray.Checked
        Config.AppCloseConfirm = Not cbDontAsk.Checked
        DialogResult = DialogResult.OK
    End Sub
End Class
