' Keeps an ordered list of shapes and renders them all into one bitmap, which the control paints
' stretched to its own size. A change to the shapes, background colour, transparency or image size
' sets Modified and calls ReDrawImage, which repaints the bitmap from scratch and raises
' ImageRedrawn. Resizing the image replaces the bitmap, redraws it, and then reapplies the stored
' zoom percentage before raising ImageSizeChanged, because Zoom sizes the control from the bitmap.
Imports System.Drawing.Drawing2D
Public Class Canvas
    Inherits Control
  
    Public Event ImageSizeChanged()
    Public Event ImageRedrawn()
    Dim _drawImage As Bitmap
    Dim _isTransparent As Boolean
    Dim _ImageBackColor As Color = Color.White
    Dim gImg As Graphics
    Dim currentZoom As Integer = 100
    Dim defaultIMgSize As Size = New Size(512, 512)
    Public Sub New()

        ' Double buffering limits flicker when the stretched bitmap is painted again on each
        ' Invalidate.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)

        _drawImage = New Bitmap(defaultIMgSize.Width, defaultIMgSize.Height)
        gImg = Graphics.FromImage(_drawImage)
        gImg.FillRectangle(Brushes.White, New Rectangle(0, 0, defaultIMgSize.Width + 200, defaultIMgSize.Height + 200))
        Me.BackColor = Color.White
        Modified = True
    End Sub
    Public Sub ReDrawImage()
        ' A fresh Graphics is needed because CreateNewImage and ImageSize replace _drawImage,
        ' leaving any older Graphics bound to the previous bitmap.
        ' Under Mono, MakeTransparent replaces the bitmap's pixels beneath any Graphics already made
        ' from it, so it comes first.
        If gImg IsNot Nothing Then gImg.Dispose()
        If _isTransparent Then _drawImage.MakeTransparent()
        gImg = Graphics.FromImage(_drawImage)
        ' A transparent image is cleared to zero alpha, and the control turns light grey so that
        ' the grey shows through the see-through areas when Paint draws the bitmap.
        If _isTransparent Then
            Me.BackColor = Color.LightGray
            gImg.Clear(Color.FromArgb(0, 0, 0, 0))
        End If

        If Not _isTransparent Then
            gImg.Clear(Me.ImageBackColor)
            Me.BackColor = Me.ImageBackColor
        End If
        gImg.SmoothingMode = SmoothingMode.AntiAlias
        ' Shapes are drawn in list order, so later entries cover earlier ones. Hidden shapes stay
        ' in the list but are skipped.
        For Each s As IShape In Me.Shapes
            If s.IsVisible Then
                s.Draw(gImg, Me.ImageSize)
            End If
        Next
        Me.Invalidate()
        RaiseEvent ImageRedrawn()
    End Sub

    Public Sub RefreshImage()

    End Sub

    Private Sub Canvas_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If _drawImage IsNot Nothing Then
            ' The bitmap is stretched to the control's size, which Zoom sets, so zooming changes
            ' only the display and not the bitmap that SaveFile writes.
            e.Graphics.DrawImage(_drawImage, New Rectangle(New Point(0, 0), Me.Size))
        End If
    End Sub
    Private _objects As New List(Of IShape)

    Public ReadOnly Property Shapes As List(Of IShape)
        Get
            Return _objects
        End Get
    End Property
    Dim _mod As Boolean
    Public Property Modified As Boolean
        Get
            Return _mod
        End Get
        Set(value As Boolean)
            _mod = value
        End Set
    End Property
    Public Sub AddShape(s As IShape)
        Me.Shapes.Add(s)
        Modified = True
        ReDrawImage()
    End Sub
    Public Sub RemoveShape(s As IShape)
        Shapes.Remove(s)
        Modified = True
        ReDrawImage()
    End Sub

    Public Sub Moveup(s As IShape)
        Dim index = Me.Shapes.IndexOf(s)
        ' Moving up means one step later in the list, so the shape is drawn on top. With [A, B,
        ' C], Moveup(B) removes index 1 to give [A, C] and inserts at 2 to give [A, C, B]. The
        ' last shape stays where it is.
        If index < Me.Shapes.Count - 1 Then
            Me.Shapes.RemoveAt(index)
            Me.Shapes.Insert(index + 1, s)
            Modified = True
            ReDrawImage()
        End If

    End Sub

    Public Sub MoveDown(s As IShape)
        Dim index = Me.Shapes.IndexOf(s)
        ' This mirrors Moveup. The shape goes one step earlier, so it is drawn sooner and beneath
        ' its neighbour, and the first shape stays where it is.
        If index <> 0 Then
            Me.Shapes.RemoveAt(index)
            Me.Shapes.Insert(index - 1, s)
            Modified = True
            ReDrawImage()
        End If

    End Sub
    Public Sub SaveFile(pth As String)
        ' JPEG has no alpha channel, so transparent images are saved as PNG.
        _drawImage.Save(pth, If(_isTransparent, Imaging.ImageFormat.Png, Imaging.ImageFormat.Jpeg))
    End Sub
    Public Sub CreateNewImage(sz As Size)
        ' A new image starts with no shapes. ReDrawImage then fills the new sz-sized bitmap with
        ' the current background.
        Me.ClearShapes()
        _drawImage = New Bitmap(sz.Width, sz.Height)
        ReDrawImage()
        Me.Zoom(currentZoom)
        RaiseEvent ImageSizeChanged()
    End Sub
    Public Sub ClearShapes()
        ' This only empties the list. The bitmap keeps showing the old shapes until ReDrawImage
        ' runs.
        Me.Shapes.Clear()
    End Sub
    Public Property ImageBackColor As Color
        Get
            Return _ImageBackColor
        End Get
        Set(value As Color)
            _ImageBackColor = value
            Modified = True
            ReDrawImage()
        End Set
    End Property


    Public Property ImageSize As Size
        Get
            Return _drawImage.Size
        End Get
        Set(value As Size)

            _drawImage = Nothing

            ' The shapes are kept and redrawn onto the blank bitmap at its new size, and Zoom then
            ' resizes the control to match.
            _drawImage = New Bitmap(value.Width, value.Height)
            Modified = True

            ReDrawImage()
            Zoom(currentZoom)
            RaiseEvent ImageSizeChanged()
        End Set
    End Property


    Public ReadOnly Property FinalImage As Image
        Get
            Return _drawImage
        End Get
    End Property

    Public Property IsTransparent As Boolean
        Get
            Return _isTransparent
        End Get
        Set(value As Boolean)
            _isTransparent = value

            Modified = True
            ReDrawImage()
        End Set
    End Property

    Public Sub Zoom(pct As Integer)
        currentZoom = pct
        ' VB's / divides as floating point and the result is rounded to Integer. A 512-wide image
        ' gives 768 at 150, and 168.96, so 169, at 33.
        Me.Size = New Size(Me.ImageSize.Width * pct / 100, Me.ImageSize.Height * pct / 100)
        Me.Invalidate()
    End Sub

End Class
