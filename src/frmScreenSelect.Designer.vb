<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenSelect
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.TimerNote = New System.Windows.Forms.Timer(Me.components)
        Me.PanelButton = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.PanelAreaInfo = New System.Windows.Forms.Panel()
        Me.cmbSize = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudHeight = New System.Windows.Forms.NumericUpDown()
        Me.nudWidth = New System.Windows.Forms.NumericUpDown()
        Me.TimerOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.UC_ResizeControl1 = New StreamingVideoRecorder.UC_Screen_ResizeControl()
        Me.PanelButton.SuspendLayout()
        Me.PanelAreaInfo.SuspendLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNote
        '
        Me.lblNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Lime
        Me.lblNote.Location = New System.Drawing.Point(204, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(492, 19)
        Me.lblNote.TabIndex = 3
        Me.lblNote.Text = "Double click Selection Region(Right click anywhere Cancel)"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNote.Visible = False
        '
        'TimerNote
        '
        Me.TimerNote.Interval = 200
        '
        'PanelButton
        '
        Me.PanelButton.Controls.Add(Me.btnCancel)
        Me.PanelButton.Controls.Add(Me.btnOK)
        Me.PanelButton.Location = New System.Drawing.Point(298, 416)
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(160, 23)
        Me.PanelButton.TabIndex = 4
        Me.PanelButton.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.Yellow
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Olive
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(85, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.Yellow
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Olive
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(8, 0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'PanelAreaInfo
        '
        Me.PanelAreaInfo.BackColor = System.Drawing.Color.Yellow
        Me.PanelAreaInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAreaInfo.Controls.Add(Me.cmbSize)
        Me.PanelAreaInfo.Controls.Add(Me.Label4)
        Me.PanelAreaInfo.Controls.Add(Me.Label3)
        Me.PanelAreaInfo.Controls.Add(Me.nudHeight)
        Me.PanelAreaInfo.Controls.Add(Me.nudWidth)
        Me.PanelAreaInfo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanelAreaInfo.Location = New System.Drawing.Point(90, 114)
        Me.PanelAreaInfo.Name = "PanelAreaInfo"
        Me.PanelAreaInfo.Size = New System.Drawing.Size(341, 29)
        Me.PanelAreaInfo.TabIndex = 5
        Me.PanelAreaInfo.Visible = False
        '
        'cmbSize
        '
        Me.cmbSize.BackColor = System.Drawing.Color.White
        Me.cmbSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSize.FormattingEnabled = True
        Me.cmbSize.Location = New System.Drawing.Point(165, 4)
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(171, 21)
        Me.cmbSize.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(93, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "x"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Size:"
        '
        'nudHeight
        '
        Me.nudHeight.AutoSize = True
        Me.nudHeight.BackColor = System.Drawing.Color.White
        Me.nudHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudHeight.Location = New System.Drawing.Point(111, 4)
        Me.nudHeight.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(51, 21)
        Me.nudHeight.TabIndex = 6
        Me.nudHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudHeight.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'nudWidth
        '
        Me.nudWidth.AutoSize = True
        Me.nudWidth.BackColor = System.Drawing.Color.White
        Me.nudWidth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudWidth.Location = New System.Drawing.Point(41, 4)
        Me.nudWidth.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(51, 21)
        Me.nudWidth.TabIndex = 5
        Me.nudWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWidth.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'TimerOpacity
        '
        Me.TimerOpacity.Interval = 1
        '
        'UC_ResizeControl1
        '
        Me.UC_ResizeControl1.BackColor = System.Drawing.Color.Maroon
        Me.UC_ResizeControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_ResizeControl1.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.UC_ResizeControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UC_ResizeControl1.Location = New System.Drawing.Point(89, 143)
        Me.UC_ResizeControl1.Name = "UC_ResizeControl1"
        Me.UC_ResizeControl1.ParentPanel = Me
        Me.UC_ResizeControl1.Size = New System.Drawing.Size(369, 272)
        Me.UC_ResizeControl1.SquareColor = System.Drawing.Color.Red
        Me.UC_ResizeControl1.SquareSize = New System.Drawing.Size(10, 10)
        Me.UC_ResizeControl1.TabIndex = 1
        Me.UC_ResizeControl1.Visible = False
        '
        'frmScreenSelect
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(860, 675)
        Me.Controls.Add(Me.PanelAreaInfo)
        Me.Controls.Add(Me.PanelButton)
        Me.Controls.Add(Me.UC_ResizeControl1)
        Me.Controls.Add(Me.lblNote)
        Me.Cursor = System.Windows.Forms.Cursors.Cross
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScreenSelect"
        Me.Opacity = 0.0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmScreenSelect"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Maroon
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelButton.ResumeLayout(False)
        Me.PanelAreaInfo.ResumeLayout(False)
        Me.PanelAreaInfo.PerformLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UC_ResizeControl1 As UC_Screen_ResizeControl
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents TimerNote As System.Windows.Forms.Timer
    Friend WithEvents PanelButton As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PanelAreaInfo As System.Windows.Forms.Panel
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSize As System.Windows.Forms.ComboBox
    Friend WithEvents TimerOpacity As System.Windows.Forms.Timer
End Class
