''' <summary>
''' Groups several CShape polygons into one shape and keeps a combined GraphicsPath of them for
''' saving, sizing and drawing. FinalizeforSave builds that combined path and leaves edit mode, and
''' setting Edit back to True discards it. Width, Height and RenderImage therefore depend on
''' FinalizeforSave or ShiftPoints having run since the last switch into edit mode.
''' </summary>
<Serializable>
Public Class ComplexShape
    Private _name As String
    Private _cshapes As New List(Of CShape)
    Private _finPath As Drawing2D.GraphicsPath
    Private _edit As Boolean = True
    Private _selected As Boolean = False
    Private _size As Size
    Private _templateVersion As String = "0.1"
    Private _dateCreated As Date = "1901-01-01"
    Private _isChanged As Boolean
    Public Property IsDirty() As Boolean
        Get
            Return _isChanged
        End Get
        Set(ByVal value As Boolean)
            _isChanged = value
        End Set
    End Property
    Public Property DateCreated() As Date
        Get
            Return _dateCreated
        End Get
        Set(value As Date)
            _dateCreated = value
        End Set
    End Property
    Public ReadOnly Property TemplateVersion() As String
        Get
            Return _templateVersion
        End Get

    End Property
    Public Property Size() As Size
        Get
            Return _size
        End Get
        Set(ByVal value As Size)
            _size = value
        End Set
    End Property
    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)
            _selected = value
        End Set
    End Property
    Public Property Edit() As Boolean
        Get
            Return _edit
        End Get
        Set(ByVal value As Boolean)
            _edit = value
            ' Entering edit mode drops the combined path and the selection, so Width and Height
            ' read 0 until the path is rebuilt.
            If _edit = True Then
                _finPath = Nothing
                _selected = False
            End If
        End Set
    End Property
    Public Property FinalPath() As Drawing2D.GraphicsPath
        Get
            Return _finPath
        End Get
        Set(ByVal value As Drawing2D.GraphicsPath)
            _finPath = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Public ReadOnly Property CShapes() As List(Of CShape)
        Get
            Return _cshapes
        End Get
    End Property
    Public Sub FinalizeforSave(Optional conn As Boolean = False)
        _finPath = New Drawing2D.GraphicsPath
        For Each cshp As CShape In _cshapes
            ' conn is passed to AddPath and decides whether each part's first figure joins the
            ' last figure already in the combined path.
            _finPath.AddPath(cshp.Path, conn)
        Next
        ' Set only after the path is built. The setter clears the path only for True, so the new
        ' path survives.
        Edit = False
    End Sub
    Public Sub ShiftPoints(deltaPoint As Point)
        ' Each part moves, and the combined path is rebuilt from their new points so it matches
        ' their new positions.
        If _finPath IsNot Nothing Then _finPath.Dispose()
        _finPath = New Drawing2D.GraphicsPath

        For Each cshp As CShape In _cshapes
            cshp.ShiftPoints(deltaPoint)
            _finPath.AddPath(cshp.Path, False)
        Next

    End Sub

    Public ReadOnly Property Width() As Integer
        Get
            If _finPath Is Nothing Then
                Return 0
            End If
            ' Adds a margin of 5 and converts the float result to Integer with rounding. A bounds
            ' width of 40.5 gives 45.5, which is stored as 46.
            Return _finPath.GetBounds.Width + 5
        End Get
    End Property
    Public ReadOnly Property Height() As Integer
        Get
            If _finPath Is Nothing Then
                Return 0
            End If
            Return _finPath.GetBounds.Height + 5
        End Get
    End Property
    Sub RenderImage(g As Graphics)
        ' Requires FinalPath to be set. The offset is the negated top-left corner of the combined
        ' bounds, so bounds starting at (30,12) move every part by (-30,-12) and drawing starts at
        ' the origin.
        Dim ptf As Point = New Point(FinalPath.GetBounds.Left, FinalPath.GetBounds.Top)

        ptf = New Point(ptf.X * -1, ptf.Y * -1)

        For Each cp As CShape In _cshapes
            cp.ShiftPoints(ptf)
            cp.PaintMe(g)
        Next

        ' Negates the offset again and shifts back, returning each part to where it was. The
        ' combined path is not rebuilt, and each part raises LocationChanged twice.
        ptf = New Point(ptf.X * -1, ptf.Y * -1)
        For Each cp As CShape In _cshapes
            cp.ShiftPoints(ptf)

        Next

    End Sub

End Class
