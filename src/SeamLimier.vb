''' <summary>
''' Shows a scaled copy of an image with a red marking rectangle whose corners and edge midpoints
''' are eight Handle grips. SetImage or Zoom rebuilds the scaled bitmap and resizes the control to
''' it, and that resize makes every grip snap back to the border, so the marking starts as the whole
''' image. When a grip is dragged, HAndleMoved realigns the other grips around it, repaints and
''' raises MarkingChanged. GetMarkedSize and GetMarkedImage divide grip positions by the zoom factor
''' to work in the original image's pixels.
''' </summary>
Public Class SeamLimier
    Inherits Control

    Private _image As Image
    ''' <summary>
    ''' Grip n is stored at index n; as the constructor adds only the grips, in index order,
    ''' Me.Controls(n) is the same grip, which HAndleMoved relies on.
    ''' </summary>
    Private _resizeHandles(7) As Control
    Private zoomedImage As Image
    ''' <summary>
    ''' Scale from original to shown pixels, e.g. 0.25 for 25 percent; every conversion back to
    ''' original pixels divides by it.
    ''' </summary>
    Private currentZoom As Single = 0.25
    Public Event MarkingChanged(size As SizeF)

    Public Sub New()
        MyBase.New
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.Selectable, True)
        Me.SetStyle(ControlStyles.ContainerControl, True)
        Me.Size = New Size(200, 200)
        For ix As Integer = 0 To 7
            Dim h As Handle = New Handle(ix, Me)
            _resizeHandles(ix) = h
            h.BackColor = Color.White
            Me.Controls.Add(h)
            AddHandler h.LocationChanged, AddressOf HAndleMoved
        Next
        Me.Invalidate()
    End Sub
    Public Sub SetImage(img As Image)
        _image = img
        ' Re-applies the current factor to the new image, 0.25 becoming 25 percent on the first
        ' call.
        Zoom(currentZoom * 100)
    End Sub

    Public Sub ResetHandles()
        ' Shrinking and regrowing by one pixel fires Resize twice, which sends every grip back to
        ' its border place while leaving the size unchanged.
        Me.Width -= 1
        Me.Width += 1
    End Sub
    ''' <summary>
    ''' z is a percentage: an 800 by 600 image at 25 gives a 200 by 150 bitmap. Nothing happens
    ''' until an image is set.
    ''' </summary>
    Public Sub Zoom(z As Integer)
        If _image Is Nothing Then
            Exit Sub
        End If
        currentZoom = z / 100
        Dim ar As Single = _image.Width / _image.Height
        If zoomedImage IsNot Nothing Then zoomedImage.Dispose()
        zoomedImage = New Bitmap(CInt(_image.Width * currentZoom), CInt(currentZoom * _image.Height))
        Dim g As Graphics = Graphics.FromImage(zoomedImage)
        g.DrawImage(_image, New RectangleF(New Point(0, 0), zoomedImage.Size))
        g.Dispose()
        ' The extra pixel lets the far grips, placed one pixel in from the edge, end on the
        ' image's last column and row: a 201 by 151 control puts grip 4 at (192,142), covering up
        ' to 199 and 149. Setting Size fires Resize, which resets the grips.
        Me.Size = zoomedImage.Size + New Size(1, 1)
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Takes a drag step from grip ix, already at l, moves the grips sharing its row or column,
    ''' then recentres the midpoint grips. Order matters, since later lines read the Left or Top of
    ''' grips set just above them.
    ''' </summary>
    Private Sub HAndleMoved(ix As Integer, l As Point)
        'update locations of other handles
        Select Case ix
            Case 0
                ' With l = (21,30) and grip 2 at x 191, grip 1 goes to x 21 + 170 / 2 = 106; grip
                ' 5 is placed after it so it can copy that x.
                Me.Controls(1).Location = New Point(l.X + (Me.Controls(2).Left - l.X) / 2, l.Y)
                Me.Controls(2).Location = New Point(Me.Controls(2).Left, l.Y)
                Me.Controls(6).Location = New Point(l.X, Me.Controls(6).Top)
                Me.Controls(7).Location = New Point(l.X, l.Y + (Me.Controls(6).Top - l.Y) / 2)
                Me.Controls(5).Location = New Point(Me.Controls(1).Left, Me.Controls(5).Top)
                Me.Controls(3).Location = New Point(Me.Controls(3).Left, Me.Controls(2).Top + (Me.Controls(4).Top - Me.Controls(2).Top) / 2)
            Case 1
                ' The top grip moves only vertically, so just the two top corners follow it and
                ' the side grips recentre on the new height.
                Me.Controls(0).Location = New Point(Me.Controls(0).Left, l.Y)
                Me.Controls(2).Location = New Point(Me.Controls(2).Left, l.Y)

                Me.Controls(3).Location = New Point(Me.Controls(3).Left, Me.Controls(2).Top + (Me.Controls(4).Top - Me.Controls(2).Top) / 2)
                Me.Controls(7).Location = New Point(Me.Controls(7).Left, Me.Controls(3).Top)
            Case 2
                Me.Controls(0).Location = New Point(Me.Controls(0).Left, l.Y)
                Me.Controls(1).Location = New Point(Me.Controls(0).Left + (l.X - Me.Controls(0).Left) / 2, l.Y)
                Me.Controls(3).Location = New Point(l.X, l.Y + (Me.Controls(4).Top - l.Y) / 2)
                Me.Controls(4).Location = New Point(l.X, Me.Controls(4).Top)
                Me.Controls(5).Location = New Point(Me.Controls(1).Left, Me.Controls(5).Top)
                Me.Controls(7).Location = New Point(Me.Controls(7).Left, Me.Controls(0).Top + (Me.Controls(6).Top - Me.Controls(0).Top) / 2)
            Case 3
                ' The right grip moves only horizontally; the right corners follow and the top and
                ' bottom grips recentre.
                Me.Controls(2).Location = New Point(l.X, Me.Controls(2).Top)
                Me.Controls(4).Location = New Point(l.X, Me.Controls(4).Top)
                Me.Controls(1).Location = New Point(Me.Controls(0).Left + (Me.Controls(2).Left - Me.Controls(0).Left) / 2, Me.Controls(1).Top)
                Me.Controls(5).Location = New Point(Me.Controls(6).Left + (Me.Controls(4).Left - Me.Controls(6).Left) / 2, Me.Controls(5).Top)
            Case 4
                ' Grip 4 is the sender, so its Left already equals l.X when grip 5 is centred
                ' below.
                Me.Controls(2).Location = New Point(l.X, Me.Controls(2).Top)
                Me.Controls(1).Location = New Point(Me.Controls(0).Left + (Me.Controls(2).Left - Me.Controls(0).Left) / 2, Me.Controls(1).Top)
                Me.Controls(6).Location = New Point(Me.Controls(6).Left, l.Y)
                Me.Controls(3).Location = New Point(l.X, Me.Controls(2).Top + (l.Y - Me.Controls(2).Top) / 2)
                Me.Controls(5).Location = New Point(Me.Controls(6).Left + (Me.Controls(4).Left - Me.Controls(6).Left) / 2, l.Y)
                Me.Controls(7).Location = New Point(Me.Controls(7).Left, Me.Controls(3).Top)
            Case 5
                Me.Controls(6).Location = New Point(Me.Controls(6).Left, l.Y)
                Me.Controls(4).Location = New Point(Me.Controls(4).Left, l.Y)

                Me.Controls(3).Location = New Point(Me.Controls(3).Left, Me.Controls(2).Top + (Me.Controls(4).Top - Me.Controls(2).Top) / 2)
                Me.Controls(7).Location = New Point(Me.Controls(7).Left, Me.Controls(0).Top + (Me.Controls(6).Top - Me.Controls(0).Top) / 2)
            Case 6
                Me.Controls(4).Location = New Point(Me.Controls(4).Left, l.Y)
                Me.Controls(0).Location = New Point(l.X, Me.Controls(0).Top)

                Me.Controls(5).Location = New Point(l.X + (Me.Controls(4).Left - l.X) / 2, l.Y)
                Me.Controls(7).Location = New Point(l.X, Me.Controls(0).Top + (l.Y - Me.Controls(0).Top) / 2)
                Me.Controls(1).Location = New Point(l.X + (Me.Controls(2).Left - l.X) / 2, Me.Controls(1).Top)
                ' Grip 3 copies grip 7's new y so both side grips stay level.
                Me.Controls(3).Location = New Point(Me.Controls(3).Left, Me.Controls(7).Top)
            Case 7
                Me.Controls(0).Location = New Point(l.X, Me.Controls(0).Top)
                Me.Controls(6).Location = New Point(l.X, Me.Controls(6).Top)

                Me.Controls(5).Location = New Point(l.X + (Me.Controls(4).Left - l.X) / 2, Me.Controls(5).Top)
                ' Grip 1 copies grip 5's x so the top and bottom grips stay aligned.
                Me.Controls(1).Location = New Point(Me.Controls(5).Left, Me.Controls(0).Top)
        End Select
        Me.Invalidate()
        ' The size reported is in original image pixels.
        RaiseEvent MarkingChanged(GetMarkedSize)
    End Sub

    Private Sub SeamLimier_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Handle 4's own size is added, so the box reaches its far edge.
        Dim rSize As Size = New Size(_resizeHandles(4).Right - _resizeHandles(0).Left, _resizeHandles(4).Bottom - _resizeHandles(0).Top)
        ' Before an image is set only the grips show, as they paint themselves as child controls.
        If Not zoomedImage Is Nothing Then
            e.Graphics.DrawImage(zoomedImage, New Rectangle(New Point(0, 0), zoomedImage.Size))
            e.Graphics.DrawRectangle(selPen, New Rectangle(_resizeHandles(0).Location, rSize))
        End If
    End Sub

    Dim selPen As Pen = New Pen(Color.Red, 2)
    Public Function GetMarkedSize() As SizeF
        ' Grip 0's left to grip 4's right: with the grips at the edges of a 201-wide control at
        ' zoom 0.25, 200 / 0.25 = 800, the full original width.
        Dim w As Single = (_resizeHandles(4).Right - _resizeHandles(0).Left) / currentZoom
        Dim h As Single = (_resizeHandles(4).Bottom - _resizeHandles(0).Top) / currentZoom
        Return New SizeF(w, h)
    End Function
    Public Function GetMarkedImage() As Image
        If zoomedImage Is Nothing Then
            Return Nothing
        End If
        Dim x As Single = (_resizeHandles(0).Left) / currentZoom
        Dim y As Single = (_resizeHandles(0).Top) / currentZoom
        Dim marked As SizeF = GetMarkedSize()
        Dim w As Single = marked.Width
        Dim h As Single = marked.Height

        ' This is a new Bitmap on every call. The original's pixel (x, y) goes to (0, 0). Handle 0
        ' at (10, 20) with zoom 0.25 gives (40, 80).
        Dim bCropped As New Bitmap(CInt(w), CInt(h))
        Dim g As Graphics = Graphics.FromImage(bCropped)
        ' Source and destination rectangles share one size, so the block is copied without
        ' rescaling.
        g.DrawImage(_image, New Rectangle(0, 0, w, h), New Rectangle(x, y, w, h), GraphicsUnit.Pixel)
        g.Dispose()
        Return bCropped
    End Function
End Class
