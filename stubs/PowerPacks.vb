' Stand-in for the Visual Basic PowerPacks shapes, which can't be had here: only the members that
' Form1.Designer.vb uses. The container lies behind the form's controls and draws each
' rectangle's border in its BorderColor.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property BorderColor As Color
        Public Property Location As Point
        Public Property Name As String
        Public Property Size As Size
    End Class

    Public Class RectangleShape
        Inherits Shape
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New List(Of Shape)

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As Shape In Shapes
                Using border As New Pen(item.BorderColor)
                    e.Graphics.DrawRectangle(border, New Rectangle(item.Location, item.Size))
                End Using
            Next
        End Sub
    End Class

End Namespace
