Imports StreamingVideoRecorder
Namespace Global.VideoDownloadCapture
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class selectRecordRegion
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
        Me.pButtons = New System.Windows.Forms.Panel
        Me.lblX = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cmbResolution = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.nudWidth = New System.Windows.Forms.NumericUpDown
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.pBackground = New System.Windows.Forms.Panel
        Me.pButtons.SuspendLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pButtons
        '
        Me.pButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pButtons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pButtons.Controls.Add(Me.lblX)
        Me.pButtons.Controls.Add(Me.btnCancel)
        Me.pButtons.Controls.Add(Me.cmbResolution)
        Me.pButtons.Controls.Add(Me.btnOK)
        Me.pButtons.Controls.Add(Me.nudWidth)
        Me.pButtons.Controls.Add(Me.nudHeight)
        Me.pButtons.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pButtons.Location = New System.Drawing.Point(223, 212)
        Me.pButtons.Name = "pButtons"
        Me.pButtons.Size = New System.Drawing.Size(433, 35)
        Me.pButtons.TabIndex = 1
        Me.pButtons.Text = "Select region"
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(61, 10)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(13, 13)
        Me.lblX.TabIndex = 9
        Me.lblX.Text = "x"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(363, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmbResolution
        '
        Me.cmbResolution.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResolution.FormattingEnabled = True
        Me.cmbResolution.Location = New System.Drawing.Point(130, 7)
        Me.cmbResolution.Name = "cmbResolution"
        Me.cmbResolution.Size = New System.Drawing.Size(163, 21)
        Me.cmbResolution.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(296, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(65, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'nudWidth
        '
        Me.nudWidth.Location = New System.Drawing.Point(8, 6)
        Me.nudWidth.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.nudWidth.Minimum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(48, 21)
        Me.nudWidth.TabIndex = 3
        Me.nudWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWidth.Value = New Decimal(New Integer() {640, 0, 0, 0})
        '
        'nudHeight
        '
        Me.nudHeight.Location = New System.Drawing.Point(76, 7)
        Me.nudHeight.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.nudHeight.Minimum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(48, 21)
        Me.nudHeight.TabIndex = 5
        Me.nudHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudHeight.Value = New Decimal(New Integer() {480, 0, 0, 0})
        '
        'pBackground
        '
        Me.pBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pBackground.Location = New System.Drawing.Point(0, 0)
        Me.pBackground.Name = "pBackground"
        Me.pBackground.Size = New System.Drawing.Size(460, 39)
        Me.pBackground.TabIndex = 0
        '
        'selectRecordRegion
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(679, 325)
        Me.Controls.Add(Me.pButtons)
        Me.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "selectRecordRegion"
        Me.Text = "selectScreenRegion"
        Me.TopMost = True
        Me.pButtons.ResumeLayout(False)
        Me.pButtons.PerformLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbResolution As System.Windows.Forms.ComboBox
    Friend WithEvents pButtons As System.Windows.Forms.Panel
    Friend WithEvents pBackground As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblX As System.Windows.Forms.Label
End Class
End Namespace
