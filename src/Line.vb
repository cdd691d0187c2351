' Draws a shape made of parallel horizontal lines spaced GapY apart from the offsets, either
' turned as a whole by RotateAngle or line by line using a stored list of 100 random angles. Most
' setters raise PropertyChanged so listeners can redraw, Name raises NameChanged, and
' MakeThumbnail raises ThumbnailChanged. MakeThumbnail reuses Draw on a 500x500 canvas and shrinks
' the result, and GetXML embeds that preview as Base64 alongside the settings. Line width is held
' twice, as the value the user entered and as the drawn value scaled by Scale; Clone and GetXML
' carry the entered value plus the percentage so the drawn width can be rebuilt.
Imports System.IO
Public Class Line
    Implements IShape
    ''' <summary>
    ''' Small preview image, replaced by MakeThumbnail; while it is Nothing, GetThumbnailSTring
    ''' returns an empty string.
    ''' </summary>
    Private _thumbnail As Image

    Private _lineWidth As Single = 2 '(1 for every 5 off X,Y, 1 for every 100 off X,Y
    Private _Offsetx As Single = 0

    Private _OffsetY As Single = 0

    ''' <summary>
    ''' Vertical distance between consecutive lines and the step of the loop in Draw.
    ''' </summary>
    Private _gapy As Single = 10

    Private _rotangle As Single

    Private _rotRand As Boolean

    ''' <summary>
    ''' Whole-degree angles filled by GenRandomAngles; Draw reads indices 0 to 99 in turn, so the
    ''' list needs 100 entries while RotateRandom is on.
    ''' </summary>
    Private _randomAngles As New List(Of Single)

    Private _lineColor As Color = Color.Blue

    Private _stype As IShape.ShapeType = IShape.ShapeType.Line

    Private _name As String

    Private _isvisible As Boolean = True

    Private rnd As New Random

    ''' <summary>
    ''' Renders the shape on a white 500x500 bitmap, then scales that down into a 36x36 preview so
    ''' the preview matches a full drawing, not a tiny one.
    ''' </summary>
    Private Sub MakeThumbnail() Implements IShape.MakeThumbnail
        Dim thumbnail As Image
        thumbnail = New Bitmap(500, 500)
        Dim g As Graphics
        g = Graphics.FromImage(thumbnail)

        g.FillRectangle(Brushes.White, New Rectangle(0, 0, thumbnail.Width, thumbnail.Height))

        Draw(g, thumbnail.Size)

        ' The previous preview is disposed before being replaced so its bitmap is not left holding
        ' GDI resources.
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        _thumbnail = New Bitmap(36, 36)
        Dim x As Graphics
        x = Graphics.FromImage(_thumbnail)
        x.DrawImage(thumbnail, New Rectangle(0, 0, 36, 36))
        g.Dispose()
        x.Dispose()
        thumbnail.Dispose()
        RaiseEvent ThumbnailChanged(Me)

    End Sub

#Region "Newly Implemented Properties & Methods"
    ''' <summary>
    ''' Setting a width stores it as the entered width and then rescales it; for example 10 at Scale
    ''' 50 gives a drawn width of 50 / 100 * 10 = 5.
    ''' </summary>
    Public Property LineWidth As Single Implements IShape.LineWidth
        Get
            Return _lineWidth
        End Get
        Set(value As Single)
            _lineWidth = value
            _actlineWidth = value
            Scale = _scalePct
        End Set
    End Property

    Public Property FillColor As Color Implements IShape.FillColor
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Color)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Width As Single Implements IShape.Width
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Height As Single Implements IShape.Height
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property OffsetX As Single Implements IShape.OffsetX
        Get
            Return _Offsetx
        End Get
        Set(value As Single)
            _Offsetx = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property OffsetY As Single Implements IShape.OffsetY
        Get
            Return _OffsetY
        End Get
        Set(value As Single)
            _OffsetY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property GapX As Single Implements IShape.GapX
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property GapY As Single Implements IShape.GapY
        Get
            Return _gapy
        End Get
        Set(value As Single)
            _gapy = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property RotateAngle As Single Implements IShape.RotateAngle
        Get
            Return _rotangle
        End Get
        Set(value As Single)
            _rotangle = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property RotateRandom As Boolean Implements IShape.RotateRandom
        Get
            Return _rotRand
        End Get
        Set(value As Boolean)
            _rotRand = value
            ' Angles are only generated when the list is empty, so angles copied by Clone or set
            ' earlier are kept when random rotation is switched back on.
            If value And _randomAngles.Count = 0 Then GenRandomAngles()
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Random.Next excludes its upper bound, so each of the 100 angles is a whole number from -180
    ''' to 179.
    ''' </summary>
    Public Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For i = 1 To 100
            _randomAngles.Add(rnd.Next(-180, 180))
        Next
        RaiseEvent PropertyChanged(Me)

    End Sub

    Public Property GapRandom As Boolean Implements IShape.GapRandom
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Boolean)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Image As Image Implements IShape.Image
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Image)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property SType As IShape.ShapeType Implements IShape.SType
        Get
            Return _stype
        End Get
        Set(value As IShape.ShapeType)
            _stype = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property LineColor As Color Implements IShape.LineColor
        Get
            Return _lineColor
        End Get
        Set(value As Color)
            _lineColor = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property Name As String Implements IShape.Name
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value

            RaiseEvent NameChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Returning the name lets lists and combo boxes that hold shapes show the shape's name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _name
    End Function

    Public Property Thumbnail As Image Implements IShape.Thumbnail
        Get
            Return _thumbnail
        End Get
        Set(value As Image)
            _thumbnail = value
        End Set
    End Property

    Public Property IsVisible As Boolean Implements IShape.IsVisible
        Get
            Return _isvisible
        End Get
        Set(value As Boolean)
            _isvisible = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property DOffsetX As Single Implements IShape.DOffsetX
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property DOffsetY As Single Implements IShape.DOffsetY
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property SweepAngle As Single Implements IShape.SweepAngle
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public ReadOnly Property RandomAngles As List(Of Single) Implements IShape.RandomAngles
        Get
            Return _randomAngles
        End Get
    End Property

    Public Event PropertyChanged(s As IShape) Implements IShape.PropertyChanged

    Public Event NameChanged(s As IShape) Implements IShape.NameChanged

    Public Event ThumbnailChanged(s As IShape) Implements IShape.ThumbnailChanged

    ''' <summary>
    ''' Lines are drawn in a band wider than the canvas so that rotated lines still reach the
    ''' corners; the Graphics state is saved first and restored at the end.
    ''' </summary>
    Public Sub Draw(g As Graphics, canvSize As Size) Implements IShape.Draw
        Dim state = g.Save()
        Dim canvExpandWidth As Integer = 0
        Dim p As New Pen(LineColor, LineWidth) 'pen to draw the line

        If RotateRandom Then
            ' For a 500-wide canvas the band grows by 100 on every side.
            canvExpandWidth = canvSize.Width / 5

        Else
            ' The fixed rotation turns the whole pattern about the canvas centre by moving the
            ' origin there, rotating, and moving it back.
            If Not _rotangle = 0 Then
                g.TranslateTransform(canvSize.Width / 2, canvSize.Height / 2)
                g.RotateTransform(RotateAngle)
                g.TranslateTransform(-canvSize.Width / 2, -canvSize.Height / 2)
                canvExpandWidth = canvSize.Width / 5
            Else
                canvExpandWidth = 0
            End If
        End If
        'starting coords, 0,0
        'ending corods, startingcords, adding Width & Height to XY
        Dim x As Single = OffsetY
        ' With a 500x500 canvas and zero offsets, lines run from x = -100 to 600 and rows start at
        ' y = -100.
        Dim y As Single = OffsetY - canvExpandWidth
        Dim startx As Single = OffsetX - canvExpandWidth
        Dim endx As Single = canvSize.Width + canvExpandWidth

        x = OffsetY - canvExpandWidth
        Dim endy As Single = canvSize.Height + canvExpandWidth

        Dim startpt As New PointF(startx, y)
        Dim endpt As New PointF(endx, y)

        Dim i As Integer = -1 'counter to fetch next random angle

        ' With OffsetY 0 and GapY 10 on a 500x500 canvas, rows are drawn at -100, -90 up to 590,
        ' which is 70 lines; the loop ends only when GapY is positive.
        While x < endy

            ' In random mode each line gets its own rotation about the canvas centre, taken in
            ' turn from the stored angles.
            If _rotRand Then
                g.TranslateTransform(canvSize.Width / 2, canvSize.Height / 2)
                i += 1
                ' The index wraps after 100 lines, so longer patterns repeat the same angle
                ' sequence.
                If i >= 100 Then i = 0
                g.RotateTransform(RandomAngles(i))
                g.TranslateTransform(-canvSize.Width / 2, -canvSize.Height / 2)
                g.DrawLine(p, startpt, endpt)
                ' Clearing the transform after each line keeps the next line's angle from being
                ' added to this one.
                g.ResetTransform()
            Else
                g.DrawLine(p, startpt, endpt)

            End If


            x += GapY

            startpt += New SizeF(0, GapY)
            endpt += New SizeF(0, GapY)

        End While

        ' Restoring undoes the fixed rotation so later drawing on the same Graphics is not turned.
        g.Restore(state)

        p.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a copy that carries every setting the XML stores, and appends "- Copy" to the name.
    ''' </summary>
    Public Function Clone() As IShape Implements IShape.Clone
        Dim line As New Line With {.OffsetX = OffsetX, .OffsetY = OffsetY, .GapY = GapY, .RotateAngle = RotateAngle}
        ' The angles are added before RotateRandom is set, so the setter sees a non-empty list and
        ' keeps them instead of generating new ones.
        line.RandomAngles.AddRange(RandomAngles.ToArray)
        line.RotateRandom = RotateRandom
        ' The entered width is set while the copy is still at Scale 100, then assigning Scale
        ' recomputes the drawn width from it.
        line.LineWidth = ActLineWidth
        line.Scale = Scale
        line.LineColor = LineColor
        line.IsVisible = IsVisible
        line.Name = Name & "- Copy"
        Return line
    End Function

    Public Sub Flip(r As RotateFlipType) Implements IShape.Flip
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Numbers and booleans are turned into text with the current culture, the name is XML-escaped,
    ''' and the entered width and scale are stored separately; empty tags stand for settings this
    ''' shape does not use.
    ''' </summary>
    Public Function GetXML() As String Implements IShape.GetXML
        Try
            Return "<shape type=""line"">" _
                & vbCrLf & "<name>" & Security.SecurityElement.Escape(Name) & "</name>" _
                 & vbCrLf & "<thumbnail>" & GetThumbnailSTring() & "</thumbnail>" _
                 & vbCrLf & "<width></width>" _
                 & vbCrLf & "<height></height>" _
                 & vbCrLf & "<offsetx>" & OffsetX & "</offsetx>" _
                 & vbCrLf & "<offsety>" & OffsetY & "</offsety>" _
                 & vbCrLf & "<altoffsetx></altoffsetx>" _
                 & vbCrLf & "<altoffsety></altoffsety>" _
                 & vbCrLf & "<gapx></gapx>" _
                 & vbCrLf & "<gapy>" & GapY & "</gapy>" _
                 & vbCrLf & "<rotangle>" & RotateAngle & "</rotangle>" _
                 & vbCrLf & "<linecolor>" & LineColor.ToArgb & "</linecolor>" _
                 & vbCrLf & "<linewidth>" & ActLineWidth & "</linewidth>" _
                 & vbCrLf & "<fillcolor></fillcolor>" _
                 & vbCrLf & "<isvisible>" & IsVisible & "</isvisible>" _
                 & vbCrLf & "<image></image>" _
                 & vbCrLf & "<rotrandom>" & RotateRandom & "</rotrandom>" _
                 & vbCrLf & "<randomangles>" & String.Join(",", RandomAngles.ToArray) & "</randomangles>" _
                 & vbCrLf & "<scale>" & _scalePct & "</scale>" _
                 & vbCrLf & "</shape>"

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function

    Private Function GetThumbnailSTring() As String
        If Not _thumbnail Is Nothing Then
            Dim ms As New MemoryStream()
            _thumbnail.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            ' The preview is saved as JPEG and Base64 encoded with line breaks so it can sit as
            ' text inside the thumbnail element.
            Dim sThumb As String = Convert.ToBase64String(ms.ToArray(), Base64FormattingOptions.InsertLineBreaks)
            Return sThumb
        Else
            Return "" 'return empty string
        End If
    End Function

    'allow user to work with a resized line; that is, if the user puts line width=10 and the shape is resized, then the actual line width becomes line width * scale pct of line width (10*50%)
    Dim _scalePct As Integer = 100

#End Region


    Public ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Return _actlineWidth
        End Get
    End Property
    ''' <summary>
    ''' Width as entered by the user, before scaling; only the LineWidth setter changes it.
    ''' </summary>
    Dim _actlineWidth As Single = 2
    Public ReadOnly Property ActHeight As Single Implements IShape.ActHeight
        Get
            Throw New NotImplementedException()
        End Get
    End Property

    Public ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Throw New NotImplementedException()
        End Get
    End Property

    Public Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value

            ' "/" is floating-point division, so Scale 50 with an entered width of 3 gives 1.5,
            ' and Scale 200 gives 6.
            _lineWidth = value / 100 * ActLineWidth
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

End Class
