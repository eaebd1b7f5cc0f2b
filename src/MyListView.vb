''' <summary>
''' A ListView that hosts controls (the progress bars of the download and iTunes lists) on its
''' sub-items. Each embedded control follows its row, not a row number, so it stays on the right
''' cell when rows above it are removed, and it goes away with its row.
''' </summary>
''' <remarks>
''' Positions come from Items(row).SubItems(col).Bounds only. The list raises no event when it
''' scrolls or when rows are removed, so a short timer checks the cells while controls are
''' embedded; resizing and column changes reposition at once.
''' </remarks>
Public Class MyListView
    Inherits ListView

    Private Class EmbeddedControl
        Public Control As Control
        Public Column As Integer
        Public Item As ListViewItem
        Public Dock As DockStyle
    End Class

    Private ReadOnly _embedded As New List(Of EmbeddedControl)
    Private WithEvents _timerLayout As New System.Windows.Forms.Timer With {.Interval = 50}

    ''' <summary>
    ''' Height of the column header. It is measured when the first row sits at the top, and until
    ''' then taken from the font.
    ''' </summary>
    Private _headerHeight As Integer = -1

    ''' <summary>
    ''' Mono draws its scroll bars and header as child windows inside the client area, and an
    ''' embedded control would paint over them; Windows keeps its scroll bars outside it.
    ''' </summary>
    Private Shared ReadOnly isMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' Where a control whose cell is out of view waits. It is moved away rather than hidden: on
    ''' Mono a control first shown after the list has its window ends up behind the rows.
    ''' </summary>
    Private Shared ReadOnly ParkedLocation As New Point(-10000, -10000)

    ''' <summary>
    ''' Puts c on the cell of column col in row row. dock places it inside the cell: Fill takes the
    ''' whole cell, Top/Bottom keep the control's height, Left/Right keep its width, None keeps its
    ''' size at the cell's top-left corner.
    ''' </summary>
    Public Sub AddEmbeddedControl(ByVal c As Control, ByVal col As Integer, ByVal row As Integer, ByVal dock As DockStyle)
        If c Is Nothing Then Throw New ArgumentNullException("c")
        If col < 0 OrElse col >= Me.Columns.Count Then Throw New ArgumentOutOfRangeException("col")
        If row < 0 OrElse row >= Me.Items.Count Then Throw New ArgumentOutOfRangeException("row")

        Dim ec As New EmbeddedControl
        ec.Control = c
        ec.Column = col
        ec.Item = Me.Items(row)
        ec.Dock = dock
        _embedded.Add(ec)

        ' The cell decides the size; the control's own Dock would fight it.
        c.Dock = DockStyle.None
        c.Location = ParkedLocation
        Me.Controls.Add(c)
        AddHandler c.Click, AddressOf embeddedControl_Click

        PlaceEmbeddedControls()
        _timerLayout.Enabled = True
    End Sub

    ''' <summary>
    ''' A click on an embedded control selects its row, as a click on the cell would.
    ''' </summary>
    Private Sub embeddedControl_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each ec As EmbeddedControl In _embedded
                If ec.Control Is sender AndAlso ec.Item.ListView Is Me Then
                    If (Control.ModifierKeys And Keys.Control) = 0 Then Me.SelectedItems.Clear()
                    ec.Item.Selected = True
                    ec.Item.Focused = True
                    Me.Focus()
                    Exit For
                End If
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every embedded control onto its cell, moves away those whose cell is out of view, and
    ''' drops (and disposes) those whose row has been removed from the list.
    ''' </summary>
    Private Sub PlaceEmbeddedControls()
        ' The base constructor already resizes the list, before the fields here are set.
        If _embedded Is Nothing OrElse _timerLayout Is Nothing Then Exit Sub
        Try
            If _embedded.Count = 0 Then
                _timerLayout.Enabled = False
                Exit Sub
            End If

            For i As Integer = _embedded.Count - 1 To 0 Step -1
                Dim ec As EmbeddedControl = _embedded(i)
                If ec.Item.ListView IsNot Me OrElse ec.Control.IsDisposed Then
                    _embedded.RemoveAt(i)
                    RemoveHandler ec.Control.Click, AddressOf embeddedControl_Click
                    If Not ec.Control.IsDisposed Then
                        Me.Controls.Remove(ec.Control)
                        ec.Control.Dispose()
                    End If
                End If
            Next
            If _embedded.Count = 0 Then
                _timerLayout.Enabled = False
                Exit Sub
            End If

            If Me.View <> View.Details Then
                For Each ec As EmbeddedControl In _embedded
                    ec.Control.Location = ParkedLocation
                Next
                Exit Sub
            End If

            Dim viewArea As Rectangle = GetViewArea()
            For Each ec As EmbeddedControl In _embedded
                PlaceEmbeddedControl(ec, viewArea)
            Next
        Catch ex As Exception
            Tools.log(ex.ToString, True)
        End Try
    End Sub

    Private Sub PlaceEmbeddedControl(ByVal ec As EmbeddedControl, ByVal viewArea As Rectangle)
        Dim c As Control = ec.Control
        If ec.Column >= Me.Columns.Count Then
            c.Location = ParkedLocation
            Exit Sub
        End If

        Dim rc As Rectangle
        If ec.Column < ec.Item.SubItems.Count Then
            rc = ec.Item.SubItems(ec.Column).Bounds
            ' On Windows the first sub-item reports the bounds of the whole row.
            If ec.Column = 0 Then rc.Width = Me.Columns(0).Width
        Else
            ' A cell the row has no sub-item for (the iTunes rows end before Progress) lies
            ' under its column header, from the row's left edge.
            Dim x As Integer = ec.Item.Bounds.Left
            For i As Integer = 0 To ec.Column - 1
                x += Me.Columns(i).Width
            Next
            rc = New Rectangle(x, ec.Item.Bounds.Top, Me.Columns(ec.Column).Width, ec.Item.Bounds.Height)
        End If

        ' One pixel is kept free on each side so the grid lines stay visible.
        rc.Inflate(-1, -1)
        Select Case ec.Dock
            Case DockStyle.Top
                rc.Height = Math.Min(rc.Height, c.Height)
            Case DockStyle.Bottom
                rc.Y = rc.Bottom - Math.Min(rc.Height, c.Height)
                rc.Height = Math.Min(rc.Height, c.Height)
            Case DockStyle.Left
                rc.Width = Math.Min(rc.Width, c.Width)
            Case DockStyle.Right
                rc.X = rc.Right - Math.Min(rc.Width, c.Width)
                rc.Width = Math.Min(rc.Width, c.Width)
            Case DockStyle.None
                rc.Size = c.Size
        End Select

        ' A cell cut by the header or the bottom edge is not shown; one cut at the side is
        ' narrowed to what can be seen.
        Dim shown As Rectangle = Rectangle.Intersect(rc, viewArea)
        If rc.Width <= 0 OrElse rc.Height <= 0 OrElse shown.Width <= 0 OrElse shown.Height < rc.Height Then
            If c.Location <> ParkedLocation Then c.Location = ParkedLocation
            Exit Sub
        End If

        If c.Bounds <> shown Then c.Bounds = shown
    End Sub

    ''' <summary>
    ''' The part of the client area where rows are drawn: below the header and, on Mono, left of
    ''' and above the scroll bars.
    ''' </summary>
    Private Function GetViewArea() As Rectangle
        Dim area As Rectangle = Me.ClientRectangle

        Dim header As Integer = 0
        If Me.HeaderStyle <> ColumnHeaderStyle.None Then
            If Me.Items.Count > 0 Then
                Dim top As ListViewItem = Me.TopItem
                If top IsNot Nothing AndAlso top.Index = 0 Then
                    ' With the first row at the top, the header ends where that row begins.
                    _headerHeight = Math.Max(0, top.Bounds.Top)
                End If
            End If
            If _headerHeight < 0 Then
                header = Me.Font.Height + 5
            Else
                header = _headerHeight
            End If
        End If
        area.Y += header
        area.Height -= header

        If isMono AndAlso Me.Items.Count > 0 Then
            Dim contentWidth As Integer = 0
            For Each ch As ColumnHeader In Me.Columns
                contentWidth += ch.Width
            Next
            Dim firstTop As Integer = Me.Items(0).Bounds.Top
            Dim lastBottom As Integer = Me.Items(Me.Items.Count - 1).Bounds.Bottom

            Dim needV As Boolean = firstTop < header OrElse lastBottom > Me.ClientSize.Height
            Dim needH As Boolean = contentWidth > Me.ClientSize.Width - If(needV, SystemInformation.VerticalScrollBarWidth, 0)
            If needH AndAlso Not needV Then
                needV = lastBottom > Me.ClientSize.Height - SystemInformation.HorizontalScrollBarHeight
            End If
            If needV Then area.Width -= SystemInformation.VerticalScrollBarWidth
            If needH Then area.Height -= SystemInformation.HorizontalScrollBarHeight
        End If

        Return area
    End Function

    Private Sub _timerLayout_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timerLayout.Tick
        If Me.Visible AndAlso Me.IsHandleCreated Then PlaceEmbeddedControls()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        PlaceEmbeddedControls()
    End Sub

    Protected Overrides Sub OnColumnWidthChanged(ByVal e As ColumnWidthChangedEventArgs)
        MyBase.OnColumnWidthChanged(e)
        PlaceEmbeddedControls()
    End Sub

    Protected Overrides Sub OnColumnWidthChanging(ByVal e As ColumnWidthChangingEventArgs)
        MyBase.OnColumnWidthChanging(e)
        PlaceEmbeddedControls()
    End Sub

    Protected Overrides Sub OnColumnReordered(ByVal e As ColumnReorderedEventArgs)
        MyBase.OnColumnReordered(e)
        ' The new order applies after this event, so the cells are read once it has.
        If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf PlaceEmbeddedControls))
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        PlaceEmbeddedControls()
    End Sub

    ''' <summary>
    ''' Mono leaves the header and the embedded controls unshown when the rows were added while the
    ''' window was hidden (frmMain loads hidden); an empty update lays the list out again.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If isMono AndAlso Me.Visible AndAlso Me.IsHandleCreated Then
            Me.BeginUpdate()
            Me.EndUpdate()
        End If
        PlaceEmbeddedControls()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _timerLayout IsNot Nothing Then
            _timerLayout.Enabled = False
            _timerLayout.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
