<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBatchUrls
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
        Me.rtbUrls = New System.Windows.Forms.RichTextBox
        Me.btnDownload = New StreamingVideoRecorder.UC_Button
        Me.btnCancel = New StreamingVideoRecorder.UC_Button
        Me.CommMain1 = New StreamingVideoRecorder.commMain
        Me.Commform1 = New StreamingVideoRecorder.commform
        Me.btnPaste = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'rtbUrls
        '
        Me.rtbUrls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.rtbUrls.BackColor = System.Drawing.Color.White
        Me.rtbUrls.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbUrls.DetectUrls = False
        Me.rtbUrls.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbUrls.Location = New System.Drawing.Point(11, 34)
        Me.rtbUrls.Name = "rtbUrls"
        Me.rtbUrls.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.rtbUrls.ShowSelectionMargin = True
        Me.rtbUrls.Size = New System.Drawing.Size(563, 376)
        Me.rtbUrls.TabIndex = 0
        Me.rtbUrls.Text = ""
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnDownload.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnDownload.Location = New System.Drawing.Point(382, 419)
        Me.btnDownload.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(116, 25)
        Me.btnDownload.TabIndex = 2
        Me.btnDownload.Title = "Add to Download"
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(504, 419)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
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
        Me.CommMain1.Size = New System.Drawing.Size(567, 380)
        Me.CommMain1.TabIndex = 27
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
        Me.Commform1.ShowResizeButton = False
        Me.Commform1.Size = New System.Drawing.Size(588, 450)
        Me.Commform1.TabIndex = 26
        Me.Commform1.Title = "Add Batch URLs"
        '
        'btnPaste
        '
        Me.btnPaste.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPaste.Image = Global.StreamingVideoRecorder.My.Resources.Resources.paste
        Me.btnPaste.Location = New System.Drawing.Point(9, 419)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(54, 24)
        Me.btnPaste.TabIndex = 1
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'frmAddBatchUrls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(588, 450)
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rtbUrls)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddBatchUrls"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Batch URLs"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As StreamingVideoRecorder.UC_Button
    Friend WithEvents rtbUrls As System.Windows.Forms.RichTextBox
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents btnDownload As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
End Class
