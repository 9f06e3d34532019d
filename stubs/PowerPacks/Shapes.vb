' Stand-in for the Visual Basic PowerPacks shapes, which no package registry serves: only the members
' that frmLanguage's designer code calls. The container paints the borders of its rectangles.

Public MustInherit Class Shape
    Public Property Name As String
    Friend MustOverride Sub Draw(ByVal g As Graphics)
End Class

Public Class RectangleShape
    Inherits Shape

    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property Location As Point
    Public Property Size As Size

    Friend Overrides Sub Draw(ByVal g As Graphics)
        Using objPen As New Pen(BorderColor)
            g.DrawRectangle(objPen, New Rectangle(Location, Size))
        End Using
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New List(Of Shape)

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each objShape As Shape In Shapes
            objShape.Draw(e.Graphics)
        Next
    End Sub
End Class
