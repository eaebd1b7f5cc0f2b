<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions_Cursor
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
        Me.Commform1 = New StreamingVideoRecorder.commform()
        Me.btnOK = New StreamingVideoRecorder.UC_Button()
        Me.btnCancel = New StreamingVideoRecorder.UC_Button()
        Me.PanelMouseHotspot = New System.Windows.Forms.Panel()
        Me.lblHotSpotSize = New System.Windows.Forms.Label()
        Me.TrackBarMouseHotSpotSize = New System.Windows.Forms.TrackBar()
        Me.PanelHotSpotSize = New System.Windows.Forms.Panel()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShapeHotSpotSize = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.lblMouseHotSpotRadius = New System.Windows.Forms.Label()
        Me.picHotSpotColor = New System.Windows.Forms.PictureBox()
        Me.lblMouseHotSpotColor = New System.Windows.Forms.Label()
        Me.cbAnimateMouseButton = New System.Windows.Forms.CheckBox()
        Me.PanelMouseAnimateClick = New System.Windows.Forms.Panel()
        Me.lblRightClickAnimationColor = New System.Windows.Forms.Label()
        Me.lblLeftClickAnimationColor = New System.Windows.Forms.Label()
        Me.picLeftClickColor = New System.Windows.Forms.PictureBox()
        Me.picRightClickColor = New System.Windows.Forms.PictureBox()
        Me.lblAnimationDuration = New System.Windows.Forms.Label()
        Me.nudAnimationDuration = New System.Windows.Forms.NumericUpDown()
        Me.cbMouseHotSpot = New System.Windows.Forms.CheckBox()
        Me.cbAnimateMouseClicks = New System.Windows.Forms.CheckBox()
        Me.CommMain1 = New StreamingVideoRecorder.commMain()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelMouseHotspot.SuspendLayout()
        CType(Me.TrackBarMouseHotSpotSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelHotSpotSize.SuspendLayout()
        CType(Me.picHotSpotColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMouseAnimateClick.SuspendLayout()
        CType(Me.picLeftClickColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRightClickColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAnimationDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        Me.Commform1.Size = New System.Drawing.Size(452, 338)
        Me.Commform1.TabIndex = 0
        Me.Commform1.Title = "Mouse cursor settings"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(285, 301)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 25)
        Me.btnOK.TabIndex = 127
        Me.btnOK.Title = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(366, 301)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 126
        Me.btnCancel.Title = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'PanelMouseHotspot
        '
        Me.PanelMouseHotspot.Controls.Add(Me.lblHotSpotSize)
        Me.PanelMouseHotspot.Controls.Add(Me.TrackBarMouseHotSpotSize)
        Me.PanelMouseHotspot.Controls.Add(Me.PanelHotSpotSize)
        Me.PanelMouseHotspot.Controls.Add(Me.lblMouseHotSpotRadius)
        Me.PanelMouseHotspot.Controls.Add(Me.picHotSpotColor)
        Me.PanelMouseHotspot.Controls.Add(Me.lblMouseHotSpotColor)
        Me.PanelMouseHotspot.Location = New System.Drawing.Point(21, 137)
        Me.PanelMouseHotspot.Name = "PanelMouseHotspot"
        Me.PanelMouseHotspot.Size = New System.Drawing.Size(384, 80)
        Me.PanelMouseHotspot.TabIndex = 9
        '
        'lblHotSpotSize
        '
        Me.lblHotSpotSize.AutoSize = True
        Me.lblHotSpotSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHotSpotSize.Location = New System.Drawing.Point(117, 28)
        Me.lblHotSpotSize.Name = "lblHotSpotSize"
        Me.lblHotSpotSize.Size = New System.Drawing.Size(21, 15)
        Me.lblHotSpotSize.TabIndex = 20
        Me.lblHotSpotSize.Text = "10"
        '
        'TrackBarMouseHotSpotSize
        '
        Me.TrackBarMouseHotSpotSize.AutoSize = False
        Me.TrackBarMouseHotSpotSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.TrackBarMouseHotSpotSize.Location = New System.Drawing.Point(1, 49)
        Me.TrackBarMouseHotSpotSize.Maximum = 50
        Me.TrackBarMouseHotSpotSize.Minimum = 10
        Me.TrackBarMouseHotSpotSize.Name = "TrackBarMouseHotSpotSize"
        Me.TrackBarMouseHotSpotSize.Size = New System.Drawing.Size(204, 26)
        Me.TrackBarMouseHotSpotSize.TabIndex = 19
        Me.TrackBarMouseHotSpotSize.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarMouseHotSpotSize.Value = 20
        '
        'PanelHotSpotSize
        '
        Me.PanelHotSpotSize.BackColor = System.Drawing.Color.Silver
        Me.PanelHotSpotSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelHotSpotSize.Controls.Add(Me.ShapeContainer2)
        Me.PanelHotSpotSize.Location = New System.Drawing.Point(228, 8)
        Me.PanelHotSpotSize.Name = "PanelHotSpotSize"
        Me.PanelHotSpotSize.Size = New System.Drawing.Size(60, 60)
        Me.PanelHotSpotSize.TabIndex = 18
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShapeHotSpotSize})
        Me.ShapeContainer2.Size = New System.Drawing.Size(58, 58)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        'OvalShapeHotSpotSize
        '
        Me.OvalShapeHotSpotSize.BackColor = System.Drawing.Color.Yellow
        Me.OvalShapeHotSpotSize.BorderColor = System.Drawing.Color.LightGray
        Me.OvalShapeHotSpotSize.FillColor = System.Drawing.Color.Yellow
        Me.OvalShapeHotSpotSize.FillGradientColor = System.Drawing.Color.Yellow
        Me.OvalShapeHotSpotSize.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.OvalShapeHotSpotSize.Location = New System.Drawing.Point(20, 20)
        Me.OvalShapeHotSpotSize.Name = "OvalShapeHotSpotSize"
        Me.OvalShapeHotSpotSize.SelectionColor = System.Drawing.Color.Transparent
        Me.OvalShapeHotSpotSize.Size = New System.Drawing.Size(20, 20)
        '
        'lblMouseHotSpotRadius
        '
        Me.lblMouseHotSpotRadius.AutoSize = True
        Me.lblMouseHotSpotRadius.Location = New System.Drawing.Point(5, 28)
        Me.lblMouseHotSpotRadius.Name = "lblMouseHotSpotRadius"
        Me.lblMouseHotSpotRadius.Size = New System.Drawing.Size(106, 13)
        Me.lblMouseHotSpotRadius.TabIndex = 16
        Me.lblMouseHotSpotRadius.Text = "Mouse hot spot size:"
        '
        'picHotSpotColor
        '
        Me.picHotSpotColor.BackColor = System.Drawing.Color.Yellow
        Me.picHotSpotColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picHotSpotColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picHotSpotColor.Location = New System.Drawing.Point(146, 5)
        Me.picHotSpotColor.Name = "picHotSpotColor"
        Me.picHotSpotColor.Size = New System.Drawing.Size(30, 15)
        Me.picHotSpotColor.TabIndex = 15
        Me.picHotSpotColor.TabStop = False
        '
        'lblMouseHotSpotColor
        '
        Me.lblMouseHotSpotColor.AutoSize = True
        Me.lblMouseHotSpotColor.Location = New System.Drawing.Point(5, 5)
        Me.lblMouseHotSpotColor.Name = "lblMouseHotSpotColor"
        Me.lblMouseHotSpotColor.Size = New System.Drawing.Size(111, 13)
        Me.lblMouseHotSpotColor.TabIndex = 12
        Me.lblMouseHotSpotColor.Text = "Mouse hot spot color:"
        '
        'cbAnimateMouseButton
        '
        Me.cbAnimateMouseButton.AutoSize = True
        Me.cbAnimateMouseButton.Location = New System.Drawing.Point(9, 7)
        Me.cbAnimateMouseButton.Name = "cbAnimateMouseButton"
        Me.cbAnimateMouseButton.Size = New System.Drawing.Size(139, 17)
        Me.cbAnimateMouseButton.TabIndex = 2
        Me.cbAnimateMouseButton.Text = "Animate mouse buttons"
        Me.cbAnimateMouseButton.UseVisualStyleBackColor = True
        '
        'PanelMouseAnimateClick
        '
        Me.PanelMouseAnimateClick.Controls.Add(Me.lblRightClickAnimationColor)
        Me.PanelMouseAnimateClick.Controls.Add(Me.lblLeftClickAnimationColor)
        Me.PanelMouseAnimateClick.Controls.Add(Me.picLeftClickColor)
        Me.PanelMouseAnimateClick.Controls.Add(Me.picRightClickColor)
        Me.PanelMouseAnimateClick.Location = New System.Drawing.Point(21, 47)
        Me.PanelMouseAnimateClick.Name = "PanelMouseAnimateClick"
        Me.PanelMouseAnimateClick.Size = New System.Drawing.Size(384, 43)
        Me.PanelMouseAnimateClick.TabIndex = 9
        '
        'lblRightClickAnimationColor
        '
        Me.lblRightClickAnimationColor.AutoSize = True
        Me.lblRightClickAnimationColor.Location = New System.Drawing.Point(4, 24)
        Me.lblRightClickAnimationColor.Name = "lblRightClickAnimationColor"
        Me.lblRightClickAnimationColor.Size = New System.Drawing.Size(133, 13)
        Me.lblRightClickAnimationColor.TabIndex = 10
        Me.lblRightClickAnimationColor.Text = "Right click animation color:"
        '
        'lblLeftClickAnimationColor
        '
        Me.lblLeftClickAnimationColor.AutoSize = True
        Me.lblLeftClickAnimationColor.Location = New System.Drawing.Point(5, 5)
        Me.lblLeftClickAnimationColor.Name = "lblLeftClickAnimationColor"
        Me.lblLeftClickAnimationColor.Size = New System.Drawing.Size(127, 13)
        Me.lblLeftClickAnimationColor.TabIndex = 9
        Me.lblLeftClickAnimationColor.Text = "Left click animation color:"
        '
        'picLeftClickColor
        '
        Me.picLeftClickColor.BackColor = System.Drawing.Color.Blue
        Me.picLeftClickColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLeftClickColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLeftClickColor.Location = New System.Drawing.Point(146, 7)
        Me.picLeftClickColor.Name = "picLeftClickColor"
        Me.picLeftClickColor.Size = New System.Drawing.Size(30, 15)
        Me.picLeftClickColor.TabIndex = 13
        Me.picLeftClickColor.TabStop = False
        '
        'picRightClickColor
        '
        Me.picRightClickColor.BackColor = System.Drawing.Color.Lime
        Me.picRightClickColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRightClickColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRightClickColor.Location = New System.Drawing.Point(146, 23)
        Me.picRightClickColor.Name = "picRightClickColor"
        Me.picRightClickColor.Size = New System.Drawing.Size(30, 15)
        Me.picRightClickColor.TabIndex = 14
        Me.picRightClickColor.TabStop = False
        '
        'lblAnimationDuration
        '
        Me.lblAnimationDuration.AutoSize = True
        Me.lblAnimationDuration.Location = New System.Drawing.Point(9, 99)
        Me.lblAnimationDuration.Name = "lblAnimationDuration"
        Me.lblAnimationDuration.Size = New System.Drawing.Size(122, 13)
        Me.lblAnimationDuration.TabIndex = 11
        Me.lblAnimationDuration.Text = "Animation duration(ms):"
        '
        'nudAnimationDuration
        '
        Me.nudAnimationDuration.Location = New System.Drawing.Point(131, 96)
        Me.nudAnimationDuration.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudAnimationDuration.Name = "nudAnimationDuration"
        Me.nudAnimationDuration.Size = New System.Drawing.Size(95, 21)
        Me.nudAnimationDuration.TabIndex = 16
        Me.nudAnimationDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAnimationDuration.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'cbMouseHotSpot
        '
        Me.cbMouseHotSpot.AutoSize = True
        Me.cbMouseHotSpot.Location = New System.Drawing.Point(9, 119)
        Me.cbMouseHotSpot.Name = "cbMouseHotSpot"
        Me.cbMouseHotSpot.Size = New System.Drawing.Size(129, 17)
        Me.cbMouseHotSpot.TabIndex = 7
        Me.cbMouseHotSpot.Text = "Show mouse hot spot"
        Me.cbMouseHotSpot.UseVisualStyleBackColor = True
        '
        'cbAnimateMouseClicks
        '
        Me.cbAnimateMouseClicks.AutoSize = True
        Me.cbAnimateMouseClicks.Location = New System.Drawing.Point(9, 27)
        Me.cbAnimateMouseClicks.Name = "cbAnimateMouseClicks"
        Me.cbAnimateMouseClicks.Size = New System.Drawing.Size(126, 17)
        Me.cbAnimateMouseClicks.TabIndex = 3
        Me.cbAnimateMouseClicks.Text = "Animate mouse clicks"
        Me.cbAnimateMouseClicks.UseVisualStyleBackColor = True
        '
        'CommMain1
        '
        Me.CommMain1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.CommMain1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CommMain1.Location = New System.Drawing.Point(8, 35)
        Me.CommMain1.Name = "CommMain1"
        Me.CommMain1.Size = New System.Drawing.Size(435, 259)
        Me.CommMain1.TabIndex = 130
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.Panel1.Controls.Add(Me.PanelMouseHotspot)
        Me.Panel1.Controls.Add(Me.cbAnimateMouseButton)
        Me.Panel1.Controls.Add(Me.cbAnimateMouseClicks)
        Me.Panel1.Controls.Add(Me.PanelMouseAnimateClick)
        Me.Panel1.Controls.Add(Me.cbMouseHotSpot)
        Me.Panel1.Controls.Add(Me.lblAnimationDuration)
        Me.Panel1.Controls.Add(Me.nudAnimationDuration)
        Me.Panel1.Location = New System.Drawing.Point(14, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(421, 227)
        Me.Panel1.TabIndex = 131
        '
        'frmOptions_Cursor
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(452, 338)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CommMain1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Commform1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions_Cursor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mouse cursor settings"
        Me.PanelMouseHotspot.ResumeLayout(False)
        Me.PanelMouseHotspot.PerformLayout()
        CType(Me.TrackBarMouseHotSpotSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelHotSpotSize.ResumeLayout(False)
        CType(Me.picHotSpotColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMouseAnimateClick.ResumeLayout(False)
        Me.PanelMouseAnimateClick.PerformLayout()
        CType(Me.picLeftClickColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRightClickColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAnimationDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Commform1 As StreamingVideoRecorder.commform
    Friend WithEvents btnOK As StreamingVideoRecorder.UC_Button
    Friend WithEvents btnCancel As StreamingVideoRecorder.UC_Button
    Friend WithEvents PanelMouseHotspot As System.Windows.Forms.Panel
    Friend WithEvents lblHotSpotSize As System.Windows.Forms.Label
    Friend WithEvents TrackBarMouseHotSpotSize As System.Windows.Forms.TrackBar
    Friend WithEvents PanelHotSpotSize As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents OvalShapeHotSpotSize As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public WithEvents lblMouseHotSpotRadius As System.Windows.Forms.Label
    Friend WithEvents picHotSpotColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblMouseHotSpotColor As System.Windows.Forms.Label
    Friend WithEvents cbAnimateMouseButton As System.Windows.Forms.CheckBox
    Friend WithEvents PanelMouseAnimateClick As System.Windows.Forms.Panel
    Friend WithEvents lblRightClickAnimationColor As System.Windows.Forms.Label
    Friend WithEvents lblLeftClickAnimationColor As System.Windows.Forms.Label
    Friend WithEvents picLeftClickColor As System.Windows.Forms.PictureBox
    Friend WithEvents picRightClickColor As System.Windows.Forms.PictureBox
    Friend WithEvents lblAnimationDuration As System.Windows.Forms.Label
    Friend WithEvents nudAnimationDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbMouseHotSpot As System.Windows.Forms.CheckBox
    Friend WithEvents cbAnimateMouseClicks As System.Windows.Forms.CheckBox
    Friend WithEvents CommMain1 As StreamingVideoRecorder.commMain
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
