<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFoundMedia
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
        Me.components = New System.ComponentModel.Container
        Me.rtbUrl = New System.Windows.Forms.RichTextBox
        Me.cbNotShowAgain = New System.Windows.Forms.CheckBox
        Me.TimerCloseMe = New System.Windows.Forms.Timer(Me.components)
        Me.Commform1 = New commform()
        Me.SuspendLayout()
        '
        'rtbUrl
        '
        Me.rtbUrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbUrl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtbUrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbUrl.Location = New System.Drawing.Point(6, 31)
        Me.rtbUrl.Name = "rtbUrl"
        Me.rtbUrl.ReadOnly = True
        Me.rtbUrl.Size = New System.Drawing.Size(248, 136)
        Me.rtbUrl.TabIndex = 1
        Me.rtbUrl.Text = ""
        '
        'cbNotShowAgain
        '
        Me.cbNotShowAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbNotShowAgain.AutoSize = True
        Me.cbNotShowAgain.BackColor = System.Drawing.Color.Transparent
        Me.cbNotShowAgain.Location = New System.Drawing.Point(6, 174)
        Me.cbNotShowAgain.Name = "cbNotShowAgain"
        Me.cbNotShowAgain.Size = New System.Drawing.Size(132, 17)
        Me.cbNotShowAgain.TabIndex = 2
        Me.cbNotShowAgain.Text = "Don't show this again."
        Me.cbNotShowAgain.UseVisualStyleBackColor = False
        '
        'TimerCloseMe
        '
        Me.TimerCloseMe.Interval = 2000
        '
        'Commform1
        '
        Me.Commform1.CanClose = True
        Me.Commform1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Commform1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Commform1.Form = Me
        Me.Commform1.formDisposed = False
        Me.Commform1.Location = New System.Drawing.Point(0, 0)
        Me.Commform1.Name = "Commform1"
        Me.Commform1.Size = New System.Drawing.Size(261, 197)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Found Media File"
        '
        'frmFoundMedia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(261, 197)
        Me.Controls.Add(Me.cbNotShowAgain)
        Me.Controls.Add(Me.rtbUrl)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmFoundMedia"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Found Media File"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As commform
    Friend WithEvents rtbUrl As System.Windows.Forms.RichTextBox
    Friend WithEvents cbNotShowAgain As System.Windows.Forms.CheckBox
    Friend WithEvents TimerCloseMe As System.Windows.Forms.Timer
End Class
