' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had here: only the members
' that the form's designer uses. A ShapeContainer paints the one-pixel outlines of its shapes.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property Location As Point
        Public Property Size As Size
        Public Property BorderColor As Color = Color.Black
    End Class

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New List(Of Shape)

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each shape As RectangleShape In Shapes
                Using pen As New Pen(shape.BorderColor)
                    e.Graphics.DrawRectangle(pen, New Rectangle(shape.Location, shape.Size))
                End Using
            Next
        End Sub
    End Class

End Namespace
