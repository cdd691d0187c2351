''' <summary>
''' Tiles one bitmap across a canvas as a shape in a pattern, with each copy optionally rotated by a
''' fixed angle or by one from a stored list of random angles. Draw walks rows from OffsetY and
''' columns from OffsetX, stepping by size plus gap and shifting alternate rows and columns by
''' DOffsetX and DOffsetY. Size is held twice: an integer base size (ActWidth and ActHeight) and a
''' drawn size that Scale recomputes as a percentage of that base. Most setters raise
''' PropertyChanged so listeners can redraw, and MakeThumbnail renders through Draw to build a small
''' preview. Clone, Flip and GetXML copy, transform or serialize this state, with images stored as
''' base64 PNG.
''' </summary>
Public Class Img
    Implements IShape


    ''' <summary>
    ''' Small preview image that this shape creates in MakeThumbnail; the previous one is disposed
    ''' there before it is replaced.
    ''' </summary>
    Private _thumbnail As Image
    Private _Offsetx As Single = 0.0
    Private _OffsetY As Single = 0.0
    ''' <summary>
    ''' Horizontal shift added to the start of every even-numbered row in Draw.
    ''' </summary>
    Private _doffsetx As Single = 0.0
    ''' <summary>
    ''' Vertical shift added to every even-numbered tile within a row in Draw.
    ''' </summary>
    Private _doffsety As Single = 0.0
    Private _gapY As Single = 10.0
    Private _gapX As Single = 10.0
    Private _rotangle As Single
    Private _rotRand As Boolean
    Private _image As Image
    ''' <summary>
    ''' Angles in whole degrees, 0 to 359, that Draw cycles through in order when RotateRandom is
    ''' on.
    ''' </summary>
    Private _randomAngles As New List(Of Single)
    Private _stype As IShape.ShapeType = IShape.ShapeType.Image
    Private _name As String
    ''' <summary>
    ''' Drawn size, normally ActWidth or ActHeight times Scale divided by 100.
    ''' </summary>
    Private _width As Single = 30.0
    Private _heigth As Single = 30.0
    Private _isvisible As Boolean = True
    Private rnd As New Random

    ''' <summary>
    ''' Renders the full pattern on a white 500 by 500 bitmap, then shrinks that bitmap to 36 by 36,
    ''' so the preview shows the tiling at reduced size rather than a single image.
    ''' </summary>
    Private Sub MakeThumbnail() Implements IShape.MakeThumbnail
        Dim b As New Bitmap(500, 500)
        Dim g As Graphics
        g = Graphics.FromImage(b)
        g.FillRectangle(Brushes.White, (New Rectangle(0, 0, b.Width, b.Height)))
        Draw(g, b.Size)
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        _thumbnail = New Bitmap(36, 36)
        Dim i As Graphics = Graphics.FromImage(_thumbnail)
        i.DrawImage(b, New Rectangle(0, 0, 36, 36))
        g.Dispose()
        i.Dispose()
        b.Dispose()
        RaiseEvent ThumbnailChanged(Me)
    End Sub

    Public Property LineWidth() As Single Implements IShape.LineWidth
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Single)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property FillColor() As Color Implements IShape.FillColor
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Color)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Width() As Single Implements IShape.Width
        Get
            Return _width
        End Get
        Set(value As Single)
            ' Stores the value as the base width and then reapplies the current percentage through
            ' Scale. The drawn width is therefore the value only at 100 percent: setting 40 at
            ' Scale 50 leaves _width at 20.
            _width = value
            _actWidth = CInt(value)
            Me.Scale = _scalePct
        End Set
    End Property

    Public Property Height() As Single Implements IShape.Height
        Get
            Return _heigth
        End Get
        Set(value As Single)
            _heigth = value
            _actHeight = CInt(value)
            Me.Scale = _scalePct
        End Set

    End Property

    Public Property OffsetX() As Single Implements IShape.OffsetX
        Get
            Return _Offsetx
        End Get
        Set(value As Single)
            _Offsetx = value
            RaiseEvent PropertyChanged(Me)
        End Set

    End Property

    Public Property OffsetY() As Single Implements IShape.OffsetY
        Get
            Return _OffsetY
        End Get
        Set(value As Single)
            _OffsetY = value
            RaiseEvent PropertyChanged(Me)
        End Set

    End Property

    Public Property GapX() As Single Implements IShape.GapX
        Get
            Return _gapX
        End Get
        Set(value As Single)
            _gapX = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property GapY() As Single Implements IShape.GapY
        Get
            Return _gapY
        End Get
        Set(value As Single)
            _gapY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property RotateAngle() As Single Implements IShape.RotateAngle
        Get
            Return _rotangle
        End Get
        Set(value As Single)
            _rotangle = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property RotateRandom() As Boolean Implements IShape.RotateRandom
        Get
            Return _rotRand
        End Get
        Set(value As Boolean)
            _rotRand = value
            ' New angles are generated only when the list is empty, so turning random rotation off
            ' and on again keeps the same angles.
            If value = True And _randomAngles.Count = 0 Then
                GenRandomAngles()
            End If
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Replaces the list with 100 integer angles from rnd.Next(0, 360), which excludes 360.
    ''' </summary>
    Public Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For i = 1 To 100
            _randomAngles.Add(rnd.Next(0, 360))
        Next

        RaiseEvent PropertyChanged(Me)
    End Sub

    Public Property GapRandom() As Boolean Implements IShape.GapRandom
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Boolean)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Image() As Image Implements IShape.Image
        Get
            Return _image
        End Get
        Set(value As Image)
            ' Resets both the base size and the drawn size to the image's pixel size. Scale is not
            ' reapplied here, so _scalePct keeps its value while the drawn size is 100 percent
            ' until Scale is set again.
            _image = value
            _width = _image.Width
            _heigth = _image.Height
            _actHeight = CInt(_heigth)
            _actWidth = CInt(_width)
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property SType() As IShape.ShapeType Implements IShape.SType
        Get
            Return _stype
        End Get
        Set(value As IShape.ShapeType)
            _stype = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property LineColor() As Color Implements IShape.LineColor
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Color)
            Throw New NotImplementedException()
        End Set
    End Property

    Public Property Name() As String Implements IShape.Name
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

    Public Property Thumbnail() As Image Implements IShape.Thumbnail
        Get
            Return _thumbnail
        End Get
        Set(value As Image)
            ' Assigns the preview directly, without disposing the old one or raising
            ' ThumbnailChanged.
            _thumbnail = value
        End Set
    End Property

    Public Property IsVisible() As Boolean Implements IShape.IsVisible
        Get
            Return _isvisible
        End Get
        Set(value As Boolean)
            _isvisible = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property DOffsetX() As Single Implements IShape.DOffsetX
        Get
            Return _doffsetx
        End Get
        Set(value As Single)
            _doffsetx = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property DOffsetY() As Single Implements IShape.DOffsetY
        Get
            Return _doffsety
        End Get
        Set(value As Single)
            _doffsety = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Public Property SweepAngle() As Single Implements IShape.SweepAngle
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

    Public Event PropertyChanged As IShape.PropertyChangedEventHandler Implements IShape.PropertyChanged

    Public Event NameChanged As IShape.NameChangedEventHandler Implements IShape.NameChanged

    Public Event ThumbnailChanged As IShape.ThumbnailChangedEventHandler Implements IShape.ThumbnailChanged

    Public Sub Draw(g As System.Drawing.Graphics, canvSize As System.Drawing.Size) Implements IShape.Draw

        ' Rows start at OffsetY and advance by GapY plus Height until y reaches the canvas height.
        ' Within a row, x advances by GapX plus Width.
        Dim y As Single = Me.Offsety
        Dim p As Point = New Point(CInt(Me.OffsetX), CInt(Me.OffsetY))


        Dim canvWidth As Single = canvSize.Width
        Dim canvHeight As Single = canvSize.Height
        ' For a non-square image with a positive fixed angle, the loop bounds grow by 200, so
        ' extra tiles are placed past the right and bottom edges. Random rotation with RotateAngle
        ' 0 does not extend them.
        If Me.RotateAngle > 0 And Me.Width <> Me.Height Then
            canvWidth = canvWidth + 200
            canvHeight = canvHeight + 200
        End If
        Dim c As Integer = 0
        Dim cc As Integer = 0
        ' The index starts at -1, so the first tile uses angle 0. It is not reset per row, so the
        ' sequence runs across the whole canvas and wraps after 100 tiles: the 101st tile reuses
        ' the first angle.
        Dim rotindex As Integer = -1
        While y < canvHeight
            cc = 0
            Dim x As Single = Me.OffsetX
            c = c + 1
            ' c counts rows from 1, so rows 2, 4 and so on start DOffsetX further right. With
            ' OffsetX 0 and DOffsetX 15, odd rows start at x 0 and even rows at x 15.
            If c Mod 2 = 0 Then
                x = Me.OffsetX + DOffsetX
                p = New Point(CInt(Me.OffsetX + DOffsetX), CInt(y))
            Else
                p = New Point(CInt(Me.OffsetX), CInt(y))
            End If
            While x < canvWidth
                cc = cc + 1
                ' cc counts tiles within the row from 1, so the 2nd, 4th and later tiles are drawn
                ' DOffsetY lower.
                If cc Mod 2 = 0 Then
                    g.TranslateTransform(p.X, p.Y + Me.DOffsetY) 'DO and DOffsetY

                Else
                    g.TranslateTransform(p.X, p.Y)

                End If

                If Me.RotateRandom Then
                    rotindex = rotindex + 1
                    If rotindex >= 100 Then rotindex = 0
                    g.RotateTransform(Me.RandomAngles(rotindex))

                Else
                    g.RotateTransform(Me.RotateAngle)

                End If

                ' The image is drawn centred on the translated origin, so p marks the tile's
                ' centre and rotation turns about that centre. With OffsetX 0, the first column
                ' lies half outside the left edge.
                g.DrawImage(Me.Image, New Rectangle(New Point(CInt(-Me.Width / 2.0), CInt(-Me.Height / 2.0)), New Size(CInt(Me.Width), CInt(Me.Height))))
                ' Translate and rotate calls add to the current transform, so it is reset after
                ' each tile. Otherwise the next tile would be placed relative to this one. This
                ' also clears any transform the caller had set on g.
                g.ResetTransform()


                ' Both branches advance x and p by the same step of GapX plus Width.
                If cc Mod 2 = 0 Then
                    x = x + Me.GapX + (Me.Width)
                    p = p + New Point(CInt(Me.GapX + Me.Width), 0)
                Else
                    x = x + Me.GapX + (Me.Width)
                    p = p + New Point(CInt(Me.GapX + Me.Width), 0)

                End If

            End While
            y = y + Me.GapY + Me.Height
        End While


    End Sub

    Public Function Clone() As IShape Implements IShape.Clone
        ' In the initializer, Image first sets the base size to the pixel size. Height and Width
        ' then restore this shape's base size, and Scale recomputes the drawn size from that base.
        Dim img As New Img With {
            .DOffsetX = Me.DOffsetX,
            .DOffsetY = Me.DOffsetY,
            .OffsetX = Me.OffsetX,
            .OffsetY = Me.OffsetY,
            .Image = CType(Me.Image.Clone(), Image),
            .GapX = Me.GapX,
            .GapY = Me.GapY,
            .Height = Me.ActHeight,
            .Width = Me.ActWidth,
            .RotateAngle = Me.RotateAngle,
            .Scale = Me.Scale
        }
        ' Angles are copied before RotateRandom is set, so the setter finds a non-empty list and
        ' keeps the copied angles.
        img.RandomAngles.AddRange(Me.RandomAngles.ToArray)
        img.RotateRandom = Me.RotateRandom
        img.IsVisible = Me.IsVisible
        ' The copy gets the original name plus "- Copy". The thumbnail is not copied.
        img.Name = Me.Name + "- Copy"
        Return img
    End Function

    Public Sub Flip(r As System.Drawing.RotateFlipType) Implements IShape.Flip
        ' This rotates or flips a copy of the stored bitmap, which then replaces it: under Mono, a
        ' bitmap that a Graphics has been made on does not flip.
        _image = CType(_image.Clone, Image)
        ' The flip acts on the fresh copy made on the line above. Width and height are left
        ' unchanged.
        _image.RotateFlip(r)
        RaiseEvent PropertyChanged(Me)

    End Sub


    ''' <summary>
    ''' Numbers and booleans are turned into text by string concatenation, so they follow the
    ''' current culture's formatting; booleans come out as True or False. Width and height hold the
    ''' base size, and scale holds the percentage, so a reader can rebuild the drawn size.
    ''' Properties this shape does not use are written as empty elements.
    ''' </summary>
    Public Function GetXML() As String Implements IShape.GetXML
        Try
            Return "<shape type=""image"">" & vbCrLf & "<name>" & Security.SecurityElement.Escape(Me.Name) & "</name>" & vbCrLf &
            "<thumbnail>" & GetImageString(_thumbnail) & "</thumbnail>" & vbCrLf &
            "<image>" & GetImageString(_image) & "</image>" & vbCrLf &
            "<width>" & ActWidth & "</width>" & vbCrLf &
            "<height>" & ActHeight & "</height>" & vbCrLf &
            "<offsetx>" & OffsetX & "</offsetx>" & vbCrLf &
            "<offsety>" & OffsetY & "</offsety>" & vbCrLf &
            "<altoffsetx>" & DOffsetX & "</altoffsetx>" & vbCrLf &
            "<altoffsety>" & DOffsetY & "</altoffsety>" & vbCrLf &
            "<gapx>" & GapX & "</gapx>" & vbCrLf &
            "<gapy>" & GapY & "</gapy>" & vbCrLf &
            "<sweepangle></sweepangle>" & vbCrLf &
            "<rotangle>" & RotateAngle & "</rotangle>" & vbCrLf &
            "<isvisible>" & IsVisible & "</isvisible>" & vbCrLf &
            "<linecolor></linecolor>" & vbCrLf &
            "<fillcolor></fillcolor>" & vbCrLf &
            "<rotrandom>" & RotateRandom & "</rotrandom>" & vbCrLf &
            "<randomangles>" & String.Join(",", Me.RandomAngles.ToArray) & "</randomangles>" & vbCrLf &
            "<scale>" & _scalePct & "</scale>" & vbCrLf &
            "</shape>"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function

    ''' <summary>
    ''' Saves the image as PNG to memory and returns it as base64 with line breaks inserted every 76
    ''' characters. Nothing gives an empty string.
    ''' </summary>
    Private Function GetImageString(ByVal img As Image) As String
        If Not img Is Nothing Then
            Dim ms As New System.IO.MemoryStream()
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray(), Base64FormattingOptions.InsertLineBreaks)
        Else
            Return ""
        End If
    End Function

    Public ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    ''' <summary>
    ''' Base size in whole pixels. The Width and Height setters fill it with CInt, which rounds
    ''' halves to even, so 30.5 becomes 30.
    ''' </summary>
    Private _actHeight As Integer
    Private _actWidth As Integer
    Public ReadOnly Property ActHeight As Single Implements IShape.ActHeight
        Get
            Return _actHeight
        End Get
    End Property

    Public ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Return _actWidth
        End Get
    End Property
    Private _scalePct As Integer = 100
    ''' <summary>
    ''' Sets the percentage and rescales the drawn size from the base size. For example, a base of
    ''' 200 by 100 at 150 gives 300 by 150, and 0 gives zero size.
    ''' </summary>
    Public Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value
            _width = (CDbl(value) / 100.0) * Me.ActWidth
            _heigth = (CDbl(value) / 100.0) * Me.ActHeight
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

End Class
