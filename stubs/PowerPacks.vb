' Stand-in for Microsoft.VisualBasic.PowerPacks, which can't be had here: a ShapeContainer that
' draws its line shapes on its parent, with only the members MainForm's designer uses.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits UserControl

        Private lShapes As New System.Collections.Generic.List(Of Shape)
        Private oParent As Control

        Public Sub New()
            ' The shapes are drawn on the parent, so the container itself covers none of the
            ' parent's other controls.
            Visible = False
        End Sub

        Public ReadOnly Property Shapes() As System.Collections.Generic.List(Of Shape)
            Get
                Return lShapes
            End Get
        End Property

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If oParent IsNot Nothing Then RemoveHandler oParent.Paint, AddressOf ParentPaint
            oParent = Parent
            If oParent IsNot Nothing Then AddHandler oParent.Paint, AddressOf ParentPaint
        End Sub

        Private Sub ParentPaint(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each s As Shape In lShapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Public Property Name() As String
        Public Property BorderColor() As Color = Color.Black

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1() As Integer
        Public Property Y1() As Integer
        Public Property X2() As Integer
        Public Property Y2() As Integer

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

End Namespace
