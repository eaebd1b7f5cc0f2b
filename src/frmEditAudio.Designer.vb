<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAudio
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
        Me.Commform1 = New StreamingVideoRecorder.commform
        Me.CommMain1 = New StreamingVideoRecorder.commMain
        Me.btnOpen = New StreamingVideoRecorder.UC_Button
        Me.lblFileName = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.btnPlay = New StreamingVideoRecorder.UC_Button
        Me.btnStop = New StreamingVideoRecorder.UC_Button
        Me.gbSelection = New System.Windows.Forms.GroupBox
        Me.lblBegin = New System.Windows.Forms.Label
        Me.nudBegin = New System.Windows.Forms.NumericUpDown
        Me.lblEnd = New System.Windows.Forms.Label
        Me.nudEnd = New System.Windows.Forms.NumericUpDown
        Me.btnSelectAll = New StreamingVideoRecorder.UC_Button
        Me.btnDeleteSelection = New StreamingVideoRecorder.UC_Button
        Me.btnReduceToSelection = New StreamingVideoRecorder.UC_Button
        Me.gbExport = New System.Windows.Forms.GroupBox
        Me.gbRange = New System.Windows.Forms.GroupBox
        Me.rbFull = New System.Windows.Forms.RadioButton
        Me.rbSelection = New System.Windows.Forms.RadioButton
        Me.gbResample = New System.Windows.Forms.GroupBox
        Me.lblFrequencies = New System.Windows.Forms.Label
        Me.cbFrequencies = New System.Windows.Forms.ComboBox
        Me.lblBits = New System.Windows.Forms.Label
        Me.cbBits = New System.Windows.Forms.ComboBox
        Me.rbStereo = New System.Windows.Forms.RadioButton
        Me.rbMono = New System.Windows.Forms.RadioButton
        Me.btnExport = New StreamingVideoRecorder.UC_Button
        Me.btnClose = New StreamingVideoRecorder.UC_Button
        Me.gbSelection.SuspendLayout()
        CType(Me.nudBegin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExport.SuspendLayout()
        Me.gbRange.SuspendLayout()
        Me.gbResample.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Commform1.Size = New System.Drawing.Size(580, 380)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Audio Editor"
        '
        'CommMain1
        '
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(9, 32)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(562, 300)
        Me.CommMain1.TabIndex = 1
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOpen.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOpen.Location = New System.Drawing.Point(20, 44)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(74, 25)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Title = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'lblFileName
        '
        Me.lblFileName.AutoEllipsis = True
        Me.lblFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblFileName.Location = New System.Drawing.Point(102, 50)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(175, 14)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "Please load an audio file"
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblDuration.Location = New System.Drawing.Point(20, 80)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(98, 13)
        Me.lblDuration.TabIndex = 4
        Me.lblDuration.Text = "Duration: 00:00:00"
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnPlay.Enabled = False
        Me.btnPlay.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnPlay.Location = New System.Drawing.Point(20, 104)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(74, 25)
        Me.btnPlay.TabIndex = 5
        Me.btnPlay.Title = "Play"
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnStop.Enabled = False
        Me.btnStop.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnStop.Location = New System.Drawing.Point(100, 104)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(74, 25)
        Me.btnStop.TabIndex = 6
        Me.btnStop.Title = "Stop"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'gbSelection
        '
        Me.gbSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.gbSelection.Controls.Add(Me.lblBegin)
        Me.gbSelection.Controls.Add(Me.nudBegin)
        Me.gbSelection.Controls.Add(Me.lblEnd)
        Me.gbSelection.Controls.Add(Me.nudEnd)
        Me.gbSelection.Location = New System.Drawing.Point(20, 140)
        Me.gbSelection.Name = "gbSelection"
        Me.gbSelection.Size = New System.Drawing.Size(257, 80)
        Me.gbSelection.TabIndex = 7
        Me.gbSelection.TabStop = False
        Me.gbSelection.Text = "Selection"
        '
        'lblBegin
        '
        Me.lblBegin.AutoSize = True
        Me.lblBegin.Location = New System.Drawing.Point(10, 24)
        Me.lblBegin.Name = "lblBegin"
        Me.lblBegin.Size = New System.Drawing.Size(34, 13)
        Me.lblBegin.TabIndex = 0
        Me.lblBegin.Text = "Begin"
        '
        'nudBegin
        '
        Me.nudBegin.DecimalPlaces = 2
        Me.nudBegin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudBegin.Location = New System.Drawing.Point(80, 20)
        Me.nudBegin.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBegin.Name = "nudBegin"
        Me.nudBegin.Size = New System.Drawing.Size(100, 20)
        Me.nudBegin.TabIndex = 1
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(10, 52)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(26, 13)
        Me.lblEnd.TabIndex = 2
        Me.lblEnd.Text = "End"
        '
        'nudEnd
        '
        Me.nudEnd.DecimalPlaces = 2
        Me.nudEnd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudEnd.Location = New System.Drawing.Point(80, 48)
        Me.nudEnd.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudEnd.Name = "nudEnd"
        Me.nudEnd.Size = New System.Drawing.Size(100, 20)
        Me.nudEnd.TabIndex = 3
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnSelectAll.Enabled = False
        Me.btnSelectAll.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnSelectAll.Location = New System.Drawing.Point(20, 230)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(74, 25)
        Me.btnSelectAll.TabIndex = 8
        Me.btnSelectAll.Title = "Select all"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'btnDeleteSelection
        '
        Me.btnDeleteSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnDeleteSelection.Enabled = False
        Me.btnDeleteSelection.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnDeleteSelection.Location = New System.Drawing.Point(20, 262)
        Me.btnDeleteSelection.Name = "btnDeleteSelection"
        Me.btnDeleteSelection.Size = New System.Drawing.Size(100, 25)
        Me.btnDeleteSelection.TabIndex = 9
        Me.btnDeleteSelection.Title = "Delete selection"
        Me.btnDeleteSelection.UseVisualStyleBackColor = False
        '
        'btnReduceToSelection
        '
        Me.btnReduceToSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnReduceToSelection.Enabled = False
        Me.btnReduceToSelection.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnReduceToSelection.Location = New System.Drawing.Point(20, 294)
        Me.btnReduceToSelection.Name = "btnReduceToSelection"
        Me.btnReduceToSelection.Size = New System.Drawing.Size(120, 25)
        Me.btnReduceToSelection.TabIndex = 10
        Me.btnReduceToSelection.Title = "Reduce to selection"
        Me.btnReduceToSelection.UseVisualStyleBackColor = False
        '
        'gbExport
        '
        Me.gbExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.gbExport.Controls.Add(Me.gbRange)
        Me.gbExport.Controls.Add(Me.gbResample)
        Me.gbExport.Controls.Add(Me.btnExport)
        Me.gbExport.Location = New System.Drawing.Point(295, 40)
        Me.gbExport.Name = "gbExport"
        Me.gbExport.Size = New System.Drawing.Size(265, 282)
        Me.gbExport.TabIndex = 11
        Me.gbExport.TabStop = False
        Me.gbExport.Text = "Export"
        '
        'gbRange
        '
        Me.gbRange.Controls.Add(Me.rbFull)
        Me.gbRange.Controls.Add(Me.rbSelection)
        Me.gbRange.Location = New System.Drawing.Point(10, 20)
        Me.gbRange.Name = "gbRange"
        Me.gbRange.Size = New System.Drawing.Size(245, 70)
        Me.gbRange.TabIndex = 0
        Me.gbRange.TabStop = False
        Me.gbRange.Text = "Export range"
        '
        'rbFull
        '
        Me.rbFull.AutoSize = True
        Me.rbFull.Checked = True
        Me.rbFull.Location = New System.Drawing.Point(12, 20)
        Me.rbFull.Name = "rbFull"
        Me.rbFull.Size = New System.Drawing.Size(72, 17)
        Me.rbFull.TabIndex = 0
        Me.rbFull.TabStop = True
        Me.rbFull.Text = "Full sound"
        Me.rbFull.UseVisualStyleBackColor = True
        '
        'rbSelection
        '
        Me.rbSelection.AutoSize = True
        Me.rbSelection.Location = New System.Drawing.Point(12, 43)
        Me.rbSelection.Name = "rbSelection"
        Me.rbSelection.Size = New System.Drawing.Size(92, 17)
        Me.rbSelection.TabIndex = 1
        Me.rbSelection.Text = "Selection only"
        Me.rbSelection.UseVisualStyleBackColor = True
        '
        'gbResample
        '
        Me.gbResample.Controls.Add(Me.lblFrequencies)
        Me.gbResample.Controls.Add(Me.cbFrequencies)
        Me.gbResample.Controls.Add(Me.lblBits)
        Me.gbResample.Controls.Add(Me.cbBits)
        Me.gbResample.Controls.Add(Me.rbStereo)
        Me.gbResample.Controls.Add(Me.rbMono)
        Me.gbResample.Location = New System.Drawing.Point(10, 98)
        Me.gbResample.Name = "gbResample"
        Me.gbResample.Size = New System.Drawing.Size(245, 130)
        Me.gbResample.TabIndex = 1
        Me.gbResample.TabStop = False
        Me.gbResample.Text = "Resample settings"
        '
        'lblFrequencies
        '
        Me.lblFrequencies.AutoSize = True
        Me.lblFrequencies.Location = New System.Drawing.Point(12, 25)
        Me.lblFrequencies.Name = "lblFrequencies"
        Me.lblFrequencies.Size = New System.Drawing.Size(67, 13)
        Me.lblFrequencies.TabIndex = 0
        Me.lblFrequencies.Text = "Frequencies"
        '
        'cbFrequencies
        '
        Me.cbFrequencies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFrequencies.FormattingEnabled = True
        Me.cbFrequencies.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "32000", "44100", "48000"})
        Me.cbFrequencies.Location = New System.Drawing.Point(110, 21)
        Me.cbFrequencies.Name = "cbFrequencies"
        Me.cbFrequencies.Size = New System.Drawing.Size(120, 21)
        Me.cbFrequencies.TabIndex = 1
        '
        'lblBits
        '
        Me.lblBits.AutoSize = True
        Me.lblBits.Location = New System.Drawing.Point(12, 57)
        Me.lblBits.Name = "lblBits"
        Me.lblBits.Size = New System.Drawing.Size(55, 13)
        Me.lblBits.TabIndex = 2
        Me.lblBits.Text = "Bit depth"
        '
        'cbBits
        '
        Me.cbBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBits.FormattingEnabled = True
        Me.cbBits.Items.AddRange(New Object() {"8", "16", "24", "32"})
        Me.cbBits.Location = New System.Drawing.Point(110, 53)
        Me.cbBits.Name = "cbBits"
        Me.cbBits.Size = New System.Drawing.Size(120, 21)
        Me.cbBits.TabIndex = 3
        '
        'rbStereo
        '
        Me.rbStereo.AutoSize = True
        Me.rbStereo.Checked = True
        Me.rbStereo.Location = New System.Drawing.Point(12, 95)
        Me.rbStereo.Name = "rbStereo"
        Me.rbStereo.Size = New System.Drawing.Size(56, 17)
        Me.rbStereo.TabIndex = 4
        Me.rbStereo.TabStop = True
        Me.rbStereo.Text = "Stereo"
        Me.rbStereo.UseVisualStyleBackColor = True
        '
        'rbMono
        '
        Me.rbMono.AutoSize = True
        Me.rbMono.Location = New System.Drawing.Point(110, 95)
        Me.rbMono.Name = "rbMono"
        Me.rbMono.Size = New System.Drawing.Size(52, 17)
        Me.rbMono.TabIndex = 5
        Me.rbMono.Text = "Mono"
        Me.rbMono.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnExport.Enabled = False
        Me.btnExport.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnExport.Location = New System.Drawing.Point(10, 240)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(84, 25)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Title = "Export start"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnClose.Location = New System.Drawing.Point(497, 343)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 25)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Title = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmEditAudio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(580, 380)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gbExport)
        Me.Controls.Add(Me.btnReduceToSelection)
        Me.Controls.Add(Me.btnDeleteSelection)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.gbSelection)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.Commform1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEditAudio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audio Editor"
        Me.gbSelection.ResumeLayout(False)
        Me.gbSelection.PerformLayout()
        CType(Me.nudBegin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExport.ResumeLayout(False)
        Me.gbRange.ResumeLayout(False)
        Me.gbRange.PerformLayout()
        Me.gbResample.ResumeLayout(False)
        Me.gbResample.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents btnOpen As StreamingVideoRecorder.UC_Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents btnPlay As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnStop As StreamingVideoRecorder.UC_Button
    Friend WithEvents gbSelection As System.Windows.Forms.GroupBox
    Friend WithEvents lblBegin As System.Windows.Forms.Label
    Friend WithEvents nudBegin As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents nudEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSelectAll As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnDeleteSelection As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnReduceToSelection As StreamingVideoRecorder.UC_Button
    Friend WithEvents gbExport As System.Windows.Forms.GroupBox
    Friend WithEvents gbRange As System.Windows.Forms.GroupBox
    Friend WithEvents rbFull As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelection As System.Windows.Forms.RadioButton
    Friend WithEvents gbResample As System.Windows.Forms.GroupBox
    Friend WithEvents lblFrequencies As System.Windows.Forms.Label
    Friend WithEvents cbFrequencies As System.Windows.Forms.ComboBox
    Friend WithEvents lblBits As System.Windows.Forms.Label
    Friend WithEvents cbBits As System.Windows.Forms.ComboBox
    Friend WithEvents rbStereo As System.Windows.Forms.RadioButton
    Friend WithEvents rbMono As System.Windows.Forms.RadioButton
    Friend WithEvents btnExport As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnClose As StreamingVideoRecorder.UC_Button
End Class
