' Stand-in for Microsoft.VisualBasic.PowerPacks (Shape, LineShape, ShapeContainer), which no registry serves and
' Mono lacks. A ShapeContainer is a hidden control that paints its shapes on its parent; a LineShape is a one-pixel line.

Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(ByVal g As Graphics)
            g.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        ' Hidden, it draws its lines on its parent, under the parent's controls: a window as large as its parent would
        ' cover them wherever Mono stacks it on top, as when it makes a form's windows anew (ShowInTaskbar).
        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then AddHandler Parent.Paint, AddressOf PaintOnParent
        End Sub

        Private Sub PaintOnParent(ByVal sender As Object, ByVal e As PaintEventArgs)
            e.Graphics.TranslateTransform(Left, Top)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
            e.Graphics.TranslateTransform(-Left, -Top)
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal container As ShapeContainer)
            owner = container
        End Sub

        Public Shadows Sub AddRange(ByVal shapes() As Shape)
            MyBase.AddRange(shapes)
            owner.Invalidate()
        End Sub
    End Class

End Namespace
