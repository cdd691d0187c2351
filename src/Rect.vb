''' <summary>
''' Rect keeps the settings for a pattern of rectangles that repeat across a canvas, and draws that
''' pattern through Draw, which places each tile and hands it to DrawTile. Each size is stored
''' twice: an unscaled Act value and a working value, which the Scale setter recomputes from the Act
''' value. Most setters raise PropertyChanged. MakeThumbnail renders the pattern and shrinks it into
''' a 36x36 image. GetXML and Clone both carry the Act values together with the scale, so a copy or
''' a saved shape can rebuild the working sizes.
''' </summary>
Public Class Rect

    Implements IShape
    Private _thumbnail As Image
    Private _lineWidth As Single = 1
    Private _Offsetx As Single = 15
    Private _OffsetY As Single = 15
    ''' <summary>
    ''' Extra horizontal shift for even rows (the 2nd, 4th and so on). The next field is an extra
    ''' vertical shift for even columns.
    ''' </summary>
    Private _doffsetx As Single = 0
    Private _doffsety As Single = 0
    Private _gapY As Single = 10
    Private _gapX As Single = 10
    Private _rotangle As Single
    Private _rotRand As Boolean
    ''' <summary>
    ''' Holds the angles Draw uses when RotateRandom is on. Draw cycles through the first 100
    ''' entries across the whole pattern.
    ''' </summary>
    Private _randomAngles As New List(Of Single)
    Private _lineColor As Color = Color.Blue
    Private _stype As IShape.ShapeType = Applications.IShape.ShapeType.Rectangle
    Private _name As String
    Private _width As Single = 30
    Private _heigth As Single = 30
    Private _fillColor As Color = Color.Yellow
    Private _isvisible As Boolean = True
    Private rnd As New Random

    Public Event PropertyChanged(shape As IShape) Implements IShape.PropertyChanged
    Public Event NameChanged(shape As IShape) Implements IShape.NameChanged
    Public Event ThumbnailChanged(shape As IShape) Implements IShape.ThumbnailChanged

    ''' <summary>
    ''' Draws the full pattern at 500x500 on white and then scales it down, so the thumbnail shows
    ''' how the pattern looks in bulk rather than a single tile.
    ''' </summary>
    Private Sub MakeThumbnail() Implements IShape.MakeThumbnail
        Dim img As Image = New Bitmap(500, 500)
        Dim g As Graphics = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, New Rectangle(0, 0, img.Width, img.Height))
        Me.Draw(g, img.Size)
        ' The previous thumbnail is disposed, so a reference to it obtained earlier through
        ' Thumbnail becomes unusable.
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        _thumbnail = New Bitmap(36, 36)

        Dim g1 As Graphics = Graphics.FromImage(_thumbnail)
        g1.DrawImage(img, New Rectangle(0, 0, 36, 36))

        g.Dispose()
        g1.Dispose()
        img.Dispose()
        RaiseEvent ThumbnailChanged(Me)
    End Sub

    Public Property LineWidth As Single Implements IShape.LineWidth
        Get
            Return _lineWidth
        End Get
        Set(value As Single)
            ' Stores the value both as the working width and as the unscaled width, then applies
            ' the current scale again. At Scale 200, setting 2 leaves LineWidth at 4.
            _lineWidth = value
            _actlineWidth = value
            Me.Scale = Me._scalePct
        End Set
    End Property

    Public Property FillColor As Color Implements IShape.FillColor
        Get
            Return _fillColor
        End Get
        Set(value As Color)
            _fillColor = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property Width As Single Implements IShape.Width
        Get
            Return _width
        End Get
        Set(value As Single)
            ' Same pattern as LineWidth. At Scale 50, setting 30 keeps ActWidth at 30 and makes
            ' Width 15. The Scale setter raises PropertyChanged.
            _width = value

            _actWidth = value
            Me.Scale = Me._scalePct

        End Set
    End Property

    Public Property Height As Single Implements IShape.Height
        Get
            Return _heigth
        End Get
        Set(value As Single)
            _heigth = value

            _actHeight = value
            Me.Scale = Me._scalePct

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
            Return _gapX
        End Get
        Set(value As Single)
            _gapX = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property GapY As Single Implements IShape.GapY
        Get
            Return _gapY
        End Get
        Set(value As Single)
            _gapY = value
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
            ' New angles are generated only when the list is empty, so switching random rotation
            ' off and on again keeps the same pattern.
            If value And _randomAngles.Count = 0 Then
                GenRandomAngles()
            End If
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Replaces the list with 100 whole-number angles from 0 to 359, because the upper bound of
    ''' Next is exclusive.
    ''' </summary>
    Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For x As Integer = 1 To 100
            _randomAngles.Add(rnd.Next(0, 360))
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
    ''' Returns Nothing until Name is set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _name
    End Function

    Public Property Thumbnail As Image Implements IShape.Thumbnail
        Get
            Return _thumbnail
        End Get
        Set(value As Image)
            ' Unlike most setters, this one raises no event and does not dispose the previous
            ' image.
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
            Return _doffsetx
        End Get
        Set(value As Single)
            ' This setter and the DOffsetY setter raise no PropertyChanged, so a change only
            ' appears at the next redraw.
            _doffsetx = value
        End Set
    End Property

    Public Property DOffsetY As Single Implements IShape.DOffsetY
        Get
            Return _doffsety
        End Get
        Set(value As Single)
            _doffsety = value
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

    ''' <summary>
    ''' Returns the live list, so changes made by callers alter the angles Draw uses. Clone relies
    ''' on this to fill the copy's list.
    ''' </summary>
    Public ReadOnly Property RandomAngles As List(Of Single) Implements IShape.RandomAngles
        Get
            Return _randomAngles
        End Get
    End Property

    ''' <summary>
    ''' Walks rows from OffsetY and columns from OffsetX. For each tile it moves and rotates g to
    ''' the tile centre, calls DrawTile, then resets the transform. Any transform g had on entry is
    ''' therefore lost after the first tile.
    ''' </summary>
    Public Sub Draw(g As Graphics, canvSize As Size) Implements IShape.Draw
        Dim p As New Pen(LineColor, LineWidth)

        Dim y As Single = OffsetY
        Dim l1 As Single
        ' Point takes whole numbers, so fractional offsets are rounded to pixels.
        Dim p1 As Point = New Point(OffsetX, OffsetY)
        Dim w1 As Single = canvSize.Width
        Dim h1 As Single = canvSize.Height
        ' A non-square tile at a positive fixed angle, or any random rotation, extends the loop
        ' limits by 200 past the right and bottom edges, which adds extra rows and columns there.
        ' Squares, and negative angles, do not extend the limits.
        If (Me.RotateAngle > 0 And Not Me.Width = Me.Height) Or Me.RotateRandom Then
            w1 += 200
            h1 += 200
        End If
        Dim row As Integer = 0
        Dim col As Integer = 0
        ' Starts at -1 so the first increment selects index 0. The counter is not reset per row,
        ' so the angles continue from row to row and wrap after index 99.
        Dim ang As Integer = -1
        While y < h1

            col = 0
            l1 = OffsetX
            row += 1
            ' Example: with OffsetX 15 and DOffsetX 10, odd rows start at x 15 and even rows at x
            ' 25.
            If row Mod 2 = 0 Then
                l1 = OffsetX + DOffsetX
                p1 = New Point(OffsetX + DOffsetX, y)
            Else
                p1 = New Point(OffsetX, y)
            End If
            While l1 < w1
                col += 1
                ' Even columns are pushed down by DOffsetY, which staggers each row.
                If col Mod 2 = 0 Then
                    g.TranslateTransform(p1.X, p1.Y + DOffsetY)
                Else
                    g.TranslateTransform(p1.X, p1.Y)
                End If
                If Me.RotateRandom Then
                    ang += 1
                    If ang >= 100 Then
                        ang = 0
                    End If

                    g.RotateTransform(Me.RandomAngles(ang))
                Else
                    g.RotateTransform(Me.RotateAngle)
                End If
                DrawTile(g, p)

                g.ResetTransform()
                If col Mod 2 = 0 Then
                    ' Each tile advances by Width plus GapX. With Width 30 and GapX 10, the tile
                    ' centres fall at 15, 55, 95 and so on, until the position reaches w1.
                    l1 += Me.GapX + Me.Width
                    p1 += New Point(Me.GapX + Me.Width, 0)
                Else
                    l1 += Me.GapX + Me.Width
                    p1 += New Point(Me.GapX + Me.Width, 0)
                End If
            End While

            ' Rows advance by Height plus GapY. With the defaults, rows sit at y 15, 55, 95 and so
            ' on, until y reaches h1.
            y += Me.GapY + Me.Height
        End While

        p.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one tile centred on the origin of g.
    ''' </summary>
    Protected Overridable Sub DrawTile(g As Graphics, p As Pen)
        ' Because the tile sits on the origin, Draw's rotation turns it about its own centre.
        ' Transparent skips the fill, but the outline is drawn either way. Half sizes are rounded
        ' into Point, so a width of 31 starts at -16. Overriding this method changes the tile
        ' shape but keeps Draw's layout.
        If Me.FillColor <> Color.Transparent Then
            Using br As New SolidBrush(Me.FillColor)
                g.FillRectangle(br, New Rectangle(New Point(-Me.Width / 2, -Me.Height / 2), New Size(Me.Width, Me.Height)))
            End Using
            g.DrawRectangle(p, New Rectangle(New Point(-Me.Width / 2, -Me.Height / 2), New Size(Me.Width, Me.Height)))
        Else
            g.DrawRectangle(p, New Rectangle(New Point(-Me.Width / 2, -Me.Height / 2), New Size(Me.Width, Me.Height)))
        End If
    End Sub

    Public Overridable Function Clone() As IShape Implements IShape.Clone
        ' Passes the Act values, and Scale last, so the copy's working sizes are rescaled from the
        ' originals instead of being scaled twice.
        Dim r As New Rect With {.DOffsetX = Me.DOffsetX, .DOffsetY = Me.DOffsetY, .FillColor = Me.FillColor, .OffsetX = Me.OffsetX, .OffsetY = Me.OffsetY, .GapX = Me.GapX, .GapY = Me.GapY, .Height = Me.ActHeight, .Width = Me.ActWidth, .Name = Me.Name & "- Copy",
        .RotateAngle = Me.RotateAngle, .LineWidth = Me.ActLineWidth, .LineColor = Me.LineColor, .IsVisible = Me.IsVisible, .Scale = Me.Scale}
        ' The angles are copied before RotateRandom is set, so the setter sees a non-empty list
        ' and keeps the same angles instead of generating new ones.
        r.RandomAngles.AddRange(Me.RandomAngles.ToArray)
        r.RotateRandom = Me.RotateRandom
        Return r
    End Function

    Sub Flip(r As RotateFlipType) Implements IShape.Flip
        Throw New NotImplementedException()
    End Sub
    ''' <summary>
    ''' Builds the XML by joining strings, and only Name is escaped. Numbers and Booleans are
    ''' written in the current culture's format. Colors are stored as ARGB integers, and the random
    ''' angles as a comma-separated list. If an exception is caught, the function returns Nothing.
    ''' </summary>
    Overridable Function GetXML() As String Implements IShape.GetXML
        Try
            Return "<shape type=""rectangle"">
