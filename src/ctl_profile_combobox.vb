Imports System.ComponentModel

''' <summary>
''' The profile field of the Convert tab: shows the chosen profile and preset like a drop-down box.
''' A click raises SelectedIndexChanged, on which the tab opens or closes the profile list
''' (ctl_profile); ChangeSelectedIndex shows the profile and preset chosen there.
''' </summary>
<DefaultEvent("SelectedIndexChanged")>
Public Class ctl_profile_combobox
    Inherits UserControl

    ''' <summary>
    ''' Raised on every click without changing anything here; the handler decides whether to open or
    ''' close the list.
    ''' </summary>
    Public Event SelectedIndexChanged()

    ''' <summary>
    ''' The shown choice; these fields are only read by OnPaint.
    ''' </summary>
    Private _profile As Converter.Profile.ProfileInfo = Nothing
    Private _preset As Converter.Profile.Preset = Nothing
    Private _hover As Boolean = False

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.Size = New Size(300, 20)
    End Sub

    Public Property Profile As Converter.Profile.ProfileInfo
        Get
            Return _profile
        End Get
        Set(ByVal value As Converter.Profile.ProfileInfo)
            ' Each setter repaints so the field shows the new value at once.
            _profile = value
            Invalidate()
        End Set
    End Property

    Public Property Preset As Converter.Profile.Preset
        Get
            Return _preset
        End Get
        Set(ByVal value As Converter.Profile.Preset)
            _preset = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Shows profile and preset as the current choice. It raises no event.
    ''' </summary>
    Public Sub ChangeSelectedIndex(ByVal profile As Converter.Profile.ProfileInfo, ByVal preset As Converter.Profile.Preset)
        ' Sets both fields together and repaints once, without raising SelectedIndexChanged.
        _profile = profile
        _preset = preset
        Invalidate()
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        ' Base OnClick runs first, so ordinary Click handlers fire before SelectedIndexChanged.
        RaiseEvent SelectedIndexChanged()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        _hover = True
        ' The hover state changes only the arrow color.
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        _hover = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        ' Repaint, because both the text and the arrow turn gray while the control is disabled.
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            Dim g As Graphics = e.Graphics
            Using b As New SolidBrush(Me.BackColor)
                g.FillRectangle(b, Me.ClientRectangle)
            End Using
            Dim text As String = ""
            If _profile IsNot Nothing Then
                text = _profile.Name
                ' A profile named MP4 with a preset named HD shows "MP4 - HD"; with no profile the
                ' field stays blank.
                If _preset IsNot Nothing Then text &= " - " & _preset.PresetName
            End If
            ' Space is kept free for the arrow: in a 300-pixel field with Padding.Right = 0 the
            ' text gets x = 4 and a width of 300 - 16 - 4 = 280, ending in an ellipsis if it is
            ' too long.
            Dim arrowWidth As Integer = 16 + Me.Padding.Right
            Dim textRect As New Rectangle(4, 0, Math.Max(0, Me.Width - arrowWidth - 4), Me.Height)
            Dim fore As Color = If(Me.Enabled, Me.ForeColor, SystemColors.GrayText)
            TextRenderer.DrawText(g, text, Me.Font, textRect, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)

            ' The drop-down arrow at the right end.
            Dim cx As Integer = Me.Width - Me.Padding.Right - 9
            ' In the default 300x20 field cx = 291 and cy = 10, so the triangle runs from (287, 8)
            ' and (296, 8) down to (291, 13).
            Dim cy As Integer = Me.Height \ 2
            ' The arrow is gray when disabled, otherwise it uses the hover color under the mouse
            ' and dark gray the rest of the time.
            Dim arrowColor As Color = If(Not Me.Enabled, SystemColors.GrayText, If(_hover, Color.FromArgb(35, 115, 166), Color.FromArgb(64, 64, 64)))
            Using b As New SolidBrush(arrowColor)
                g.FillPolygon(b, New Point() {New Point(cx - 4, cy - 2), New Point(cx + 5, cy - 2), New Point(cx, cy + 3)})
            End Using
        Catch ex As Exception
            ' Errors are logged so they do not leave the paint handler.
            Tools.log(ex.ToString, True)
        End Try
    End Sub
End Class
