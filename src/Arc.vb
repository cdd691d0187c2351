''' <summary>
''' An arc shape tiled in rows across a canvas, with optional shifts for alternate rows and columns
''' and a percentage scale over its unscaled size and line width.
''' </summary>
Public Class Arc
    Implements IShape

    Private _thumbnail As Image ' thumbnail image 36x36px
    Private _lineWidth As Single = 1 ' width of the line 
    Private _Offsetx As Single = 15 ' Offset on the parent canvas to start X 
    Private _OffsetY As Single = 15 ' Offset on the parent canvas to start Y
    Private _doffsetx As Single = 0 'alt defaults offset x of alternate  row blocks
    Private _doffsety As Single = 0 'alt offset y of alternate columns
    Private _gapY As Single = 10 ' Y axis gap  between successive shapes
    Private _gapX As Single = 10 ' X axis gap between successive shapes
    Private _sweepAngle As Single = 45 'angle to draw
    Private _rotangle As Single = -180 ' default rotation angle
    Private _rotRand As Boolean ' to rotate shapes randomly
    'list of generated random angles
    Private _randomAngles As New List(Of Single)
    Private _startAngle = -180 ' private random start angle
    Private _lineColor As Color = Color.Blue ' line color
    Private _stype As IShape.ShapeType = IShape.ShapeType.Arc 'shape instance as of which shape
    Private _name As String ' Name of the designed instance
    Private _width As Single = 30
    Private _heigth As Single = 30
    Private _isvisible As Boolean = True ' visibilty of shape
    Private rnd As New Random

    Public Event PropertyChanged As IShape.PropertyChangedEventHandler Implements IShape.PropertyChanged
    Public Event NameChanged As IShape.NameChangedEventHandler Implements IShape.NameChanged
    Public Event ThumbnailChanged As IShape.ThumbnailChangedEventHandler Implements IShape.ThumbnailChanged


    ' scalePct related definitions
    Dim _scalePct As Integer = 100
    ''' <summary>
    ''' Unscaled values. Scale multiplies these to get the line width, width and height that are
    ''' drawn.
    ''' </summary>
    Dim _actlineWidth = 1.0F
    Dim _actHeight = 30
    Dim _actWidth = 30

    Private Sub MakeThumbnail() Implements IShape.MakeThumbnail
        ' Renders the pattern as it would appear on a 500x500 canvas, then shrinks it to 36x36,
        ' about 7% of full size.
        Dim tempItm As Image = New Bitmap(500, 500)
        Dim tempGraphic As Graphics = Graphics.FromImage(tempItm)
        ' A white fill gives an opaque background. The thumbnail is later saved as JPEG, which has
        ' no transparency.
        tempGraphic.FillRectangle(Brushes.White, New Rectangle(0, 0, tempItm.Width, tempItm.Height))
        'draw
        Draw(tempGraphic, tempItm.Size)
        ' set the thumbnail
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        _thumbnail = New Bitmap(36, 36)
        Using t = Graphics.FromImage(_thumbnail)
            t.DrawImage(tempItm, New Rectangle(0, 0, 36, 36))
        End Using
        tempGraphic.Dispose()
        tempItm.Dispose()
        ' Raised only after _thumbnail holds the new image, so handlers read the new one.
        RaiseEvent ThumbnailChanged(Me)
    End Sub