<name>" & Security.SecurityElement.Escape(Name) & "</name>
<thumbnail>" & GetThumbnailSTring() & "</thumbnail>
<width>" & Me.ActWidth & "</width>
<height>" & Me.ActHeight & "</height>
<offsetx>" & Me.OffsetX & "</offsetx>
<offsety>" & Me.OffsetY & "</offsety>
<altoffsetx>" & Me.DOffsetX & "</altoffsetx>
<altoffsety>" & Me.DOffsetY & "</altoffsety>
<gapx>" & Me.GapX & "</gapx>
<gapy>" & Me.GapY & "</gapy>
<sweepangle></sweepangle>
<rotangle>" & Me.RotateAngle & "</rotangle>
<linecolor>" & Me.LineColor.ToArgb & "</linecolor>
<linewidth>" & Me.ActLineWidth & "</linewidth>
<fillcolor>" & Me.FillColor.ToArgb & "</fillcolor>
<isvisible>" & Me.IsVisible & "</isvisible>
<image></image>
<rotrandom>" & Me.RotateRandom & "</rotrandom>
<randomangles>" & String.Join(",", Me.RandomAngles.ToArray) & "</randomangles>
<scale>" & Me._scalePct & "</scale>
</shape>"
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Encodes the thumbnail as JPEG in Base64 with line breaks inserted. Returns an empty string
    ''' when there is no thumbnail.
    ''' </summary>
    Private Function GetThumbnailSTring() As String
        If Not _thumbnail Is Nothing Then
            Dim ms As New IO.MemoryStream

            _thumbnail.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            Return Convert.ToBase64String(ms.ToArray, Base64FormattingOptions.InsertLineBreaks)

        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' The unscaled sizes are stored as Object and converted to Single when read. The width and
    ''' height fields start as the Integer 30.
    ''' </summary>
    Dim _actlineWidth As Object = 1.0F
    ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Return _actlineWidth
        End Get
    End Property
    Dim _actHeight As Object = 30
    ReadOnly Property ActHeight As Single Implements IShape.ActHeight
        Get
            Return _actHeight
        End Get
    End Property
    Dim _actWidth As Object = 30
    ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Return _actWidth
        End Get
    End Property

    ''' <summary>
    ''' Percentage applied to the unscaled sizes; 100 means no scaling.
    ''' </summary>
    Dim _scalePct As Integer = 100
    Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value
            ' Working values are always recomputed from the Act values, so repeated scaling does
            ' not drift. Example: Scale 150 with ActWidth 30 and ActLineWidth 1 gives Width 45 and
            ' LineWidth 1.5. Scale 0 sets all three to zero.
            _lineWidth = (value / 100) * ActLineWidth
            _width = (value / 100) * ActWidth
            _heigth = (value / 100) * ActHeight
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

End Class
