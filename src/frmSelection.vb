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

            lblPause.Text = Lang.btnPause
        End Set
    End Property

    ''' <summary>
    ''' Keep equal to RectangleShape1.BorderWidth so the dashed border stays clear of the captured
    ''' pixels.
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

        ' The form grows by line_width on every side so the frame sits outside the captured area.
        ' A 640x480 rect at (100,50) gives a 646x486 form at (97,47).
        Me.Location = New Point(RectX - line_width, RectY - line_width)

        Me.Size = New Size(RectW + line_width * 2, RectH + line_width * 2)

        With RectangleShape1
            .Location = New Point(1, 1)
            .Size = New Size(Me.Width - line_width, Me.Height - line_width)
        End With
    End Sub
End Class
