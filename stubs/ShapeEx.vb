' Stand-in for the third-party shape control: an ellipse filled with FillColor.

Namespace WindowsExtendedControls

    Public Class ShapeEx
        Inherits Control

        Private fill As Color = Color.Red

        Public Property FillColor As Color
            Get
                Return fill
            End Get
            Set(ByVal value As Color)
                fill = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            Using brush As New SolidBrush(fill)
                e.Graphics.FillEllipse(brush, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

End Namespace
