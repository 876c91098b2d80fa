' Stand-in for Microsoft.VisualBasic.PowerPacks (not to be had here): just what the designer of
' Dialog2 uses, a container that draws its shapes' borders and passes clicks on to the shape hit.
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Shapes As New List(Of Shape)

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        For Each s As Shape In Shapes
            e.Graphics.DrawRectangle(New Pen(s.BorderColor), New Rectangle(s.Location, s.Size))
        Next
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        For Each s As Shape In Shapes
            If New Rectangle(s.Location, s.Size).Contains(e.Location) Then s.OnClick(e)
        Next
    End Sub
End Class

Public MustInherit Class Shape
    Public BorderColor As Color
    Public Location As Point
    Public Name As String
    Public Size As Size
    Public Event Click As EventHandler

    Friend Sub OnClick(ByVal e As EventArgs)
        RaiseEvent Click(Me, e)
    End Sub
End Class

Public Class RectangleShape
    Inherits Shape
End Class
