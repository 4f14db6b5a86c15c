' Stand-in for the Visual Basic Power Packs shapes, which are not to be had here: only the members
' that Form1.Designer.vb uses. A ShapeContainer paints its visible shapes; a visible OvalShape with
' FillStyle Solid is a filled ellipse in FillColor at its Location and Size.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Enum FillStyle
    Transparent
    Solid
End Enum

Public MustInherit Class Shape
    Private _visible As Boolean = True
    Friend Container As ShapeContainer

    Public Property Name As String
    Public Property Location As Point
    Public Property Size As Size

    ' Setting it repaints the container at once.
    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            If Container IsNot Nothing Then Container.Refresh()
        End Set
    End Property

    Friend MustOverride Sub Paint(graphics As Graphics)
End Class

Public Class OvalShape
    Inherits Shape

    Public Property Anchor As AnchorStyles
    Public Property BorderStyle As DashStyle
    Public Property FillColor As Color
    Public Property FillGradientColor As Color
    Public Property FillStyle As FillStyle

    Friend Overrides Sub Paint(graphics As Graphics)
        If FillStyle = FillStyle.Solid Then
            Using brush As New SolidBrush(FillColor)
                graphics.FillEllipse(brush, New Rectangle(Location, Size))
            End Using
        End If
    End Sub
End Class

Public Class ShapeCollection
    Inherits Collection(Of Shape)
    Private ReadOnly _container As ShapeContainer

    Friend Sub New(container As ShapeContainer)
        _container = container
    End Sub

    Public Sub AddRange(shapes As Shape())
        For Each item As Shape In shapes
            item.Container = _container
            Add(item)
        Next
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As ShapeCollection

    Public Sub New()
        Shapes = New ShapeCollection(Me)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each item As Shape In Shapes
            If item.Visible Then item.Paint(e.Graphics)
        Next
    End Sub

    ' The form's autoscaling moves and sizes the shapes with the container.
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        MyBase.ScaleControl(factor, specified)
        For Each item As Shape In Shapes
            item.Location = New Point(CInt(item.Location.X * factor.Width), CInt(item.Location.Y * factor.Height))
            item.Size = New Size(CInt(item.Size.Width * factor.Width), CInt(item.Size.Height * factor.Height))
        Next
    End Sub
End Class
