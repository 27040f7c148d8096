' Stand-in for Visual Basic PowerPacks (Microsoft.VisualBasic.PowerPacks), which is not served
' here: a ShapeContainer that draws the outline of each RectangleShape it holds.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Class Shape
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
    End Class

    Public Class RectangleShape
        Inherits Shape
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Shapes As New List(Of Shape)

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each oShape As Shape In Shapes
                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oShape.Location, oShape.Size))
            Next
        End Sub
    End Class

End Namespace
