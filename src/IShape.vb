''' <summary>
''' Defines the contract for a drawable shape. It is drawn onto a Graphics for a given canvas size,
''' and it can be flipped, cloned, thumbnailed and written out as an XML string. Three events
''' (property, name and thumbnail changes) each pass the shape itself as sender. Properties cover
''' line and fill colors, width and height, offsets, gaps, rotation and random options; some have
''' read-only "Act" counterparts. The nested ShapeType enum lists the seven kinds that SType
''' selects.
''' </summary>
Public Interface IShape
    Property Name() As String
    Property IsVisible() As Boolean
    Property Thumbnail() As Image
    Sub Draw(g As Graphics, canvSize As Size)
    Sub Flip(r As RotateFlipType)
    Function Clone() As IShape
    Event PropertyChanged(sender As IShape)
    Event NameChanged(sender As IShape)
    Event ThumbnailChanged(sender As IShape)
    Sub MakeThumbnail()
    Function GetXML() As String
    'Properties:
    Property SweepAngle() As Single
    ReadOnly Property RandomAngles() As List(Of Single)
    Sub GenRandomAngles()
    Property LineWidth() As Single
    ReadOnly Property ActLineWidth() As Single
    Property LineColor() As Color
    Property FillColor() As Color
    Property Width() As Single
    ReadOnly Property ActWidth() As Single
    Property Height() As Single
    ReadOnly Property ActHeight() As Single
    Property OffsetX() As Single
    Property OffsetY() As Single
    Property DOffsetX() As Single
    Property DOffsetY() As Single
    Property GapX() As Single
    Property GapY() As Single
    Property RotateAngle() As Single
    Property RotateRandom() As Boolean
    Property GapRandom() As Boolean
    Property Image() As Image
    Enum ShapeType
        Line
        LineSegment
        Circle
        Arc
        Triangle
        Rectangle
        Image
    End Enum
    Property SType() As ShapeType
    Property Scale() As Integer
End Interface