#Region "Properties"


    ''' <summary>
    ''' width of line to draw
    ''' </summary>
    Public Property LineWidth As Single Implements IShape.LineWidth
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Single)
            _lineWidth = value
            ' The value given is taken as unscaled, and the visible width is derived from it. At
            ' Scale 50, setting 2 reads back as LineWidth 1 with ActLineWidth 2.
            _actlineWidth = value 'record unscaled linewidth
            Scale = _scalePct
        End Set
    End Property
    ''' <summary>
    '''  color For brush
    ''' </summary>
    Public Property FillColor As Color Implements IShape.FillColor
        Get
            Throw New NotImplementedException()
        End Get
        Set(ByVal value As Color)
            Throw New NotImplementedException()
        End Set
    End Property
    ''' <summary>
    ''' width of the block on screen
    ''' </summary>
    Public Property Width As Single Implements IShape.width
        Get
            Return _width
        End Get
        Set(ByVal value As Single)
            _width = value
            ' Taken as unscaled, so at Scale 200, setting 30 makes Width read 60 while ActWidth
            ' stays 30.
            _actWidth = value   'record unscaled width
            Scale = _scalePct
        End Set
    End Property
    ''' <summary>
    '''  height of the block on screen
    ''' </summary>
    Public Property Height As Single Implements IShape.height
        Get
            Return _heigth
        End Get
        Set(ByVal value As Single)
            _heigth = value
            _actHeight = value  'record unscaled Height
            Scale = _scalePct
        End Set
    End Property
    ''' <summary>
    ''' offset of x start position from origina(0,0) of parent canvas
    ''' </summary>
    Public Property OffsetX As Single Implements IShape.Offsetx
        Get
            Return _Offsetx
        End Get
        Set(ByVal value As Single)
            _Offsetx = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    '''  offset of y start position from original(0,0) of parent canvas
    ''' </summary>
    Public Property OffsetY As Single Implements IShape.OffsetY
        Get
            Return _OffsetY
        End Get
        Set(ByVal value As Single)
            _OffsetY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    '''  gap (in display units) between two successive shapes along X axis
    ''' </summary>
    Public Property GapX As Single Implements IShape.GapX
        Get
            Return _gapX
        End Get
        Set(ByVal value As Single)
            _gapX = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' gap (in display units) between 2 successive shapes along  Y axis
    ''' </summary>
    Public Property GapY As Single Implements IShape.GapY
        Get
            Return _gapY
        End Get
        Set(ByVal value As Single)
            _gapY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    '''  angle by which shape to be rotated
    ''' </summary>
    Public Property RotateAngle As Single Implements IShape.RotateAngle
        Get
            Return _rotangle
        End Get
        Set(ByVal value As Single)
            _rotangle = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' Rotate angle randomly
    ''' </summary>
    Public Property RotateRandom As Boolean Implements IShape.RotateRandom
        Get
            Return _rotRand
        End Get
        Set(ByVal value As Boolean)
            _rotRand = value
            ' Angles are generated only into an empty list, so a list that is already filled is
            ' kept when random rotation is switched on.
            If value And _randomAngles.Count = 0 Then GenRandomAngles()
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    '''  generates random angle to rotate the shape
    ''' </summary>
    Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For i = 1 To 100
            ' Next excludes its upper bound, so angles are whole degrees from -180 to 179.
            _randomAngles.Add(rnd.Next(-180, 180))
        Next
        RaiseEvent PropertyChanged(Me)
    End Sub
    ''' <summary>
    '''  For alternate rows if gaps needs to be changed randomly
    ''' </summary>
    Public Property GapRandom As Boolean Implements IShape.GapRandom
        Get
            Throw New NotImplementedException()
        End Get
        Set(ByVal value As Boolean)
            Throw New NotImplementedException()
        End Set
    End Property
    ''' <summary>
    '''  corresponding image dotnet type like GraphicsPath/Portion of DIBSection
    ''' </summary>
    Public Property Image As Image Implements IShape.Image
        Get
            Throw New NotImplementedException()
        End Get
        Set(ByVal value As Image)
            Throw New NotImplementedException()
        End Set
    End Property
    ''' <summary>
    '''  Shape type of the instance
    ''' </summary>
    Public Property SType As IShape.ShapeType Implements IShape.SType
        Get
            Return _stype
        End Get
        Set(ByVal value As IShape.ShapeType)
            _stype = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' color of the shape
    ''' </summary>
    Public Property LineColor As Color Implements IShape.LineColor
        Get
            Return _LineColor
        End Get
        Set(ByVal value As Color)
            _lineColor = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' Name of the shapeinstance
    ''' </summary>
    Public Property Name As String Implements IShape.Name
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            RaiseEvent NameChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' get a string representation of this instance
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _name
    End Function
    ''' <summary>
    ''' thumbnail associated with the instance
    ''' </summary>
    Public Property Thumbnail As Image Implements IShape.Thumbnail ' thumbnail images
        Get
            Return _thumbnail
        End Get
        Set(ByVal value As Image)
            _thumbnail = value
        End Set
    End Property
    ''' <summary>
    ''' to record if visible or not
    ''' </summary>
    Public Property IsVisible As Boolean Implements IShape.IsVisible
        Get
            Return _isvisible
        End Get
        Set(ByVal value As Boolean)
            _isvisible = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' default offset of x coordinate of alternate row blocks
    ''' </summary>
    Public Property DOffsetX As Single Implements IShape.dOffsetX
        Get
            Return _doffsetx
        End Get
        Set(ByVal value As Single)
            _doffsetx = value

        End Set
    End Property
    ''' <summary>
    '''  default offset of y coordinate of alternate column blocks
    ''' </summary>
    Public Property DOffsetY As Single Implements IShape.DOffsetY
        Get
            Return _doffsety
        End Get
        Set(ByVal value As Single)
            _doffsety = value

        End Set
    End Property
    ''' <summary>
    ''' angle to draw the arc
    ''' </summary>
    Public Property SweepAngle As Single Implements IShape.SweepAngle
        Get
            Return _sweepAngle
        End Get
        Set(ByVal value As Single)
            _sweepAngle = value
        End Set
    End Property
    ''' <summary>
    ''' get random angle
    ''' </summary>
    Public ReadOnly Property RandomAngles As List(Of Single) Implements IShape.RandomAngles
        Get
            Return _randomAngles
        End Get

    End Property
