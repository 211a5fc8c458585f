' Stand-in for Microsoft.VisualBasic.PowerPacks (no registry serves it): only the members that
' Retr0 Tool's form uses. A ShapeContainer is no window of its own (never Visible), so the mouse
' reaches its parent; it paints its shapes in the parent's Paint event.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks
    Public Enum BackStyle
        Transparent
        Opaque
    End Enum

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            ' Unlike the library's ShapeContainer, which is a visible control over its parent that
            ' takes the mouse for its shapes, this one stays hidden and draws through the parent's
            ' Paint handler added in OnParentChanged.
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then AddHandler Parent.Paint, AddressOf PaintShapes
        End Sub

        ' The form scales its controls to the font that it gets; the shapes follow.
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s As Shape In Shapes
                s.Scale(factor)
            Next
        End Sub

        Private Sub PaintShapes(sender As Object, e As PaintEventArgs)
            e.Graphics.TranslateTransform(Left, Top)
            ' As with controls, the first shape is the front one, so it is drawn last.
            For i As Integer = Shapes.Count - 1 To 0 Step -1
                Shapes(i).Draw(e.Graphics)
            Next
            e.Graphics.ResetTransform()
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                s.Container = Owner
                Add(s)
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Protected Bounds As Rectangle
        Public Property Name As String

        Public Property Location As Point
            Get
                Return Bounds.Location
            End Get
            Set(value As Point)
                Bounds.Location = value
                Container?.Parent?.Invalidate()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return Bounds.Size
            End Get
            Set(value As Size)
                Bounds.Size = value
                Container?.Parent?.Invalidate()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Bounds.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Bounds.Height)
            End Set
        End Property

        Friend Sub Scale(factor As SizeF)
            Location = New Point(CInt(Bounds.X * factor.Width), CInt(Bounds.Y * factor.Height))
            Size = New Size(CInt(Bounds.Width * factor.Width), CInt(Bounds.Height * factor.Height))
        End Sub

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property BackColor As Color
        Public Property BackStyle As BackStyle
        Public Property BorderColor As Color
        Public Property FillGradientColor As Color

        Friend Overrides Sub Draw(g As Graphics)
            If BackStyle = BackStyle.Opaque Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, Bounds)
                End Using
            End If
            Using pen As New Pen(BorderColor)
                g.DrawRectangle(pen, Bounds)
            End Using
        End Sub
    End Class
End Namespace
