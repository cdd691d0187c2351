''' <summary>
''' Tiled like Rect, with a triangle in each tile: its apex at the top middle of the Width by Height
''' box and its base along the bottom.
''' </summary>
Public Class Triangle
    Inherits Rect

    Public Sub New()
        SType = IShape.ShapeType.Triangle
    End Sub

    Protected Overrides Sub DrawTile(g As Graphics, p As Pen)
        Dim pts As PointF() = {New PointF(0, -Me.Height / 2), New PointF(Me.Width / 2, Me.Height / 2), New PointF(-Me.Width / 2, Me.Height / 2)}
        ' As in Rect, only the named Transparent skips the fill.
        If Me.FillColor <> Color.Transparent Then
            Using br As New SolidBrush(Me.FillColor)
                g.FillPolygon(br, pts)
            End Using
        End If
        g.DrawPolygon(p, pts)
    End Sub

    Public Overrides Function Clone() As IShape
        Dim t As New Triangle With {.DOffsetX = Me.DOffsetX, .DOffsetY = Me.DOffsetY, .FillColor = Me.FillColor, .OffsetX = Me.OffsetX, .OffsetY = Me.OffsetY, .GapX = Me.GapX, .GapY = Me.GapY, .Height = Me.ActHeight, .Width = Me.ActWidth, .Name = Me.Name & "- Copy",
        .RotateAngle = Me.RotateAngle, .LineWidth = Me.ActLineWidth, .LineColor = Me.LineColor, .IsVisible = Me.IsVisible, .Scale = Me.Scale}
        ' The angles go in before RotateRandom, so that the setter keeps them.
        t.RandomAngles.AddRange(Me.RandomAngles.ToArray)
        t.RotateRandom = Me.RotateRandom
        Return t
    End Function

    Public Overrides Function GetXML() As String
        Return MyBase.GetXML().Replace("<shape type=""rectangle"">", "<shape type=""triangle"">")
    End Function
End Class