#End Region


    
    ''' <summary>
    ''' Draws the arc repeatedly from the offsets to the canvas edge, row by row, on the given
    ''' Graphics.
    ''' </summary>
    Sub Draw(ByVal g As Graphics, ByVal canvSize As Size) Implements IShape.Draw
        Dim pen As New Pen(LineColor, LineWidth) ' set pen
        'draw rotated ARC
        Dim y As Single = OffsetY
        Dim pt As Point = New Point(OffsetX, OffsetY)
        Dim workingWidth As Single = canvSize.Width
        Dim workingHeight As Single = canvSize.Height
        ' A positive rotation on a non-square box widens the drawn area 200 units past the canvas,
        ' so tiles that start off canvas are still drawn.
        If RotateAngle > 0 And Not Width = Height Then
            workingWidth += 200  'make draw more to accomodate rotated range
            workingHeight += 200
        End If
        Dim rowCtr = 0
        Dim ctr = 0
        Dim ranSelctr = -1
        ' Each row steps down GapY + Height. With OffsetY 15, Height 30, GapY 10 on a 500-high
        ' canvas, rows start at 15, 55, ... 495, which gives 13 rows.
        While y < workingHeight
            ctr = 0
            Dim x As Single = OffsetX
            rowCtr += 1
            ' Every second row (2nd, 4th, ...) starts DOffsetX further right, which gives a
            ' staggered pattern.
            If rowCtr Mod 2 = 0 Then ' alternate row case 
                x = OffsetX + DOffsetX
                pt = New Point(OffsetX + DOffsetX, y)
            Else
                pt = New Point(OffsetX, y)
            End If
            While x < workingWidth
                ctr += 1
                ' Every second tile in a row is moved down by DOffsetY.
                If ctr Mod 2 = 0 Then
                    'transform
                    g.TranslateTransform(pt.X, pt.Y + DOffsetY)
                Else
                    g.TranslateTransform(pt.X, pt.Y)
                End If
                If RotateRandom Then
                    ' One index runs across every tile and is not reset per row. It wraps at 100,
                    ' so RandomAngles must hold at least 100 entries while RotateRandom is on.
                    ranSelctr += 1
                    If ranSelctr >= 100 Then ranSelctr = 0
                    'draw

                    g.DrawArc(pen, New Rectangle(New Point(-Width / 2, -Height / 2), New Size(Width, Height)), RandomAngles(ranSelctr), SweepAngle)

                Else
                    g.DrawArc(pen, New Rectangle(New Point(-Width / 2, -Height / 2), New Size(Width, Height)), _rotangle, SweepAngle)
                End If
                'reset  canvas
                g.ResetTransform()
                ' The transform is reset after each tile, so the next translate starts from the
                ' canvas origin and does not add to the previous one.
                If ctr Mod 2 = 0 Then
                    ' The step is GapX + Width. With OffsetX 15, Width 30, GapX 10, tiles start at
                    ' 15, 55, 95, ...
                    x += GapX + Width
                    ' pt holds whole pixels, so each fractional step is rounded as it is added,
                    ' while x keeps the exact sum.
                    pt += New Point(GapX + Width, 0)
                Else
                    x += GapX + Width
                    pt += New Point(GapX + Width, 0)
                End If
            End While

            y += GapY + Height
        End While
        pen.Dispose()
    End Sub

    Function Clone() As IShape Implements IShape.Clone
        Dim tempShp As New Arc With {
            .DOffsetX = Me.DOffsetX,
            .DOffsetY = Me.DOffsetY,
            .OffsetX = Me.OffsetX,
            .OffsetY = Me.OffsetY,
            .GapX = Me.GapX,
            .GapY = Me.GapY,
            .Height = Me.ActHeight,
            .Width = Me.ActWidth,
            .Name = Me.Name & "- Copy",
            .RotateAngle = Me.RotateAngle,
            .SweepAngle = Me.SweepAngle,
             .LineWidth = Me.ActLineWidth,
            .LineColor = Me.LineColor,
            .IsVisible = Me.IsVisible,
            .Scale = Me.Scale}
        ' Angles are copied before RotateRandom is set, so the list is not empty and the setter
        ' keeps it. The copy therefore draws the same rotations.
        tempShp.RandomAngles.AddRange(Me.RandomAngles.ToArray()) ' copy  random generated angles list
        tempShp.RotateRandom = Me.RotateRandom

        Return tempShp

    End Function
    ''' <summary>
    ''' transform the canvas to flip this object
    ''' </summary>
    Sub Flip(ByVal r As RotateFlipType) Implements IShape.Flip
        Throw New NotImplementedException()
    End Sub
    ''' <summary>
    ''' convert to xml
    ''' </summary>
    Function GetXML() As String Implements IShape.GetXML
        Dim strb As String
        Try
            ' Width, height and line width are written unscaled, together with the scale.
            ' Restoring the sizes and then applying Scale gives back the drawn sizes. Numbers use
            ' the current culture's format, and the colour is a signed ARGB integer.
            strb = "<shape type=" & Chr(34) & "arc" & Chr(34) & ">
