' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, LineShape, Shape): a control that draws its line shapes.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>A shape drawn by the ShapeContainer that holds it.</summary>
    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
        Public MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2) in the container's coordinates.</summary>
    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
        Public Property BorderColor As Color = SystemColors.WindowText

        Public Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Fills its parent and paints its shapes on the parent's background; a line anchored right
    ''' stretches with the container's width.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New List(Of Shape)
        Private lastWidth As Integer

        Public Sub New()
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            If lastWidth > 0 Then
                For Each l As LineShape In Shapes.OfType(Of LineShape)()
                    If (l.Anchor And AnchorStyles.Right) <> 0 Then
                        If (l.Anchor And AnchorStyles.Left) = 0 Then l.X1 += Width - lastWidth
                        l.X2 += Width - lastWidth
                    End If
                Next
            End If
            lastWidth = Width
            MyBase.OnResize(e)
        End Sub
    End Class

End Namespace
