' Stand-in for the Visual Basic PowerPacks line shapes, which are not to be had here: only what
' frmBuild's designer calls. The container draws each line from X1,Y1 to X2,Y2.

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Anchor As AnchorStyles
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each line As LineShape In Shapes.OfType(Of LineShape)()
                Using pen As New Pen(line.BorderColor, line.BorderWidth)
                    e.Graphics.DrawLine(pen, line.X1, line.Y1, line.X2, line.Y2)
                End Using
            Next
        End Sub
    End Class
End Namespace
