''' <summary>
''' Draws a pattern that repeats one short line segment in rows across a canvas, with optional
''' per-row and per-segment shifts and with either one fixed rotation or rotations taken from a
''' random list. Most setters raise PropertyChanged so listeners can redraw. Width and LineWidth
''' each keep an unscaled "actual" copy, and Scale multiplies that copy into the value Draw uses.
''' MakeThumbnail renders Draw at 500x500 and shrinks the result to 36x36, which GetXML embeds as
''' base64 next to the unscaled settings, the scale and the angle list. Clone copies the settings
''' through the setters and sets Scale last, so the copy derives its drawn sizes the same way.
''' </summary>
Public Class LineSegment
    Implements IShape
    Dim _thumbnail As Image
    Dim _lineWidth As Single = 2
    Dim _Offsetx As Single = 0
    Dim _OffsetY As Single = 0
    Dim _doffsetx As Single = 0
    Dim _doffsety As Single = 0
    Dim _gapY As Single = 10
    Dim _gapX As Single = 10
    Dim _rotangle As Single
    Dim _rotRand As Boolean
    ''' <summary>
    ''' Holds 100 whole-degree angles from 0 to 359 once GenRandomAngles has run, and Draw cycles
    ''' through them when RotateRandom is set.
    ''' </summary>
    Dim _randomAngles As New List(Of Single)
    Dim _lineColor As Color = Color.Blue
    Dim _stype As IShape.ShapeType = IShape.ShapeType.LineSegment
    Dim _name As String
    Dim _width As Single = 10
    Dim _isvisible As Boolean = True
    Dim rnd As New Random()

    Public Event PropertyChanged As IShape.PropertyChangedEventHandler Implements IShape.PropertyChanged
    Public Event NameChanged As IShape.NameChangedEventHandler Implements IShape.NameChanged
    Public Event ThumbnailChanged As IShape.ThumbnailChangedEventHandler Implements IShape.ThumbnailChanged
    ''' <summary>
    ''' Percentage where 100 makes the drawn widths equal the actual widths stored in _actlineWidth
    ''' and _actWidth.
    ''' </summary>
    Dim _scalePct As Integer = 100
    Dim _actlineWidth = 2.0F
    Dim _actWidth = 10

    ''' <summary>
    ''' Renders at full size on a white background and then downsamples to 36x36, so the thumbnail
    ''' shows the pattern's density rather than one segment.
    ''' </summary>
    Private Sub IShape_MakeThumbnail() Implements IShape.MakeThumbnail
        Dim img As Image = New Bitmap(500, 500)
        Dim g As Graphics = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, New Rectangle(0, 0, img.Width, img.Height))
        Draw(g, img.Size)
        ' The previous thumbnail is disposed here, so any reference obtained earlier from
        ' Thumbnail becomes unusable after a new one is made.
        If _thumbnail IsNot Nothing Then _thumbnail.Dispose()
        _thumbnail = New Bitmap(36, 36)
        Using t = Graphics.FromImage(_thumbnail)
            t.DrawImage(img, New Rectangle(0, 0, 36, 36))
        End Using
        g.Dispose()
        img.Dispose()
        RaiseEvent ThumbnailChanged(Me)


    End Sub

    Property LineWidth As Single Implements IShape.LineWidth
        Get
            Return _lineWidth
        End Get
        Set(value As Single)
            _lineWidth = value
            ' Stores the value as the unscaled width, then reassigns Scale so the drawn width is
            ' recomputed and PropertyChanged fires. For example, LineWidth 4 at Scale 50 draws 2.
            _actlineWidth = value
            Scale = _scalePct

        End Set
    End Property

    Property FillColor As Color Implements IShape.FillColor

    Property Width As Single Implements IShape.Width
        Get
            Return _width
        End Get
        Set(value As Single)
            _width = value
            ' Same scheme as LineWidth: Width 10 at Scale 150 gives a drawn _width of 15, while
            ' ActWidth stays 10.
            _actWidth = value
            Scale = _scalePct
        End Set
    End Property

    Property Height As Single Implements IShape.Height

    Property OffsetX As Single Implements IShape.OffsetX
        Get
            Return _Offsetx
        End Get
        Set(value As Single)
            _Offsetx = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property OffsetY As Single Implements IShape.OffsetY
        Get
            Return _OffsetY
        End Get
        Set(value As Single)
            _OffsetY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property GapX As Single Implements IShape.GapX
        Get
            Return _gapX
        End Get
        Set(value As Single)
            _gapX = value
            RaiseEvent PropertyChanged(Me)

        End Set
    End Property

    Property GapY As Single Implements IShape.GapY
        Get
            Return _gapY
        End Get
        Set(value As Single)
            _gapY = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property RotateAngle As Single Implements IShape.RotateAngle
        Get
            Return _rotangle
        End Get
        Set(value As Single)
            _rotangle = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property RotateRandom As Boolean Implements IShape.RotateRandom
        Get
            Return _rotRand
        End Get
        Set(value As Boolean)
            _rotRand = value
            ' Angles are generated only when the list is empty, so turning the option off and on
            ' again keeps the same pattern.
            If value And _randomAngles.Count = 0 Then
                GenRandomAngles()
            End If
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
    Sub GenRandomAngles() Implements IShape.GenRandomAngles
        _randomAngles.Clear()
        Randomize()
        For i = 1 To 100
            ' Next(0, 360) excludes 360, so each stored angle is an integer from 0 to 359 kept as
            ' Single.
            _randomAngles.Add(rnd.Next(0, 360))
        Next
        RaiseEvent PropertyChanged(Me)
    End Sub

    Property GapRandom As Boolean Implements IShape.GapRandom

    Property Image As Image Implements IShape.Image

    Property SType As IShape.ShapeType Implements IShape.SType
        Get
            Return _stype
        End Get
        Set(value As IShape.ShapeType)
            _stype = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property LineColor As Color Implements IShape.LineColor
        Get
            Return _lineColor
        End Get
        Set(value As Color)
            _lineColor = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    Property Name As String Implements IShape.Name

        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
            RaiseEvent NameChanged(Me)
        End Set
    End Property

    Overrides Function ToString() As String
        Return _name
    End Function

    Property Thumbnail As Image Implements IShape.Thumbnail
        Get
            Return _thumbnail
        End Get
        Set(value As Image)
            _thumbnail = value

        End Set
    End Property

    Property IsVisible As Boolean Implements IShape.IsVisible
        Get
            Return _isvisible
        End Get
        Set(value As Boolean)
            _isvisible = value
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property

    ''' <summary>
    ''' Unlike most setters, DOffsetX and DOffsetY raise no PropertyChanged, so a redraw must come
    ''' from another change.
    ''' </summary>
    Property DOffsetX As Single Implements IShape.DOffsetX
        Get
            Return _doffsetx
        End Get
        Set(value As Single)
            _doffsetx = value
        End Set
    End Property

    Property DOffsetY As Single Implements IShape.DOffsetY
        Get
            Return _doffsety
        End Get
        Set(value As Single)
            _doffsety = value
        End Set
    End Property

    Property SweepAngle As Single Implements IShape.SweepAngle

    ReadOnly Property RandomAngles As List(Of Single) Implements IShape.RandomAngles
        Get
            Return _randomAngles
        End Get

    End Property

    ''' <summary>
    ''' Rows start at OffsetY and step down by GapY plus the drawn LineWidth. Within a row, segments
    ''' step right by GapX plus Width. With a 500 wide canvas, OffsetX 0, GapX 10 and Width 10,
    ''' segments sit at x = 0, 20, …, 480, which makes 25 per row.
    ''' </summary>
    Sub Draw(g As Graphics, canvSize As Size) Implements IShape.Draw
        Dim p As Pen = New Pen(Me.LineColor, LineWidth)
        Dim vert_pos As Single = Me.OffsetY
        ' Point holds integers, so fractional offsets are rounded when positions are built.
        Dim pos = New Point(Me.OffsetX, Me.OffsetY)
        Dim stopX As Single = canvSize.Width
        Dim stopY As Single = canvSize.Height

        ' Rotated segments can leave gaps at the right and bottom edges, so any positive angle
        ' extends the loop 200 pixels past the canvas. Negative angles get no extension.
        If Me.RotateAngle > 0 Then
            stopX = stopX + 200
            stopY = stopY + 200
        End If

        Dim count_row As Integer = 0
        Dim count_pt As Integer = 0
        Dim cnt_rand As Integer = -1
        While vert_pos < stopY
            count_pt = 0
            Dim curr_x = Me.OffsetX
            count_row = count_row + 1
            ' Every second row starts DOffsetX further right, which staggers alternate rows.
            If count_row Mod 2 = 0 Then
                curr_x = Me.OffsetX + Me.DOffsetX
                pos = New Point(Me.OffsetX + Me.DOffsetX, vert_pos)
            Else
                pos = New Point(Me.OffsetX, vert_pos)
            End If


            While curr_x < stopX
                count_pt = count_pt + 1

                ' Every second segment in a row is drawn DOffsetY lower, which gives a zigzag
                ' within the row.
                If count_pt Mod 2 = 0 Then
                    g.TranslateTransform(pos.X, pos.Y + Me.DOffsetY)
                Else
                    g.TranslateTransform(pos.X, pos.Y)
                End If

                If Me.RotateRandom = True Then
                    cnt_rand = cnt_rand + 1
                    ' The counter runs across rows and wraps after 100, so the 101st segment
                    ' reuses the first angle. The list therefore must hold at least 100 entries
                    ' whenever RotateRandom is true.
                    If cnt_rand >= 100 Then
                        cnt_rand = 0
                    End If
                    g.RotateTransform(Me.RandomAngles(cnt_rand))
                Else

                    g.RotateTransform(Me.RotateAngle)
                End If
                ' The segment runs from half a width left of its anchor to a full width right of
                ' it, so its drawn length is 1.5 × Width and rotation pivots off-centre.
                g.DrawLine(p, New Point(-Me.Width / 2, 0), New Point(Me.Width, 0))
                ' Resets to identity rather than restoring the previous transform, so any
                ' transform the caller had set on g is cleared after each segment.
                g.ResetTransform()
                If count_pt Mod 2 = 0 Then
                    curr_x = curr_x + Me.GapX + Me.Width
                    pos = pos + New Point(Me.GapX + Me.Width, 0)
                Else
                    curr_x = curr_x + Me.GapX + Me.Width
                    pos = pos + New Point(Me.GapX + Me.Width, 0)
                End If

            End While
            vert_pos = vert_pos + Me.GapY + Me.LineWidth
        End While
        p.Dispose()
    End Sub
    Function Clone() As IShape Implements IShape.Clone
        ' The initializer assigns the unscaled widths before Scale, so the copy's drawn widths
        ' come from its own actual values. The copy's name gets "- Copy" appended.
        Dim shp As New LineSegment With {.DOffsetX = Me.DOffsetX, .DOffsetY = Me.DOffsetY, .OffsetX = Me.OffsetX, .OffsetY = Me.OffsetY, .GapX = Me.GapX, .GapY = Me.GapY,
            .Width = Me.ActWidth, .Name = Me.Name + "- Copy", .RotateAngle = Me.RotateAngle, .LineWidth = Me.ActLineWidth, .LineColor = Me.LineColor, .IsVisible = Me.IsVisible, .Scale = Me.Scale}
        ' The angles are copied before RotateRandom is set, so the setter sees a non-empty list
        ' and does not generate new angles, and the copy keeps the same random pattern.
        shp.RandomAngles.AddRange(Me.RandomAngles.ToArray())
        shp.RotateRandom = Me.RotateRandom
        Return shp
    End Function

    Sub Flip(r As RotateFlipType) Implements IShape.Flip
    End Sub

    ''' <summary>
    ''' Width and line width are written unscaled next to the scale percentage, so a reader must
    ''' reapply the scale. Numbers are formatted with the current culture through concatenation, and
    ''' only the name is XML-escaped. The line colour is written as a signed ARGB integer.
    ''' </summary>
    Public Function GetXML() As String Implements IShape.GetXML
        Dim xml As String = Nothing
        Try
            xml =
    "<shape type=""linesegment"">" & vbCrLf &
    "<name>" & Security.SecurityElement.Escape(Me.Name) & "</name>" & vbCrLf &
    "<thumbnail>" & GetThumbnailSTring() & "</thumbnail>" & vbCrLf &
    "<width>" & Me.ActWidth & "</width>" & vbCrLf &
    "<height></height>" & vbCrLf &
    "<offsetx>" & Me.OffsetX & "</offsetx>" & vbCrLf &
    "<offsety>" & Me.OffsetY & "</offsety>" & vbCrLf &
    "<altoffsetx>" & Me.DOffsetX & "</altoffsetx>" & vbCrLf &
    "<altoffsety>" & Me.DOffsetY & "</altoffsety>" & vbCrLf &
    "<gapx>" & Me.GapX & "</gapx>" & vbCrLf &
    "<gapy>" & Me.GapY & "</gapy>" & vbCrLf &
    "<sweepangle></sweepangle>" & vbCrLf &
    "<rotangle>" & Me.RotateAngle & "</rotangle>" & vbCrLf &
    "<linecolor>" & Me.LineColor.ToArgb & "</linecolor>" & vbCrLf &
    "<linewidth>" & Me.ActLineWidth & "</linewidth>" & vbCrLf &
    "<fillcolor></fillcolor>" & vbCrLf &
    "<isvisible>" & Me.IsVisible & "</isvisible>" & vbCrLf &
    "<image></image>" & vbCrLf &
    "<rotrandom>" & Me.RotateRandom & "</rotrandom>" & vbCrLf &
    "<randomangles>" & String.Join(",", Me.RandomAngles.ToArray()) & "</randomangles>" & vbCrLf &
    "<scale>" & _scalePct & "</scale>" & vbCrLf &
    "</shape>"


        Catch ex As Exception

            ' On failure the message is shown and the method returns Nothing instead of a partial
            ' string.
            MsgBox(ex.Message)

        End Try
        Return xml
    End Function
    Private Function GetThumbnailSTring() As String
        If _thumbnail IsNot Nothing Then
            Dim ms As IO.MemoryStream = New IO.MemoryStream()
            _thumbnail.Save(ms, Imaging.ImageFormat.Jpeg)
            ' InsertLineBreaks wraps the base64 text every 76 characters inside the thumbnail
            ' element. Without a thumbnail, an empty element is written.
            Return Convert.ToBase64String(ms.ToArray(), Base64FormattingOptions.InsertLineBreaks)
        Else
            Return ""
        End If
    End Function

    ReadOnly Property ActLineWidth As Single Implements IShape.ActLineWidth
        Get
            Return _actlineWidth
        End Get

    End Property

    ReadOnly Property ActHeight As Single Implements IShape.ActHeight

    ReadOnly Property ActWidth As Single Implements IShape.ActWidth
        Get
            Return _actWidth
        End Get

    End Property

    Property Scale As Integer Implements IShape.Scale
        Get
            Return _scalePct
        End Get
        Set(value As Integer)
            _scalePct = value
            ' VB's "/" divides as floating point, so Scale 50 gives factor 0.5 rather than 0. With
            ' ActWidth 10 and ActLineWidth 2, that sets _width 5 and _lineWidth 1.
            _lineWidth = (value / 100) * Me.ActLineWidth
            _width = (value / 100) * Me.ActWidth
            RaiseEvent PropertyChanged(Me)
        End Set
    End Property
End Class
