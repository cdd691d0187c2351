
''' <summary>
''' Tiles a canvas with a grid of ellipses drawn through GDI+ transforms, and writes its settings
''' out as an XML fragment. Width, Height and LineWidth each keep an unscaled value in an _act field
''' and a drawn value that the Scale setter recomputes from it, so those setters store the unscaled
''' value and then reapply the current percentage. Draw walks rows and columns from the offsets,
''' stepping by size plus gap, and turns each cell either by one fixed angle or by the next entry of
''' a stored list of random angles. Most setters raise PropertyChanged, Name raises NameChanged, and
''' MakeThumbnail renders Draw into a bitmap, shrinks it and raises ThumbnailChanged.
''' </summary>
Public Class Circle
    Implements IShape
    Private _thumbnail As Image
    ''' <summary>
    ''' Drawn line width after scaling; the unscaled width lives in _actlineWidth.
    ''' </summary>
    Private _lineWidth As Single = 1
    Private _Offsetx As Single = 15
    Private _OffsetY As Single = 15
    ''' <summary>
    ''' Stagger amounts: DOffsetX shifts every even row right and DOffsetY shifts every even column
    ''' down.
    ''' </summary>
    Private _doffsetX As Single = 0
    Private _doffsetY As Single = 0
    Private _gapY As Single = 10
    Private _gapX As Single = 10

    ''' <summary>
    ''' Angles in degrees; GenRandomAngles fills it with exactly 100 whole values from 0 to 359, and
    ''' Draw cycles through indexes 0 to 99.
    ''' </summary>
    Private _randomAngles As New List(Of Single)
    Private _rotangle As Single
    Private _rotRand As Boolean
    Private _image As Image
    Private _lineColor As Color = Color.Blue
    Dim _stype As IShape.ShapeType = IShape.ShapeType.Circle
    Private _name As String
    Dim _width As Single = 30
    Private _heigth As Single = 30

    Private _fillColor As Color = Color.Yellow
    Dim _isvisible As Boolean = True
    Dim rnd As New Random

    Public Event PropertyChanged As IShape.PropertyChangedEventHandler Implements IShape.PropertyChanged
    Public Event NameChanged As IShape.NameChangedEventHandler Implements IShape.NameChanged
    Public Event ThumbnailChanged As IShape.ThumbnailChangedEventHandler Implements IShape.ThumbnailChanged

    ''' <summary>
    ''' Percentage applied to the unscaled sizes; 100 makes drawn sizes equal the unscaled ones.
    ''' </summary>
    Private _scalePct As Integer = 100
    ''' <summary>
    ''' Unscaled values, held as Object and read back through CSng by the Act properties.
    ''' </summary>
    Private _actlineWidth As Object = 1.0F
    Private _actHeight As Object = 30
    Private _actWidth As Object = 30

    ''' <summary>
    ''' Each cell is drawn centred on the origin after translating to the cell position, so any
    ''' rotation spins the ellipse about its own centre.
    ''' </summary>
    Public Sub Draw(g As Graphics, canvSize As Size) Implements IShape.Draw
        Dim p As New Pen(LineColor, LineWidth)


        Dim aoffsety = OffsetY
        Dim startingP = New Point(OffsetX, OffsetY)
        Dim maxx As Single = canvSize.Width
        Dim maxY As Single = canvSize.Height
        ' A fixed rotation on a non-round ellipse extends the loops 200 units past the right and
        ' bottom edges; only RotateAngle is tested, so random rotation alone keeps the canvas
        ' bounds.
        If RotateAngle > 0 And Width <> Height Then
            maxx = maxx + 200
            maxY = maxY + 200
        End If
        Dim oddevenY As Integer = 0
        Dim oddevenX As Integer = 0
        Dim angleindex As Integer = -1
        ' oddevenY starts at 1 for the first row, so rows 1, 3, 5 start at OffsetX and rows 2, 4,
        ' 6 at OffsetX + DOffsetX; with OffsetX 15 and DOffsetX 20, rows start at 15, 35, 15, 35.
        While aoffsety < maxY
            oddevenX = 0
            Dim aoffsetx = OffsetX
            oddevenY = oddevenY + 1
            If oddevenY Mod 2 = 0 Then
                aoffsetx = OffsetX + DOffsetX
                startingP = New Point(OffsetX + DOffsetX, aoffsety)
            Else
                startingP = New Point(OffsetX, aoffsety)
            End If
            ' aoffsetx and startingP.X advance together; a cell is drawn while its position is
            ' left of maxx, so the last cell of a row may cross the edge.
            While aoffsetx < maxx
                oddevenX = oddevenX + 1
                ' Even columns are pushed down by DOffsetY, which staggers the pattern vertically.
                If oddevenX Mod 2 = 0 Then
                    g.TranslateTransform(startingP.X, startingP.Y + DOffsetY)
                Else
                    g.TranslateTransform(startingP.X, startingP.Y)
                End If

                ' angleindex is not reset per row, so the angle sequence runs on through the whole
                ' grid and wraps after 100 cells; this relies on RandomAngles holding 100 entries,
                ' as GenRandomAngles leaves it.
                If RotateRandom Then
                    angleindex = angleindex + 1
                    If angleindex >= 100 Then
                        angleindex = 0
                    End If
                    g.RotateTransform(RandomAngles(angleindex))
                Else
                    g.RotateTransform(RotateAngle)
                End If

                ' A transparent fill skips the brush; the outline is drawn in both branches.
                If FillColor <> Color.Transparent Then
                    Using br As New SolidBrush(FillColor)
                        ' Point and Size take whole numbers, so the Single values are converted;
                        ' with Width 30 the box is from (-15, -15) with size 30 by 30.
                        g.FillEllipse(br, New Rectangle(New Point(-Width / 2, -Height / 2), New Size(Width, Height)))
                    End Using
                    g.DrawEllipse(p, New Rectangle(New Point(-Width / 2, -Height / 2), New Size(Width, Height)))
                Else
                    g.DrawEllipse(p, New Rectangle(New Point(-Width / 2, -Height / 2), New Size(Width, Height)))
                End If

                ' Clears both the translation and the rotation so the next cell's transforms start
                ' from identity; this also removes any transform the caller set on g.
                g.ResetTransform()
                If oddevenX Mod 2 = 0 Then
                    ' Both branches step by GapX + Width; with OffsetX 15, GapX 10 and Width 30,
                    ' cells sit at x = 15, 55, 95 and so on.
                    aoffsetx = aoffsetx + GapX + Width
                    startingP = startingP + New Point(GapX + Width, 0)
                Else
                    aoffsetx = aoffsetx + GapX + Width
                    startingP = startingP + New Point(GapX + Width, 0)
                End If
            End While
            ' Rows step by GapY + Height, using the drawn, scaled height.
            aoffsety = aoffsety + GapY + Height
        End While
        p.Dispose()
    End Sub

    Public Function Clone() As IShape Implements IShape.Clone
        ' The unscaled sizes are copied, and Scale last, so the copy scales as this shape does.
        Dim s As New Circle With {.DOffsetX = DOffsetX, .DOffsetY = DOffsetY, .FillColor = FillColor, .OffsetX = OffsetX, .OffsetY = OffsetY, .GapX = GapX, .GapY = GapY, .Height = ActHeight, .Width = ActWidth, .Name = Me.Name & "- Copy", .RotateAngle = Me.RotateAngle, .LineWidth = Me.ActLineWidth, .LineColor = Me.LineColor, .IsVisible = Me.IsVisible, .Scale = Scale}
        ' The angles are copied into the clone's own list, so later changes to one list leave the
        ' other alone.
        s.RandomAngles.AddRange(RandomAngles.ToArray)
        ' Set after the angles are copied, so the setter finds a non-empty list and keeps these
        ' angles instead of generating new ones; the thumbnail is not carried over.
        s.RotateRandom = RotateRandom
        Return s
    End Function

    Public Sub Flip(r As RotateFlipType) Implements IShape.Flip
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Sizes and line width are written unscaled beside the scale percentage, so a reader must set
    ''' them first and Scale last to rebuild the drawn sizes; colours are signed ARGB integers,
    ''' booleans are True or False, and only Name is escaped. If building the string throws, result
    ''' stays Nothing and that is returned.
    ''' </summary>
    Public Function GetXML() As String Implements IShape.GetXML
        Dim result As String = Nothing
        Try
            result = "<shape type=" & Chr(34) & "circle" & Chr(34) & ">" & vbNewLine & "<name>" & Security.SecurityElement.Escape(Me.Name) & "</name>" & vbNewLine & "<thumbnail>" & GetThumbnailSTring() & "</thumbnail>" &
                vbNewLine & "<width>" & Me.ActWidth & "</width>" & vbNewLine & "<height>" & Me.ActHeight & "</height>" & vbNewLine &
                "<offsetx>" & Me.OffsetX & "</offsetx>" & vbNewLine & "<offsety>" & Me.OffsetY & "</offsety>" & vbNewLine &
                "<altoffsetx>" & Me.DOffsetX & "</altoffsetx>" & vbNewLine & "<altoffsety>" & Me.DOffsetY & "</altoffsety>" & vbNewLine &
                "<gapx>" & Me.GapX & "</gapx>" & vbNewLine & "<gapy>" & Me.GapY & "</gapy>" & vbNewLine &
                "<sweepangle></sweepangle>" & vbNewLine & "<rotangle>" & Me.RotateAngle & "</rotangle>" & vbNewLine &
                "<linecolor>" & Me.LineColor.ToArgb() & "</linecolor>" & vbNewLine & "<linewidth>" & Me.ActLineWidth & "</linewidth>" & vbNewLine &
                "<fillcolor>" & Me.FillColor.ToArgb() & "</fillcolor>" & vbNewLine &
                "<isvisible>" & Me.IsVisible & "</isvisible>" & vbNewLine &
                "<image></image>" & vbNewLine & "<rotrandom>" & Me.RotateRandom & "</rotrandom>" & vbNewLine &
                "<randomangles>" & String.Join(",", Me.RandomAngles.ToArray) & "</randomangles>" & vbNewLine &
                "<scale>" & Me._scalePct & "</scale>" & vbNewLine & "</shape>"

        Catch ex As Exception

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Saves the thumbnail as JPEG into memory and returns it as Base64 with line breaks inserted
    ''' every 76 characters, or an empty string when no thumbnail exists.
    ''' </summary>
    Private Function GetThumbnailSTring() As String

        Dim base64string As String
        If _thumbnail IsNot Nothing Then
            Dim ms As New IO.MemoryStream
            _thumbnail.Save(ms, Imaging.ImageFormat.Jpeg)
            Dim bb() As Byte = ms.ToArray
            ms.Flush()
            base64string = Convert.ToBase64String(bb, Base64FormattingOptions.InsertLineBreaks)
        Else
            base64string = ""
        End If


        Return base64string
    End Function


    ''' <summary>
    ''' Clearing first means the list always ends with exactly 100 angles; Next's upper bound is
    ''' exclusive, so 360 never appears.
    ''' </summary>
    Public Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For i = 1 To 100
            _randomAngles.Add(rnd.Next(0, 360))
        Next
        RaiseEvent PropertyChanged(Me)
    End Sub

    Public ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Return CSng(_actlineWidth)
        End Get

    End Property


    ''' <summary>
    ''' The getter returns the scaled width; the setter stores the unscaled value and then reapplies
    ''' Scale, so at Scale 50 setting 4 draws 2 while ActLineWidth stays 4.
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
            Return _fillColor
        End Get

        Set(value As Color)
            _fillColor = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property


    ''' <summary>
    ''' Reapplying Scale recomputes all three drawn sizes and raises PropertyChanged once; at Scale
    ''' 200 setting 30 draws 60.
    ''' </summary>
    Public Property Width As Single Implements IShape.Width
        Get
            Return _width
        End Get
        Set(value As Single)
            _width = value
            _actWidth = value
            Scale = _scalePct
        End Set
    End Property
    Public Property Height As Single Implements IShape.Height
        Get
            Return _heigth
        End Get
        Set(value As Single)
            _heigth = value
            _actHeight = value
            Scale = _scalePct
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
    ''' <summary>
    ''' New angles are generated only when the list is empty, so angles already loaded or copied
    ''' survive turning this on.
    ''' </summary>
    Public Property RotateRandom As Boolean Implements IShape.RotateRandom
        Get
            Return _rotRand
        End Get
        Set(value As Boolean)
            _rotRand = value
            If value And _randomAngles.Count = 0 Then
                GenRandomAngles()
            End If
            RaiseEvent PropertyChanged(Me)

        End Set
    End Property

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
    Public Overrides Function ToString() As String
        Return _name
    End Function
    ''' <summary>
    ''' Setting the thumbnail raises no event and keeps no link to a previous image.
    ''' </summary>
    Public Property Thumbnail As Image Implements IShape.Thumbnail
        Get
            Return _thumbnail
        End Get
        Set(value As Image)
            _thumbnail = value
        End Set
    End Property

    ''' <summary>
    ''' Draws the full pattern at 512 by 512 on white, then shrinks it to 36 by 36; the previous
    ''' thumbnail is disposed first, so any outside reference to it becomes unusable.
    ''' </summary>
    Private Sub MakeThumbnail() Implements IShape.MakeThumbnail
        Dim b As New Bitmap(512, 512)
        Dim g As Graphics = Graphics.FromImage(b)
        Dim br As New SolidBrush(Color.White)
        g.FillRectangle(br, New Rectangle(0, 0, b.Width, b.Height))
        Draw(g, b.Size)
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        Me._thumbnail = New Bitmap(36, 36)
        Dim gi As Graphics = Graphics.FromImage(_thumbnail)
        gi.DrawImage(b, New Rectangle(0, 0, 36, 36))
        g.Dispose()
        gi.Dispose()
        br.Dispose()
        b.Dispose()
        RaiseEvent ThumbnailChanged(Me)
    End Sub

    Public Property IsVisible As Boolean Implements IShape.IsVisible
        Get
            Return _isvisible
        End Get
        Set(value As Boolean)
            _isvisible = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Unlike most setters, the stagger offsets raise no PropertyChanged, so listeners see the
    ''' change only on the next event.
    ''' </summary>
    Public Property DOffsetX As Single Implements IShape.DOffsetX
        Get
            Return _doffsetX
        End Get
        Set(value As Single)
            _doffsetX = value
        End Set
    End Property

    Public Property DOffsetY As Single Implements IShape.DOffsetY
        Get
            Return _doffsetY
        End Get
        Set(value As Single)
            _doffsetY = value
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


    Public ReadOnly Property ActHeight As Single Implements IShape.ActHeight
        Get
            Return CSng(_actHeight)
        End Get

    End Property

    Public ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Return CSng(_actWidth)
        End Get

    End Property
    ''' <summary>
    ''' Drawn sizes are always derived from the unscaled Act values, so scaling never compounds:
    ''' Scale 150 with ActWidth 30 and ActLineWidth 1 gives Width 45 and LineWidth 1.5, and a later
    ''' Scale 100 restores 30 and 1.
    ''' </summary>
    Public Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value
            ' The / operator divides as floating point, so 150 / 100 is 1.5 rather than 1.
            _lineWidth = value / 100 * ActLineWidth
            _width = value / 100 * ActWidth
            _heigth = value / 100 * ActHeight
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
End Class
