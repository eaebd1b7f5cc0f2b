<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvert_AddingFile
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
        Me.lblAdding = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.pbAdding = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblAdding
        '
        Me.lblAdding.AutoSize = True
        Me.lblAdding.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAdding.Location = New System.Drawing.Point(12, 12)
        Me.lblAdding.Name = "lblAdding"
        Me.lblAdding.Size = New System.Drawing.Size(48, 13)
        Me.lblAdding.TabIndex = 0
        Me.lblAdding.Text = "Adding"
        '
        'lblFileName
        '
        Me.lblFileName.AutoEllipsis = True
        Me.lblFileName.Location = New System.Drawing.Point(12, 32)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(376, 16)
        Me.lblFileName.TabIndex = 1
        '
        'pbAdding
        '
        Me.pbAdding.Location = New System.Drawing.Point(12, 56)
        Me.pbAdding.MarqueeAnimationSpeed = 30
        Me.pbAdding.Name = "pbAdding"
        Me.pbAdding.Size = New System.Drawing.Size(376, 14)
        Me.pbAdding.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbAdding.TabIndex = 2
        '
        'frmConvert_AddingFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 82)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbAdding)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblAdding)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmConvert_AddingFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Adding"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAdding As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents pbAdding As System.Windows.Forms.ProgressBar
End Class
