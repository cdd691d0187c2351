''' <summary>
''' Holds one polygon as a list of points together with its fill, gradient and border settings, and
''' draws it onto a Graphics. Path turns the point list into a closed GraphicsPath. PaintMe fills
''' that path with either a linear gradient or a solid brush and then outlines it with a pen.
''' ShiftPoints moves every point and raises LocationChanged. Clone builds a separate copy of the
''' settings and points.
''' </summary>
<Serializable>
Public Class CShape
    Public Event LocationChanged(sender As Object)
    Private _name As String
    Enum GradDir
        LTtoRB
        RTtoLB
        RBtoLT
        LBtoRT
        LeftToRight
        TopToBottom
        BottomtoTop
        RightToLeft
    End Enum
    ''' <summary>
    ''' Vertices in drawing order. Reading Path appends the first vertex again when the list is not
    ''' already closed, so this list can grow by one point.
    ''' </summary>
    Private pts As New List(Of Point)
    Private _cselected As Boolean
    Private _fillColor As Color = Color.Gold
    Private _grad2Color As Color = Color.SaddleBrown

    Private _pth As Drawing2D.GraphicsPath
    Private _bordColor As Color = Color.Black
    Private _bordSize As Integer = 2
    Private _fill As Boolean
    Private _bord As Boolean
    Private _gradDir As GradDir
    Private _hasGrad As Boolean
    ''' <summary>
    ''' Kept between paints so the previous gradient brush can be disposed before a new one is
    ''' built, leaving at most one held per shape.
    ''' </summary>
    Private gradBrush As Drawing2D.LinearGradientBrush
    ''' <summary>
    ''' Stored and copied by Clone but never read by PaintMe, whose local Angle variable hides this
    ''' property.
    ''' </summary>
    Private _Angle As Integer
    Public Property Angle() As Integer
        Get
            Return _Angle
        End Get
        Set(value As Integer)
            _Angle = value
        End Set
    End Property

    Public Property Grad2Color() As Color
        Get
            Return _grad2Color
        End Get
        Set(ByVal value As Color)
            _grad2Color = value
        End Set
    End Property
    Public Property GradDirection() As GradDir
        Get
            Return _gradDir
        End Get
        Set(ByVal value As GradDir)
            _gradDir = value
        End Set
    End Property
    Public Property HasGradient() As Boolean
        Get
            Return _hasGrad
        End Get
        Set(ByVal value As Boolean)
            _hasGrad = value
        End Set
    End Property
    Public Property Border() As Boolean
        Get
            Return _bord
        End Get
        Set(ByVal value As Boolean)
            _bord = value
        End Set
    End Property
    Public Property Fill() As Boolean
        Get
            Return _fill
        End Get
        Set(ByVal value As Boolean)
            _fill = value
        End Set
    End Property

    Public Property BorderSize() As Integer
        Get
            Return _bordSize
        End Get
        Set(ByVal value As Integer)
            _bordSize = value
        End Set
    End Property
    Public Property BorderColor() As Color
        Get
            Return _bordColor
        End Get
        Set(ByVal value As Color)
            _bordColor = value
        End Set
    End Property

    Public Property Path() As Drawing2D.GraphicsPath
        Get
            ' Builds a fresh path from the points on each read and needs at least one point,
            ' because with an empty list pts(0) throws. Example: points (0,0),(10,0),(10,10) gain
            ' a fourth point (0,0), so the lines form a closed triangle.
            _pth = New Drawing2D.GraphicsPath
            If pts(0) <> pts(pts.Count - 1) Then
                pts.Add(pts(0))
            End If
            _pth.AddLines(pts.ToArray)
            Return _pth
        End Get
        Set(ByVal value As Drawing2D.GraphicsPath)
            _pth = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a new brush on each read. The caller owns it, and PaintMe disposes it through Using.
    ''' </summary>
    Public ReadOnly Property FillBrush() As Object
        Get
            Return New SolidBrush(_fillColor)
        End Get
    End Property
    Public Property FillColor() As Color
        Get
            Return _fillColor
        End Get
        Set(ByVal value As Color)
            _fillColor = value
        End Set
    End Property
    Property Selected() As Boolean
        Get
            Return _cselected
        End Get
        Set(ByVal value As Boolean)
            _cselected = value
        End Set
    End Property
    Public Function Bounds() As RectangleF
        ' Uses the points as they stand, without the closing point that Path may add. That point
        ' repeats an existing vertex, so the bounds come out the same either way.
        _pth = New Drawing2D.GraphicsPath
        _pth.AddLines(pts.ToArray)
        Return _pth.GetBounds
    End Function
    Function RotCenter() As PointF
        Dim sz As RectangleF = Bounds()
        ' Takes half the width and height of the bounds, measured from the origin rather than from
        ' the bounds' corner. Bounds at (10,20) sized 40 by 60 give (20,30).
        Return New PointF(sz.Width / 2, sz.Height / 2)
    End Function

    ReadOnly Property Points() As List(Of Point)
        Get
            Return pts
        End Get
    End Property


    Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public Sub ShiftPoints(deltapoint As Point)

        For i As Integer = 0 To pts.Count - 1
            ' Point is a structure, so each moved value is written back through the index. For
            ' example, (10,5) shifted by (3,-2) becomes (13,3).
            pts(i) += deltapoint
        Next
        ' Raised once per call, after all points have moved.
        RaiseEvent LocationChanged(Me)


    End Sub
    Public Sub PaintMe(g As Graphics)
        If Me.Fill Then
            If _hasGrad Then
                Dim Angle As Integer
                ' Maps the direction to a brush angle in degrees, measured clockwise from the x
                ' axis because screen y grows downward. TopToBottom gives 90 and BottomtoTop gives
                ' -90.
                Select Case _gradDir

                    Case GradDir.LeftToRight
                        Angle = 0
                    Case GradDir.RightToLeft
                        Angle = 180
                    Case GradDir.LTtoRB
                        Angle = 45
                    Case GradDir.RBtoLT
                        Angle = 225
                    Case GradDir.RTtoLB
                        Angle = 135
                    Case GradDir.LBtoRT
                        Angle = -45
                    Case GradDir.TopToBottom
                        Angle = 90
                    Case GradDir.BottomtoTop
                        Angle = -90
                End Select

                If gradBrush IsNot Nothing Then gradBrush.Dispose()
                ' The gradient spans the path's bounds and runs from Grad2Color at the start to
                ' FillColor at the end. LeftToRight therefore puts Grad2Color on the left edge.
                gradBrush = New Drawing2D.LinearGradientBrush(Path.GetBounds, _grad2Color, _fillColor, Angle)

                g.FillPath(gradBrush, Path)
            Else
                Using br As Brush = FillBrush
                    g.FillPath(br, Path)
                End Using
            End If
        End If
        ' The border is drawn after the fill, so the outline stays on top.
        If Me.Border Then
            Using p As New Pen(BorderColor, BorderSize)
                g.DrawPath(p, Path)
            End Using
        End If

    End Sub
    Function Clone() As CShape
        ' Copies every setting except Selected. New Point values are added, so the copy's list is
        ' separate from this one.
        Dim p1 As New CShape
        With p1
            .Angle = Me.Angle
            .Border = Me.Border
            .BorderColor = Me.BorderColor
            .BorderSize = Me.BorderSize
            .Fill = Me.Fill
            .FillColor = Me.FillColor
            .Grad2Color = Me.Grad2Color
            .GradDirection = Me.GradDirection
            .HasGradient = Me.HasGradient
            .Name = Name
            For Each pt As Point In Me.Points
                Dim p As New Point(pt.X, pt.Y)
                .Points.Add(p)
            Next
        End With

        Return p1

    End Function
End Class
