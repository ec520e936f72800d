' Stand-in for the Visual Basic Power Packs shapes, which no package registry serves. It holds
' only what frmNumRen.Designer.vb uses: a ShapeContainer control that paints its shapes, and
' LineShape, which draws a line from (X1, Y1) to (X2, Y2).
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As New List(Of Shape)

        ' The form's automatic scaling moves the shapes with the other controls. Mono scales the
        ' location and the size in two calls, so the shapes follow the location's.
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If (specified And BoundsSpecified.Location) = 0 Then Exit Sub
            For Each myShape As Shape In Shapes
                myShape.Scale(factor)
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each myShape As Shape In Shapes
                myShape.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Public Property Name As String

        Friend MustOverride Sub Draw(g As Graphics)
        Friend MustOverride Sub Scale(factor As SizeF)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            g.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        End Sub

        Friend Overrides Sub Scale(factor As SizeF)
            X1 = CInt(X1 * factor.Width)
            X2 = CInt(X2 * factor.Width)
            Y1 = CInt(Y1 * factor.Height)
            Y2 = CInt(Y2 * factor.Height)
        End Sub
    End Class

End Namespace
