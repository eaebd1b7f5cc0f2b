' Stand-in for the shape controls of the Visual Basic Power Packs
' (Microsoft.VisualBasic.PowerPacks.Vs.dll), which are not on this machine. A ShapeContainer is a
' Control that fills its parent and paints the shapes in its Shapes list, in list order; a shape
' is a component holding its bounds, border and fill. A change to a shape repaints its container.
' As in the Power Packs, a shape's BackColor shows only through an opaque back style, which these
' shapes do not have, so it is kept but not painted: the fill (FillStyle, FillColor) is.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks
    ''' <summary>
    ''' How the inside of a shape is filled.
    ''' </summary>
    Public Enum FillStyle
        ''' <summary>Not filled.</summary>
        Transparent = 0
        ''' <summary>Filled with FillColor.</summary>
        Solid = 1
    End Enum

    ''' <summary>
    ''' Base of every shape: name, border and visibility.
    ''' </summary>
    Public MustInherit Class Shape
        Inherits Component

        Private _name As String = ""
        Private _borderColor As Color = SystemColors.WindowText
        Private _borderStyle As DashStyle = DashStyle.Solid
        Private _borderWidth As Integer = 1
        Private _visible As Boolean = True
        Private _selectionColor As Color = SystemColors.Highlight
        Private _parent As ShapeContainer

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = If(value, "")
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Repaint()
            End Set
        End Property

        ''' <summary>
        ''' Dash pattern of the border (Custom draws a solid line).
        ''' </summary>
        Public Property BorderStyle As DashStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As DashStyle)
                _borderStyle = value
                Repaint()
            End Set
        End Property

        ''' <summary>
        ''' Thickness of the border in pixels; 0 draws no border.
        ''' </summary>
        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = Math.Max(0, value)
                Repaint()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Repaint()
            End Set
        End Property

        ''' <summary>
        ''' The colour of the selection mark the Power Packs draw round a focused shape. These
        ''' shapes take no focus, so it is kept only.
        ''' </summary>
        Public Property SelectionColor As Color
            Get
                Return _selectionColor
            End Get
            Set(ByVal value As Color)
                _selectionColor = value
            End Set
        End Property

        ''' <summary>
        ''' The container whose Shapes list holds this shape, or Nothing.
        ''' </summary>
        Public ReadOnly Property Parent As ShapeContainer
            Get
                Return _parent
            End Get
        End Property

        Friend Sub SetParent(ByVal container As ShapeContainer)
            _parent = container
        End Sub

        Protected Sub Repaint()
            If _parent IsNot Nothing Then _parent.RepaintShapes()
        End Sub

        Friend MustOverride Sub Paint(ByVal g As Graphics)

        Friend Function MakeBorderPen() As Pen
            If _borderWidth <= 0 OrElse _borderColor.A = 0 Then Return Nothing
            Dim pen As New Pen(_borderColor, _borderWidth)
            If _borderStyle <> DashStyle.Custom Then pen.DashStyle = _borderStyle
            Return pen
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _parent IsNot Nothing Then _parent.Shapes.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A shape with a bounding rectangle and a fill.
    ''' </summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private _location As Point = Point.Empty
        Private _size As New Size(75, 23)
        Private _backColor As Color = SystemColors.Control
        Private _fillColor As Color = Color.Black
        Private _fillGradientColor As Color = Color.LightGray
        Private _fillStyle As FillStyle = FillStyle.Transparent

        ''' <summary>
        ''' Top-left corner in the container's coordinates.
        ''' </summary>
        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(ByVal value As Point)
                _location = value
                Repaint()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(ByVal value As Size)
                _size = New Size(Math.Max(0, value.Width), Math.Max(0, value.Height))
                Repaint()
            End Set
        End Property

        ''' <summary>
        ''' Kept only; see the note at the top of this file.
        ''' </summary>
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Repaint()
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(ByVal value As Color)
                _fillColor = value
                Repaint()
            End Set
        End Property

        ''' <summary>
        ''' Second colour of a gradient fill. These shapes fill in one colour, so it is kept only.
        ''' </summary>
        Public Property FillGradientColor As Color
            Get
                Return _fillGradientColor
            End Get
            Set(ByVal value As Color)
                _fillGradientColor = value
                Repaint()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(ByVal value As FillStyle)
                _fillStyle = value
                Repaint()
            End Set
        End Property

        Friend ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_location, _size)
            End Get
        End Property

        Friend Function MakeFillBrush() As Brush
            If _fillStyle = FillStyle.Solid AndAlso _fillColor.A > 0 Then Return New SolidBrush(_fillColor)
            Return Nothing
        End Function
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Friend Overrides Sub Paint(ByVal g As Graphics)
            Dim r As Rectangle = Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using brush As Brush = MakeFillBrush()
                If brush IsNot Nothing Then g.FillRectangle(brush, r)
            End Using
            Using pen As Pen = MakeBorderPen()
                If pen IsNot Nothing Then g.DrawRectangle(pen, r)
            End Using
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Sub Paint(ByVal g As Graphics)
            Dim r As Rectangle = Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim mode As SmoothingMode = g.SmoothingMode
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using brush As Brush = MakeFillBrush()
                If brush IsNot Nothing Then g.FillEllipse(brush, r)
            End Using
            Using pen As Pen = MakeBorderPen()
                If pen IsNot Nothing Then g.DrawEllipse(pen, r)
            End Using
            g.SmoothingMode = mode
        End Sub
    End Class

    ''' <summary>
    ''' The shapes of a ShapeContainer. Adding a shape makes the container its Parent (and takes
    ''' it out of any other container); removing it clears Parent.
    ''' </summary>
    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            If shapes Is Nothing Then Return
            For Each s As Shape In shapes
                If s IsNot Nothing Then Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            If item.Parent Is _owner Then Return
            If item.Parent IsNot Nothing Then item.Parent.Shapes.Remove(item)
            MyBase.InsertItem(Math.Min(index, Count), item)
            item.SetParent(_owner)
            _owner.RepaintShapes()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Shape)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim old As Shape = Me(index)
            MyBase.RemoveItem(index)
            old.SetParent(Nothing)
            _owner.RepaintShapes()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s As Shape In Me
                s.SetParent(Nothing)
            Next
            MyBase.ClearItems()
            _owner.RepaintShapes()
        End Sub
    End Class

    ''' <summary>
    ''' A control that fills its parent and paints its shapes over its background.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly _shapes As ShapeCollection

        Public Sub New()
            _shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.Selectable, False)
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _shapes
            End Get
        End Property

        Friend Sub RepaintShapes()
            If IsDisposed Then Return
            Try
                If InvokeRequired Then
                    BeginInvoke(New MethodInvoker(AddressOf Invalidate))
                Else
                    Invalidate()
                End If
            Catch ex As InvalidOperationException
                ' The handle went away between the check and the call.
            End Try
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In _shapes
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                For Each s As Shape In New List(Of Shape)(_shapes)
                    s.Dispose()
                Next
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