<name>" & Security.SecurityElement.Escape(Name) & "</name>
<thumbnail>" & GetThumbnailSTring() & "</thumbnail>
<width>" & ActWidth & "</width>
<height>" & ActHeight & "</height>
<offsetx>" & OffsetX & "</offsetx>
<offsety>" & OffsetY & "</offsety>
<altoffsetx>" & DOffsetX & "</altoffsetx>
<altoffsety>" & DOffsetY & "</altoffsety>
<gapx>" & GapX & "</gapx>
<gapy>" & GapY & "</gapy>
<sweepangle>" & SweepAngle & "</sweepangle>
<rotangle>" & RotateAngle & "</rotangle>
<linecolor>" & LineColor.ToArgb & "</linecolor>
<linewidth>" & ActLineWidth & "</linewidth>
<fillcolor></fillcolor>
<isvisible>" & IsVisible & "</isvisible>
<rotrandom>" & RotateRandom & "</rotrandom>
<randomangles>" & String.Join(",", RandomAngles.ToArray()) & "</randomangles>
<scale>" & _scalePct & "</scale>
</shape>"
        Catch ex As Exception

        End Try


        Return strb
    End Function
    ''' <summary>
    ''' thumbnail to string
    ''' </summary>
    Private Function GetThumbnailSTring() As String
        Dim retString As String

        ' Empty until MakeThumbnail has run, so the thumbnail element is written empty.
        If Not _thumbnail Is Nothing Then
            Dim ms As New IO.MemoryStream()
            _thumbnail.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            ' Base64 with a line break every 76 characters, so the element spans several lines.
            retString = Convert.ToBase64String(ms.ToArray(), Base64FormattingOptions.InsertLineBreaks)
        Else
            retString = ""

        End If

        Return retString

    End Function


#Region "Resize related"

    ''' <summary>
    ''' Line width before scaling, as last set through LineWidth.
    ''' </summary>
    ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Return _actlineWidth
        End Get
    End Property
    ReadOnly Property ActHeight As Single Implements IShape.ActHeight
        Get
            Return _actHeight
        End Get
    End Property
    ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Return _actWidth
        End Get
    End Property
    ''' <summary>
    ''' Percentage of the unscaled size. 100 draws the sizes exactly as set.
    ''' </summary>
    Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value
            ' "/" gives a fractional result here, so Scale 150 turns ActWidth 30 into 45 and
            ' ActLineWidth 1 into 1.5, not a whole-number ratio.
            _lineWidth = (value / 100) * ActLineWidth
            _width = (value / 100) * ActWidth
            _heigth = (value / 100) * ActHeight
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property


#End Region

End Class
