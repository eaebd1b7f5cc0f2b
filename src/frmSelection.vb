Imports System.Windows.Forms

Public Class frmSelection
    Dim _isPause As Boolean = False

    Public Property _SelectionRect As System.Drawing.Rectangle

    Public Sub New(ByVal SelectionRect As System.Drawing.Rectangle)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _SelectionRect = SelectionRect

    End Sub

    Public Property isPauseRecording() As Boolean
        Get
            Return _isPause
        End Get
        Set(ByVal value As Boolean)
            _isPause = value

            lblPause.Visible = _isPause
            ' The top strip grows over the area's top-left corner, as wide as the label, to show it
            ' while nothing is recorded; the rest of the area (a tray in it) stays reachable.
            Me.Size = If(_isPause, New Size(lblPause.Right, lblPause.Bottom), New Size(_SelectionRect.Width + line_width * 2, line_width))

            lblPause.Text = Lang.btnPause
        End Set
    End Property

    ''' <summary>
    ''' Thickness of the four strips that frame the captured area from outside.
    ''' </summary>
    Private line_width As Int16 = 3

#Region "Property"

    Public Property SelectionRect As Rectangle
        Get
            Return _SelectionRect
        End Get
        Set(ByVal value As Rectangle)
            _SelectionRect = value
        End Set
    End Property

#End Region

    Private Sub frmSelectionForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '取消窗体投影
        Tools.Shadow.CancelShadow(Me.Handle)

        Me.Icon = My.Resources.logo

        Me.Text = App.Name

        Dim RectX, RectY, RectW, RectH As Int32 'Actual selected region

        If _SelectionRect.Equals(DBNull.Value) Then
            Exit Sub
        End If
        RectX = _SelectionRect.X
        RectY = _SelectionRect.Y
        RectW = _SelectionRect.Width
        RectH = _SelectionRect.Height

        ' The form is the top strip and owns the bottom, left and right strips, all outside the captured
        ' area, which stays uncovered (TransparencyKey is not honoured everywhere).
        ' A 640x480 rect at (100,50) gives a 646x3 form at (97,47).
        Me.Location = New Point(RectX - line_width, RectY - line_width)

        Me.Size = New Size(RectW + line_width * 2, line_width)

        For Each strip As Rectangle In {New Rectangle(RectX - line_width, RectY + RectH, RectW + line_width * 2, line_width), New Rectangle(RectX - line_width, RectY, line_width, RectH), New Rectangle(RectX + RectW, RectY, line_width, RectH)}
            Dim frm As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = strip, .BackColor = Me.BackColor, .ShowInTaskbar = False, .TopMost = True, .Enabled = False}
            Me.AddOwnedForm(frm)
            frm.Show()
        Next
    End Sub

    ''' <summary>
    ''' Closes the frame and its strips; Mono ignores Close on a disabled form.
    ''' </summary>
    Public Shadows Sub Close()
        For Each frm As Form In Me.OwnedForms
            frm.Enabled = True
            frm.Close()
        Next
        Me.Enabled = True
        MyBase.Close()
    End Sub
End Class
