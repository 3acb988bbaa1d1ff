' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs), which cannot be had
' off Windows. Only the members Form1 calls: a ShapeContainer control that paints its visible
' shapes (lines, filled ovals, rectangle outlines) and repaints when one of them changes.
Imports System.Collections.ObjectModel

Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Enum FillStyle
        Transparent
        Solid
    End Enum

    Public MustInherit Class Shape
        Private _visible As Boolean = True
        Friend Container As ShapeContainer

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        ''' <summary>Asks the container to paint again after a property has changed.</summary>
        Protected Sub Changed()
            If Container IsNot Nothing Then Container.Invalidate()
        End Sub

        Friend MustOverride Sub Paint(g As Graphics)
    End Class

    Public MustInherit Class SimpleShape
        Inherits Shape
        Private _location As Point
        Private _size As Size

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value
                Changed()
            End Set
        End Property

        Protected ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_location, _size)
            End Get
        End Property
    End Class

    Public Class LineShape
        Inherits Shape
        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics)
            g.DrawLine(Pens.Gray, _x1, _y1, _x2, _y2)
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape
        Private _fillColor As Color = Color.Black
        Private _fillStyle As FillStyle = FillStyle.Transparent

        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value
                Changed()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics)
            If _fillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(_fillColor)
                    g.FillEllipse(b, Bounds)
                End Using
            End If
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape
        Private _borderColor As Color = Color.Black
        Private _borderWidth As Integer = 1

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Changed()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(value As Integer)
                _borderWidth = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Paint(g As Graphics)
            If _borderWidth < 1 Then Return
            Using p As New Pen(_borderColor, _borderWidth)
                p.Alignment = System.Drawing.Drawing2D.PenAlignment.Inset
                g.DrawRectangle(p, Bounds)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)
        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Container = _owner
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                If s.Visible Then s.Paint(e.Graphics)
            Next
        End Sub
    End Class
End Namespace
