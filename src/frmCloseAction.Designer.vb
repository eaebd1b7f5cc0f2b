<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseAction
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbTray = New System.Windows.Forms.RadioButton()
        Me.rbExit = New System.Windows.Forms.RadioButton()
        Me.cbDontAsk = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbTray
        '
        Me.rbTray.Location = New System.Drawing.Point(20, 16)
        Me.rbTray.Name = "rbTray"
        Me.rbTray.Size = New System.Drawing.Size(300, 22)
        Me.rbTray.Text = "Minimize to system tray"
        '
        'rbExit
        '
        Me.rbExit.Location = New System.Drawing.Point(20, 44)
        Me.rbExit.Name = "rbExit"
        Me.rbExit.Size = New System.Drawing.Size(300, 22)
        Me.rbExit.Text = "Exit program"
        '
        'cbDontAsk
        '
        Me.cbDontAsk.Location = New System.Drawing.Point(20, 80)
        Me.cbDontAsk.Name = "cbDontAsk"
        Me.cbDontAsk.Size = New System.Drawing.Size(300, 22)
        Me.cbDontAsk.Text = "Don't show this again"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(160, 116)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 26)
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(248, 116)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.Text = "Cancel"
        '
        'frmCloseAction
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(340, 156)
        Me.Controls.Add(Me.rbTray)
        Me.Controls.Add(Me.rbExit)
        Me.Controls.Add(Me.cbDontAsk)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCloseAction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Close button action"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbTray As System.Windows.Forms.RadioButton
    Friend WithEvents rbExit As System.Windows.Forms.RadioButton
    Friend WithEvents cbDontAsk As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
