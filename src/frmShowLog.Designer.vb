<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowLog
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
        Me.rtbLog = New System.Windows.Forms.RichTextBox
        Me.CommMain1 = New StreamingVideoRecorder.commMain
        Me.Commform1 = New StreamingVideoRecorder.commform
        Me.btnClose = New StreamingVideoRecorder.UC_Button
        Me.llCopy = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'rtbLog
        '
        Me.rtbLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rtbLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.rtbLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbLog.DetectUrls = False
        Me.rtbLog.Location = New System.Drawing.Point(14, 37)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.ReadOnly = True
        Me.rtbLog.Size = New System.Drawing.Size(569, 521)
        Me.rtbLog.TabIndex = 3
        Me.rtbLog.Text = ""
        '
        'CommMain1
        '
        Me.CommMain1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(9, 32)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(579, 531)
        Me.CommMain1.TabIndex = 1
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
        Me.Commform1.ShowHelpButton = False
        Me.Commform1.ShowMaxButton = False
        Me.Commform1.ShowMinButton = False
        Me.Commform1.ShowResizeButton = True
        Me.Commform1.Size = New System.Drawing.Size(600, 600)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Download Log"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnClose.Location = New System.Drawing.Point(512, 570)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 25)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Title = "OK"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'llCopy
        '
        Me.llCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llCopy.AutoSize = True
        Me.llCopy.BackColor = System.Drawing.Color.Transparent
        Me.llCopy.Location = New System.Drawing.Point(12, 573)
        Me.llCopy.Name = "llCopy"
        Me.llCopy.Size = New System.Drawing.Size(91, 13)
        Me.llCopy.TabIndex = 1
        Me.llCopy.TabStop = True
        Me.llCopy.Text = "Copy to clipboard"
        '
        'frmShowLog
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(600, 600)
        Me.Controls.Add(Me.llCopy)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rtbLog)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmShowLog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As StreamingVideoRecorder.UC_Button
    Friend WithEvents llCopy As System.Windows.Forms.LinkLabel
End Class
