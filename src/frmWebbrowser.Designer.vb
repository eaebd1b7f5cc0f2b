<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebbrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelAddress = New System.Windows.Forms.Panel()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.lblNotice = New System.Windows.Forms.Label()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.PanelAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelAddress
        '
        Me.PanelAddress.Controls.Add(Me.txtAddress)
        Me.PanelAddress.Controls.Add(Me.btnGo)
        Me.PanelAddress.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelAddress.Location = New System.Drawing.Point(0, 0)
        Me.PanelAddress.Name = "PanelAddress"
        Me.PanelAddress.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelAddress.Size = New System.Drawing.Size(984, 30)
        Me.PanelAddress.TabIndex = 0
        '
        'txtAddress
        '
        Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtAddress.Location = New System.Drawing.Point(4, 4)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(916, 22)
        Me.txtAddress.TabIndex = 0
        '
        'btnGo
        '
        Me.btnGo.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGo.Location = New System.Drawing.Point(920, 4)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(60, 22)
        Me.btnGo.TabIndex = 1
        Me.btnGo.Text = "Go"
        '
        'lblNotice
        '
        Me.lblNotice.BackColor = System.Drawing.Color.LightYellow
        Me.lblNotice.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNotice.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblNotice.Location = New System.Drawing.Point(0, 30)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Padding = New System.Windows.Forms.Padding(4)
        Me.lblNotice.Size = New System.Drawing.Size(984, 36)
        Me.lblNotice.TabIndex = 1
        '
        'wb
        '
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.Location = New System.Drawing.Point(0, 66)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(984, 596)
        Me.wb.TabIndex = 2
        '
        'frmWebbrowser
        '
        Me.AcceptButton = Me.btnGo
        Me.ClientSize = New System.Drawing.Size(984, 662)
        Me.Controls.Add(Me.wb)
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.PanelAddress)
        Me.Name = "frmWebbrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelAddress.ResumeLayout(False)
        Me.PanelAddress.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelAddress As System.Windows.Forms.Panel
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Public WithEvents wb As System.Windows.Forms.WebBrowser
End Class
