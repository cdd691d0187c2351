Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' A pattern file (.pd1): the pattern's own values and, in drawing order, the XML that each layer's
''' shape writes of itself.
''' </summary>
Public Class Pattern
    ''' <summary>
    ''' Set only after a successful save or a full read. A thumbnail-only read leaves it as it was.
    ''' </summary>
    Public Property FilePath As String
    ''' <summary>
    ''' A new Pattern starts white, opaque and 512 by 512 until ReadXML or the caller replaces these
    ''' values.
    ''' </summary>
    Public Property BackColor As Color = Color.White
    Public Property IsTransparent As Boolean
    Public Property Size As Size = New Size(512, 512)
    Public Property Name As String
    Public Property Author As String
    Public Property Thumbnail As Image
    ''' <summary>
    ''' The list object itself never changes. ReadXML clears and refills it, and SaveFile writes it
    ''' in list order, so index 0 is the bottom layer.
    ''' </summary>
    Public ReadOnly Property Layers As New List(Of IShape)

    ''' <summary>
    ''' Each child element name here is the name that ReadXML looks up, so a name must be changed in
    ''' both places. Each shape's GetXML string is parsed back into an element so that it nests as
    ''' XML rather than as escaped text. A string that is not well-formed throws from
    ''' XElement.Parse, and that exception is not caught here. When the method does return, the
    ''' value is True.
    ''' </summary>
    Public Function SaveFile(path As String) As Boolean
        Dim doc As New XElement("pattern",
            New XElement("name", Name),
            New XElement("author", Author),
            New XElement("width", Size.Width),
            New XElement("height", Size.Height),
            New XElement("backcolor", BackColor.ToArgb),
            New XElement("transparent", IsTransparent),
            New XElement("thumbnail", ToBase64(Thumbnail)),
            New XElement("shapes", From s In Layers Select XElement.Parse(s.GetXML)))
        doc.Save(path)
        ' The path is recorded only after doc.Save has returned, so a save that throws keeps the
        ' previous path.
        FilePath = path
        Return True
    End Function

    ''' <summary>
    ''' Reads the file; with thumbnailOnly only the thumbnail is taken. A file that is not a pattern
    ''' gives False.
    ''' </summary>
    Public Function ReadXML(path As String, thumbnailOnly As Boolean, ByRef thumbnail As Image) As Boolean
        ' Every failure inside lands in the Catch and gives False: a missing file, XML that is not
        ' well-formed, a missing element (Element gives Nothing, and .Value then throws), a number
        ' that will not convert, or an unknown shape type.
        Try
            Dim doc As XElement
            ' Read through a stream: the managed file calls take the program's backslash paths.
            Using fs = File.OpenRead(path)
                doc = XElement.Load(fs)
            End Using
            ' This check runs before anything is assigned, so a well-formed file with another
            ' root, such as <drawing/>, returns False with the ByRef thumbnail and the pattern
            ' untouched.
            If doc.Name <> "pattern" Then Return False
            ' The thumbnail is taken first so a thumbnail-only read can stop here. A missing
            ' thumbnail element throws and gives False, and an empty one gives Nothing.
            thumbnail = FromBase64(doc.Element("thumbnail").Value)
            Me.Thumbnail = thumbnail
            If thumbnailOnly Then Return True
            Name = doc.Element("name").Value
            Author = doc.Element("author").Value
            Size = New Size(CInt(doc.Element("width").Value), CInt(doc.Element("height").Value))
            ' Colours are stored as the signed ToArgb value. For example, opaque white is written
            ' as -1, and Color.FromArgb(-1) gives the same ARGB back.
            BackColor = Color.FromArgb(CInt(doc.Element("backcolor").Value))
            IsTransparent = CBool(doc.Element("transparent").Value)
            ' The list is cleared only once the pattern values above have been read. If a shape
            ' fails further on, the values already set stay, the layers read so far stay in the
            ' list, and the result is False.
            Layers.Clear()
            ' Only children named shape are read. Each one must carry the type attribute that
            ' ReadShape switches on.
            For Each x In doc.Element("shapes").Elements("shape")
                Layers.Add(ReadShape(x))
            Next
            FilePath = path
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes the shape that the type attribute names and sets every value that the element holds;
    ''' an empty element is a property that shape does not have.
    ''' </summary>
    Private Function ReadShape(x As XElement) As IShape
        ' An unknown or missing type attribute reaches Case Else. The exception it throws is
        ' turned into False by ReadXML's Catch.
        Dim s As IShape
        Select Case x.@type
            Case "line" : s = New Line
            Case "linesegment" : s = New LineSegment
            Case "circle" : s = New Circle
            Case "arc" : s = New Arc
            Case "rectangle" : s = New Rect
            ' Triangle writes Rect's XML with only the type attribute swapped, which is why it
            ' needs its own case here.
            Case "triangle" : s = New Triangle
            Case "image" : s = New Img
            Case Else : Throw New InvalidDataException("Unknown shape " & x.@type)
        End Select
        ' A missing element gives "", so every If below skips that property and the shape keeps
        ' its own default. An element that is present but empty is skipped the same way.
        Dim v = Function(n As String) If(x.Element(n) Is Nothing, "", x.Element(n).Value)
        s.Name = v("name")
        If v("image") <> "" Then s.Image = FromBase64(v("image"))
        If v("width") <> "" Then s.Width = CSng(v("width"))
        If v("height") <> "" Then s.Height = CSng(v("height"))
        If v("linewidth") <> "" Then s.LineWidth = CSng(v("linewidth"))
        ' Scale is the only size value read as an integer. All the others are Single.
        If v("scale") <> "" Then s.Scale = CInt(v("scale"))
        If v("offsetx") <> "" Then s.OffsetX = CSng(v("offsetx"))
        If v("offsety") <> "" Then s.OffsetY = CSng(v("offsety"))
        If v("altoffsetx") <> "" Then s.DOffsetX = CSng(v("altoffsetx"))
        If v("altoffsety") <> "" Then s.DOffsetY = CSng(v("altoffsety"))
        If v("gapx") <> "" Then s.GapX = CSng(v("gapx"))
        If v("gapy") <> "" Then s.GapY = CSng(v("gapy"))
        If v("sweepangle") <> "" Then s.SweepAngle = CSng(v("sweepangle"))
        If v("rotangle") <> "" Then s.RotateAngle = CSng(v("rotangle"))
        If v("linecolor") <> "" Then s.LineColor = Color.FromArgb(CInt(v("linecolor")))
        If v("fillcolor") <> "" Then s.FillColor = Color.FromArgb(CInt(v("fillcolor")))
        ' The stored text is comma separated, so "10,20.5" appends 10 and 20.5. The angles are
        ' added before rotrandom is read, the same order Triangle.Clone uses so that the
        ' RotateRandom setter keeps them.
        If v("randomangles") <> "" Then s.RandomAngles.AddRange(v("randomangles").Split(","c).Select(Function(a) CSng(a)))
        If v("rotrandom") <> "" Then s.RotateRandom = CBool(v("rotrandom"))
        If v("isvisible") <> "" Then s.IsVisible = CBool(v("isvisible"))
        ' Unlike the values above, the thumbnail is always assigned, and it becomes Nothing when
        ' the element is absent or blank.
        s.Thumbnail = FromBase64(v("thumbnail"))
        Return s
    End Function

    Private Shared Function ToBase64(img As Image) As String
        ' Nothing becomes "", which FromBase64 turns back into Nothing, so a pattern without a
        ' thumbnail survives a save and read.
        If img Is Nothing Then Return ""
        Using ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Private Shared Function FromBase64(s As String) As Image
        If String.IsNullOrWhiteSpace(s) Then Return Nothing
        ' The stream is left open because an Image made by Image.FromStream needs its stream for
        ' as long as the image is used.
        Return Image.FromStream(New MemoryStream(Convert.FromBase64String(s)))
    End Function
End Class
